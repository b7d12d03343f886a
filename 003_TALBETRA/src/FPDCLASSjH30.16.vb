' Two methods load fixed-width records from a Shift_JIS text file into shared two-dimensional
' string tables: one takes lines whose record type is 03 into JISY05W3, the other type 04 into
' JISY05W4. Each reads the whole file and counts the matching lines in a first pass. It grows its
' table once by that count, then a second pass cuts each matching line's bytes into fields at
' fixed offsets and stores one record per column. Repeated calls append to earlier loads rather
' than replace them, and a failure shrinks the table back to its size on entry. The two methods
' share one structure and differ only in record type, target table and field count (57 versus 62).
Imports System.Text

Partial Public Class FPDCLASSjH30

    'JIS02 日付管理データの設定
    Function DJIY04003(ByVal gFILE As String) As Boolean
        ' Returns False when the file is missing or any step throws; True when there is no type 03
        ' record or at least one was loaded.
        DJIY04003 = False

        ' wKEEP changes only after the table has been resized, so an exception before that leaves
        ' it at -2 and the catch changes nothing; one example is a line shorter than nine
        ' characters in the counting pass.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file leaves through Exit Function with the False set above, without
            ' reaching the catch.
            If System.IO.File.Exists(gFILE) = False Then
                Exit Function
            End If

            Dim arre() As String = Nothing
            Dim inp As String = ""
            Dim FileEncode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Code page 932 decodes the file here; the fixed byte offsets further down only line
            ' up with the fields when the file's bytes really are in that encoding.
            Dim sr As New System.IO.StreamReader(gFILE, FileEncode)
            ' The whole file is held in memory as one string before splitting.
            Dim InpLine As String = sr.ReadToEnd()
            ' rInpCnt is the first free column for this call's records; rCnt counts the matching
            ' records written so far, starting one below zero.
            Dim rInpCnt As Integer = 0
            Dim rCnt As Integer = -1

            ' The reader is closed before any parsing, so the file is not held open while the
            ' table is filled.
            sr.Close()
            ' Lines must end in CRLF; a file with bare LF endings becomes one element, and only
            ' its first record is seen.
            arre = Split(InpLine, vbCrLf)

            Dim vcnt As Integer = 0
            ' The first pass only counts type 03 lines, so the table is resized once per call
            ' instead of once per record.
            For i As Integer = 0 To arre.Length - 1 Step 1
                ' Substring(7, 2) needs at least nine characters, so a shorter non-empty line
                ' throws here, before the table is resized, and the call returns False with
                ' JISY05W3 unchanged.
                If arre(i) <> "" Then
                    '日付管理データ
                    Dim TDATKB As String = arre(i).Substring(7, 2)
                    ' The type is compared as characters 7 and 8, which line up with bytes 7 and 8
                    ' only when the first seven characters are single-byte.
                    If TDATKB = "03" Then
                        vcnt += 1
                    End If
                End If
            Next i
            ' With no type 03 record the call returns True and leaves JISY05W3 untouched, even
            ' when it is still Nothing.
            If vcnt = 0 Then
                DJIY04003 = True
                ' Leaving here skips the resize, so a file with no matching lines never creates or
                ' grows the table.
                Exit Function
            End If
            ' A table left by an earlier call, of either type of load, takes the Else branch and
            ' is extended rather than replaced.
            If JISY05W3 Is Nothing = True Then
                ' An upper bound of vcnt - 1 gives exactly vcnt record columns.
                ReDim JISY05W3(200, vcnt - 1)
                ' Marking -1 tells the catch to discard the whole table, because nothing existed
                ' before this call.
                wKEEP = -1
                rInpCnt = 0
            Else
                ' The existing column count is the offset for new rows, so records from earlier
                ' loads are kept.
                rInpCnt = JISY05W3.GetLength(1)
                ' ReDim Preserve can only change the last dimension, which is why records run
                ' along the second index and fields along the first. Example: with 5 rows already
                ' loaded and vcnt = 3, the new upper bound is 5 - 1 + 3 = 7, giving 8 columns, and
                ' the new records go to columns 5, 6 and 7.
                ReDim Preserve JISY05W3(200, JISY05W3.GetLength(1) - 1 + vcnt)
                ' Recording the old column count only after ReDim Preserve succeeds means the
                ' catch shrinks back to exactly the records present on entry.
                wKEEP = rInpCnt
            End If
            For i As Integer = 0 To arre.Length - 1 Step 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If arre(i) = "" Then Continue For
                inp = arre(i)
                Dim Encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
                ' Reading with code page 932 and re-encoding with Shift_JIS gives back the file's
                ' bytes for this line, so the offsets below are byte positions, not character
                ' positions. A double-byte character must not straddle a field boundary.
                Dim sjisByte As Byte() = Encode.GetBytes(inp)

                ' This is the same test as the counting pass, so this branch runs vcnt times and
                ' the columns reserved above are filled exactly.
                Dim TDATKB As String = inp.Substring(7, 2)
                If TDATKB = "03" Then

                    ' rCnt starts at -1, so the first matching record lands at column rInpCnt.
                    rCnt += 1

                    ' GetLength(0) is 201 because the first dimension's upper bound is 200, far
                    ' more than the 57 fields this loader fills.
                    For k As Integer = 0 To JISY05W3.GetLength(0) - 1 Step 1
                        ' All 201 slots are set to "" so slots past the last filled field read as
                        ' "" rather than Nothing, which is what a fresh ReDim leaves in them.
                        JISY05W3(k, rCnt + rInpCnt) = ""
                    Next k
                    '日付管理データ
                    JISY05W3(0, rCnt + rInpCnt) = Encode.GetString(sjisByte, 0, 2).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '[01]ﾚｺｰﾄﾞ区分
                    ' Each field is decoded from its own byte range and then has commas,
                    ' apostrophes, semicolons and double quotes removed, so a stored value can be
                    ' shorter than its byte width but never holds those four characters.
                    JISY05W3(1, rCnt + rInpCnt) = Encode.GetString(sjisByte, 2, 2).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")  '[02]業務コード
                    JISY05W3(2, rCnt + rInpCnt) = Encode.GetString(sjisByte, 4, 3).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")  '[03]データ種別
                    ' Bytes 7 and 8 hold the same record type that the filter read as characters.
                    JISY05W3(3, rCnt + rInpCnt) = Encode.GetString(sjisByte, 7, 2).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")  '[04]レコード種別
                    JISY05W3(4, rCnt + rInpCnt) = Encode.GetString(sjisByte, 9, 6).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")  '[05]事業所コード
                    ' This one-byte field sits between two others, so a double-byte character
                    ' starting at byte 15 would be split across fields 6 and 7.
                    JISY05W3(5, rCnt + rInpCnt) = Encode.GetString(sjisByte, 15, 1).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")  '[06]チェックデジット
                    JISY05W3(6, rCnt + rInpCnt) = Encode.GetString(sjisByte, 16, 84).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '[07]事業所名
                    ' Offsets are contiguous: the 84-byte field at 16 ends at byte 100, where this
                    ' 16-byte field starts, and this one ends at 116, where the next begins.
                    JISY05W3(7, rCnt + rInpCnt) = Encode.GetString(sjisByte, 100, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(8, rCnt + rInpCnt) = Encode.GetString(sjisByte, 116, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(9, rCnt + rInpCnt) = Encode.GetString(sjisByte, 129, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(10, rCnt + rInpCnt) = Encode.GetString(sjisByte, 145, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(11, rCnt + rInpCnt) = Encode.GetString(sjisByte, 161, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    ' From byte 174 the layout repeats in 166-byte blocks: a 40-byte field, four
                    ' 13-byte fields, then fields of 16, 13, 16, 16 and 13 bytes. For example, 174
                    ' + 40 + 4 × 13 + 16 + 13 + 16 + 16 + 13 = 340, the start of the next 40-byte
                    ' field.
                    JISY05W3(12, rCnt + rInpCnt) = Encode.GetString(sjisByte, 174, 40).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(13, rCnt + rInpCnt) = Encode.GetString(sjisByte, 214, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(14, rCnt + rInpCnt) = Encode.GetString(sjisByte, 227, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(15, rCnt + rInpCnt) = Encode.GetString(sjisByte, 240, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(16, rCnt + rInpCnt) = Encode.GetString(sjisByte, 253, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(17, rCnt + rInpCnt) = Encode.GetString(sjisByte, 266, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(18, rCnt + rInpCnt) = Encode.GetString(sjisByte, 282, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(19, rCnt + rInpCnt) = Encode.GetString(sjisByte, 295, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(20, rCnt + rInpCnt) = Encode.GetString(sjisByte, 311, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(21, rCnt + rInpCnt) = Encode.GetString(sjisByte, 327, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    ' The second block starts at 340 = 174 + 166, and its 40-byte field sits at
                    ' index 22, ten fields after the first at index 12.
                    JISY05W3(22, rCnt + rInpCnt) = Encode.GetString(sjisByte, 340, 40).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(23, rCnt + rInpCnt) = Encode.GetString(sjisByte, 380, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(24, rCnt + rInpCnt) = Encode.GetString(sjisByte, 393, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(25, rCnt + rInpCnt) = Encode.GetString(sjisByte, 406, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(26, rCnt + rInpCnt) = Encode.GetString(sjisByte, 419, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(27, rCnt + rInpCnt) = Encode.GetString(sjisByte, 432, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(28, rCnt + rInpCnt) = Encode.GetString(sjisByte, 448, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(29, rCnt + rInpCnt) = Encode.GetString(sjisByte, 461, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(30, rCnt + rInpCnt) = Encode.GetString(sjisByte, 477, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(31, rCnt + rInpCnt) = Encode.GetString(sjisByte, 493, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    ' The third block starts at 506 = 340 + 166. The 40-byte fields keep landing
                    ' on indexes ending in 2.
                    JISY05W3(32, rCnt + rInpCnt) = Encode.GetString(sjisByte, 506, 40).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(33, rCnt + rInpCnt) = Encode.GetString(sjisByte, 546, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(34, rCnt + rInpCnt) = Encode.GetString(sjisByte, 559, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(35, rCnt + rInpCnt) = Encode.GetString(sjisByte, 572, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(36, rCnt + rInpCnt) = Encode.GetString(sjisByte, 585, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(37, rCnt + rInpCnt) = Encode.GetString(sjisByte, 598, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(38, rCnt + rInpCnt) = Encode.GetString(sjisByte, 614, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(39, rCnt + rInpCnt) = Encode.GetString(sjisByte, 627, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(40, rCnt + rInpCnt) = Encode.GetString(sjisByte, 643, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(41, rCnt + rInpCnt) = Encode.GetString(sjisByte, 659, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(42, rCnt + rInpCnt) = Encode.GetString(sjisByte, 672, 40).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(43, rCnt + rInpCnt) = Encode.GetString(sjisByte, 712, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(44, rCnt + rInpCnt) = Encode.GetString(sjisByte, 725, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(45, rCnt + rInpCnt) = Encode.GetString(sjisByte, 738, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(46, rCnt + rInpCnt) = Encode.GetString(sjisByte, 751, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(47, rCnt + rInpCnt) = Encode.GetString(sjisByte, 764, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(48, rCnt + rInpCnt) = Encode.GetString(sjisByte, 780, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(49, rCnt + rInpCnt) = Encode.GetString(sjisByte, 793, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(50, rCnt + rInpCnt) = Encode.GetString(sjisByte, 809, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(51, rCnt + rInpCnt) = Encode.GetString(sjisByte, 825, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    ' The last block starts at 838; for type 03 it stops after the four 13-byte
                    ' fields that follow, ending at byte 930.
                    JISY05W3(52, rCnt + rInpCnt) = Encode.GetString(sjisByte, 838, 40).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(53, rCnt + rInpCnt) = Encode.GetString(sjisByte, 878, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(54, rCnt + rInpCnt) = Encode.GetString(sjisByte, 891, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W3(55, rCnt + rInpCnt) = Encode.GetString(sjisByte, 904, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    ' The line must hold at least 930 bytes (917 + 13). A shorter line throws in
                    ' GetString, the catch returns False, and the table is put back as it was
                    ' before the call.
                    JISY05W3(56, rCnt + rInpCnt) = Encode.GetString(sjisByte, 917, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")

                End If
            Next i
            ' Both passes apply the same test, so on a run that finishes without an exception rCnt
            ' ends at vcnt - 1, which is at least zero because vcnt was checked above.
            If rCnt >= 0 Then
                DJIY04003 = True
            End If
        Catch ex As Exception
            ' Shrinking undoes partly filled columns. With 5 records on entry and a failure on the
            ' second of 3 new ones, ReDim Preserve back to upper bound 4 keeps columns 0 to 4 and
            ' drops 5 to 7.
            If wKEEP = -1 Then
                ' Setting Nothing rather than keeping an empty array lets the next call take the
                ' create branch again.
                JISY05W3 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISY05W3(200, wKEEP - 1)
            End If
            ' The exception object is not kept or passed on; callers only see False.
            DJIY04003 = False
        Finally
        End Try

    End Function
    'JIS02 保険料率データの設定
    Function DJIY04004(ByVal gFILE As String) As Boolean
        ' Returns False when the file is missing or any step throws; True when there is no type 04
        ' record or at least one was loaded.
        DJIY04004 = False

        ' As in the type 03 loader, wKEEP changes only once the table has been resized, so an
        ' exception in the counting pass leaves JISY05W4 exactly as it was.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns the False already set, without reaching the catch or touching
            ' JISY05W4.
            If System.IO.File.Exists(gFILE) = False Then
                Exit Function
            End If

            Dim arre() As String = Nothing
            Dim inp As String = ""
            Dim FileEncode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' The file is decoded as code page 932; the later byte offsets assume that encoding.
            Dim sr As New System.IO.StreamReader(gFILE, FileEncode)
            Dim InpLine As String = sr.ReadToEnd()
            ' rInpCnt is the column where this call's first type 04 record goes; rCnt counts the
            ' records written, starting one below zero.
            Dim rInpCnt As Integer = 0
            Dim rCnt As Integer = -1

            ' The reader is closed before splitting, so parsing works only on the in-memory text.
            sr.Close()
            ' Lines must end in CRLF; bare LF endings leave the whole file as one element.
            arre = Split(InpLine, vbCrLf)

            Dim vcnt As Integer = 0
            ' Counting first lets the table grow once per call for all type 04 lines.
            For i As Integer = 0 To arre.Length - 1 Step 1
                ' Empty elements are skipped here as in the second pass, so both passes count the
                ' same lines.
                If arre(i) <> "" Then
                    ' A non-empty line shorter than nine characters throws here, before any
                    ' resize, so the call returns False with JISY05W4 unchanged.
                    Dim TDATKB As String = arre(i).Substring(7, 2)
                    If TDATKB = "04" Then
                        vcnt += 1
                    End If
                End If
            Next i
            ' With no type 04 record the call returns True and leaves JISY05W4 untouched.
            If vcnt = 0 Then
                DJIY04004 = True
                Exit Function
            End If
            ' JISY05W4 is kept apart from JISY05W3, so loading one record type never resizes the
            ' other's table.
            If JISY05W4 Is Nothing = True Then
                ' An upper bound of vcnt - 1 gives exactly vcnt record columns.
                ReDim JISY05W4(200, vcnt - 1)
                ' -1 makes the catch reset the table to Nothing, since this call created it.
                wKEEP = -1
                rInpCnt = 0
            Else
                ' The existing column count is the offset for new rows, so earlier records are
                ' kept.
                rInpCnt = JISY05W4.GetLength(1)
                ' For example, with 2 records already loaded and vcnt = 4, the new upper bound is
                ' 2 - 1 + 4 = 5, and the new records go to columns 2 through 5.
                ReDim Preserve JISY05W4(200, JISY05W4.GetLength(1) - 1 + vcnt)
                ' Set only after the resize succeeds, so a failure while filling rows shrinks the
                ' table back to this many columns.
                wKEEP = rInpCnt
            End If
            For i As Integer = 0 To arre.Length - 1 Step 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If arre(i) = "" Then Continue For
                inp = arre(i)
                Dim Encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
                ' The offsets below index this byte array, not the string, so a double-byte
                ' character earlier in the line shifts nothing as long as each one stays inside
                ' its own field.
                Dim sjisByte As Byte() = Encode.GetBytes(inp)

                ' This is the same test as the counting pass, so the columns reserved above are
                ' filled exactly, with none left empty.
                Dim TDATKB As String = inp.Substring(7, 2)
                If TDATKB = "04" Then

                    ' rCnt starts at -1, so the first matching record lands at column rInpCnt.
                    rCnt += 1

                    ' GetLength(0) is 201, and only indexes 0 to 61 receive data from the line.
                    For k As Integer = 0 To JISY05W4.GetLength(0) - 1 Step 1
                        ' All 201 slots are set to "" so slots past field 61 read as "" rather
                        ' than Nothing.
                        JISY05W4(k, rCnt + rInpCnt) = ""
                    Next k

                    ' As in the type 03 loader, each field is decoded from its byte range, then
                    ' commas, apostrophes, semicolons and double quotes are removed from it.
                    JISY05W4(0, rCnt + rInpCnt) = Encode.GetString(sjisByte, 0, 2).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '[01]ﾚｺｰﾄﾞ区分
                    JISY05W4(1, rCnt + rInpCnt) = Encode.GetString(sjisByte, 2, 2).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")  '[02]業務コード
                    JISY05W4(2, rCnt + rInpCnt) = Encode.GetString(sjisByte, 4, 3).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")  '[03]データ種別
                    JISY05W4(3, rCnt + rInpCnt) = Encode.GetString(sjisByte, 7, 2).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")  '[04]レコード種別
                    JISY05W4(4, rCnt + rInpCnt) = Encode.GetString(sjisByte, 9, 6).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")  '[05]事業所コード
                    JISY05W4(5, rCnt + rInpCnt) = Encode.GetString(sjisByte, 15, 1).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")  '[06]チェックデジット
                    JISY05W4(6, rCnt + rInpCnt) = Encode.GetString(sjisByte, 16, 84).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '[07]事業所名
                    ' Fields are contiguous here too: 16 + 84 = 100, and this 16-byte field ends
                    ' at 116, where the next starts.
                    JISY05W4(7, rCnt + rInpCnt) = Encode.GetString(sjisByte, 100, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(8, rCnt + rInpCnt) = Encode.GetString(sjisByte, 116, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(9, rCnt + rInpCnt) = Encode.GetString(sjisByte, 129, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(10, rCnt + rInpCnt) = Encode.GetString(sjisByte, 145, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(11, rCnt + rInpCnt) = Encode.GetString(sjisByte, 161, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(12, rCnt + rInpCnt) = Encode.GetString(sjisByte, 174, 40).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(13, rCnt + rInpCnt) = Encode.GetString(sjisByte, 214, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(14, rCnt + rInpCnt) = Encode.GetString(sjisByte, 227, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(15, rCnt + rInpCnt) = Encode.GetString(sjisByte, 240, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(16, rCnt + rInpCnt) = Encode.GetString(sjisByte, 253, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(17, rCnt + rInpCnt) = Encode.GetString(sjisByte, 266, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(18, rCnt + rInpCnt) = Encode.GetString(sjisByte, 282, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(19, rCnt + rInpCnt) = Encode.GetString(sjisByte, 295, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(20, rCnt + rInpCnt) = Encode.GetString(sjisByte, 311, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(21, rCnt + rInpCnt) = Encode.GetString(sjisByte, 327, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    ' The 166-byte block pattern seen in the type 03 loader holds here as well:
                    ' this 40-byte field starts at 174 + 166 = 340.
                    JISY05W4(22, rCnt + rInpCnt) = Encode.GetString(sjisByte, 340, 40).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(23, rCnt + rInpCnt) = Encode.GetString(sjisByte, 380, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(24, rCnt + rInpCnt) = Encode.GetString(sjisByte, 393, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(25, rCnt + rInpCnt) = Encode.GetString(sjisByte, 406, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(26, rCnt + rInpCnt) = Encode.GetString(sjisByte, 419, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(27, rCnt + rInpCnt) = Encode.GetString(sjisByte, 432, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(28, rCnt + rInpCnt) = Encode.GetString(sjisByte, 448, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(29, rCnt + rInpCnt) = Encode.GetString(sjisByte, 461, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(30, rCnt + rInpCnt) = Encode.GetString(sjisByte, 477, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(31, rCnt + rInpCnt) = Encode.GetString(sjisByte, 493, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(32, rCnt + rInpCnt) = Encode.GetString(sjisByte, 506, 40).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(33, rCnt + rInpCnt) = Encode.GetString(sjisByte, 546, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(34, rCnt + rInpCnt) = Encode.GetString(sjisByte, 559, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(35, rCnt + rInpCnt) = Encode.GetString(sjisByte, 572, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(36, rCnt + rInpCnt) = Encode.GetString(sjisByte, 585, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(37, rCnt + rInpCnt) = Encode.GetString(sjisByte, 598, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(38, rCnt + rInpCnt) = Encode.GetString(sjisByte, 614, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(39, rCnt + rInpCnt) = Encode.GetString(sjisByte, 627, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(40, rCnt + rInpCnt) = Encode.GetString(sjisByte, 643, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(41, rCnt + rInpCnt) = Encode.GetString(sjisByte, 659, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(42, rCnt + rInpCnt) = Encode.GetString(sjisByte, 672, 40).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(43, rCnt + rInpCnt) = Encode.GetString(sjisByte, 712, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(44, rCnt + rInpCnt) = Encode.GetString(sjisByte, 725, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(45, rCnt + rInpCnt) = Encode.GetString(sjisByte, 738, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(46, rCnt + rInpCnt) = Encode.GetString(sjisByte, 751, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(47, rCnt + rInpCnt) = Encode.GetString(sjisByte, 764, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(48, rCnt + rInpCnt) = Encode.GetString(sjisByte, 780, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(49, rCnt + rInpCnt) = Encode.GetString(sjisByte, 793, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(50, rCnt + rInpCnt) = Encode.GetString(sjisByte, 809, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(51, rCnt + rInpCnt) = Encode.GetString(sjisByte, 825, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    ' The 40-byte field of the fifth block starts at 838, and four 13-byte fields
                    ' follow it up to byte 930.
                    JISY05W4(52, rCnt + rInpCnt) = Encode.GetString(sjisByte, 838, 40).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(53, rCnt + rInpCnt) = Encode.GetString(sjisByte, 878, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(54, rCnt + rInpCnt) = Encode.GetString(sjisByte, 891, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(55, rCnt + rInpCnt) = Encode.GetString(sjisByte, 904, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(56, rCnt + rInpCnt) = Encode.GetString(sjisByte, 917, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    ' Fields 57 to 60 continue the run of 13-byte fields from 930, past the point
                    ' where a type 03 record ends.
                    JISY05W4(57, rCnt + rInpCnt) = Encode.GetString(sjisByte, 930, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(58, rCnt + rInpCnt) = Encode.GetString(sjisByte, 943, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(59, rCnt + rInpCnt) = Encode.GetString(sjisByte, 956, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISY05W4(60, rCnt + rInpCnt) = Encode.GetString(sjisByte, 969, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    ' Type 04 records share the type 03 layout through field 56 and add five
                    ' 13-byte fields, so the line must hold at least 995 bytes (982 + 13).
                    JISY05W4(61, rCnt + rInpCnt) = Encode.GetString(sjisByte, 982, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")

                End If

            Next i
            ' After a run without exceptions rCnt equals vcnt - 1, so it is at least zero here and
            ' True is returned.
            If rCnt >= 0 Then
                DJIY04004 = True
            End If

        Catch ex As Exception
            ' Resetting to Nothing undoes a table this call created, including any rows already
            ' filled before the failure.
            If wKEEP = -1 Then
                JISY05W4 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Shrinking to upper bound wKEEP - 1 keeps the wKEEP columns present on entry. For
                ' example, wKEEP = 2 gives upper bound 1 and columns 0 and 1.
                ReDim Preserve JISY05W4(200, wKEEP - 1)
            End If
            ' The exception itself is not passed on; the caller only gets False and the restored
            ' table.
            DJIY04004 = False
        Finally
        End Try

    End Function

End Class
