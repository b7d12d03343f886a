' Parses fixed-width Shift JIS text files into the shared two-dimensional string table JISYFDW2,
' one column per selected record, with the fields in its rows. Each of the three readers selects
' lines by the two-character record type at offset 7 and counts them first. It then grows the
' table once and fills each new column from fixed character offsets after PadNameField has
' adjusted the line. Calls append in the order they are made: the first call that finds records
' creates the table and later calls extend it. An exception puts the table back to the size it had
' before the call, or back to Nothing, and the reader returns False.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Reads the record type "03" lines (the 2 characters at offset 7) and appends one column per
    ''' line to JISYFDW2. Returns True when no line matches, False when the file is missing or
    ''' anything throws.
    ''' </summary>
    Public Function DJIY0802FZ03(ByVal gFILE As String) As Boolean
        '病床数与医師数の報告せんデータの読み込み
        Dim W_ret As Boolean = False
        ' wKEEP is set only after a ReDim succeeds, so the catch undoes only a resize that
        ' actually happened.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns False without touching the table.
            If System.IO.File.Exists(gFILE) = False Then
                W_ret = False
                ' Exit Try still runs the Finally block, which is where the result is returned.
                Exit Try
            End If

            Dim inData As String() = Nothing
            Dim iW1 As String = ""
            ' The file is decoded to characters here, so every Substring offset below counts
            ' characters, not bytes.
            Dim w_enc = System.Text.Encoding.GetEncoding(932) 'Shift JIS
            Dim w_file = New System.IO.StreamReader(gFILE, w_enc)
            ' The whole file is loaded at once, and both passes below walk the same inData array.
            Dim inDatas As String = w_file.ReadToEnd()
            ' dtst_idx becomes the column of this call's first record: 0 for a new table,
            ' otherwise the old column count.
            Dim dtst_idx As Integer = 0
            ' cnt starts at -1 so that the first match, after its increment, lands at column
            ' dtst_idx + 0.
            Dim cnt As Integer = -1
            w_file.Close()

            ' Lines must end in CRLF. LF-only input comes back as one element and is read as a
            ' single record.
            inData = Split(inDatas, vbCrLf)

            'データレコード数をカウント
            Dim dataCount As Integer = 0
            ' Records are counted before any parsing so the table grows only once per file. A
            ' non-blank line shorter than 9 characters throws here and returns False before the
            ' table changes.
            For i As Integer = 0 To inData.Length - 1
                If inData(i) <> "" Then
                    ' Lines of every record type are sliced here, not only "03" lines, so each
                    ' non-blank line must have at least 9 characters.
                    Dim iW2 As String = inData(i).Substring(7, 2)
                    If iW2 = "03" Then
                        dataCount = dataCount + 1
                    End If
                End If
            Next
            ' No matching records returns True and leaves the table as it was.
            If dataCount = 0 Then
                W_ret = True
                Exit Try
            End If

            ' A Nothing table means no earlier call stored anything, or an earlier call created it
            ' and then reset it in its catch.
            If JISYFDW2 Is Nothing Then
                ' The first call sizes the table to exactly the matching records. The 201 rows are
                ' more than any reader fills.
                ReDim JISYFDW2(200, dataCount - 1)
                ' -1 tells the catch to discard the whole table, since nothing existed before this
                ' call.
                wKEEP = -1
                dtst_idx = 0
            Else
                ' The old column count is the index of the first new column. Records from this
                ' file are written at cnt + dtst_idx.
                dtst_idx = JISYFDW2.GetLength(1)
                ' ReDim Preserve can only change the last dimension, which is why records are the
                ' second index. For example, 5 existing columns and dataCount 3 give upper bound 5
                ' - 1 + 3 = 7, so the new columns are 5 to 7.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + dataCount)
                ' This ReDim Preserve keeps the first upper bound at 200, so a table created
                ' elsewhere with another row bound makes it throw. wKEEP is still -2 then, and the
                ' call returns False with the table unchanged. wKEEP holds the old column count,
                ' not a row count.
                wKEEP = dtst_idx
            End If


            ' This pass must select exactly the lines the counting pass counted. If the two
            ' conditions drifted apart, cnt + dtst_idx could run past the last column or leave new
            ' columns as Nothing.
            For i As Integer = 0 To inData.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If inData(i) = "" Then
                    Continue For
                End If
                iW1 = inData(i)
                ' The type test uses the unpadded line, as the counting pass does; the fields
                ' below are read from the padded copy.
                If iW1.Substring(7, 2) = "03" Then
                    ' Matches are numbered in file order. With 5 existing columns, the first "03"
                    ' line fills column 5 and the third fills column 7.
                    cnt = cnt + 1
                    ' Clearing all 201 rows makes unfilled rows read as "" rather than Nothing.
                    ' This includes row 7, which no field sets.
                    For j As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(j, cnt + dtst_idx) = ""
                    Next
                    ' PadNameField pads the name field, so the character offsets match the byte
                    ' layout. Only the header
                    ' fields in rows 0 to 6 have , ' ; and " removed; the later fields are only
                    ' trimmed.
                    iW1 = PadNameField(iW1, w_enc)
                    ' Rows 0 to 6 are adjacent: widths 2, 2, 3, 2, 6, 1 and 84 add to 100, so row
                    ' 6 ends where row 8 begins. TrimEnd runs before the removals, so "AB ,"
                    ' becomes "AB " and keeps its space.
                    JISYFDW2(0, cnt + dtst_idx) = iW1.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, cnt + dtst_idx) = iW1.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, cnt + dtst_idx) = iW1.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, cnt + dtst_idx) = iW1.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, cnt + dtst_idx) = iW1.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, cnt + dtst_idx) = iW1.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(6, cnt + dtst_idx) = iW1.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    '---------------------------
                    JISYFDW2(8, cnt + dtst_idx) = iW1.Substring(100, 10).TrimEnd
                    ' From offset 100 the line holds seven groups of 127 characters, each a
                    ' 10-character field followed by nine 13-character fields. Group k starts at
                    ' 100 + 127k, so 481 = 100 + 3 * 127. The last field ends at 989. A matching
                    ' line shorter than that throws, and the catch returns False and puts the
                    ' table back as it was before the call.
                    JISYFDW2(9, cnt + dtst_idx) = iW1.Substring(110, 13).TrimEnd
                    ' Within group k, the 10-character field is row 8 + 10k, and its j-th
                    ' 13-character field is row 8 + 10k + j at offset 110 + 127k + 13(j - 1).
                    JISYFDW2(10, cnt + dtst_idx) = iW1.Substring(123, 13).TrimEnd
                    JISYFDW2(11, cnt + dtst_idx) = iW1.Substring(136, 13).TrimEnd
                    JISYFDW2(12, cnt + dtst_idx) = iW1.Substring(149, 13).TrimEnd
                    JISYFDW2(13, cnt + dtst_idx) = iW1.Substring(162, 13).TrimEnd
                    JISYFDW2(14, cnt + dtst_idx) = iW1.Substring(175, 13).TrimEnd
                    JISYFDW2(15, cnt + dtst_idx) = iW1.Substring(188, 13).TrimEnd
                    JISYFDW2(16, cnt + dtst_idx) = iW1.Substring(201, 13).TrimEnd
                    JISYFDW2(17, cnt + dtst_idx) = iW1.Substring(214, 13).TrimEnd
                    '---------------------------
                    JISYFDW2(18, cnt + dtst_idx) = iW1.Substring(227, 10).TrimEnd
                    ' In group 1, the 10-character field at 227 went to row 18, and its nine
                    ' 13-character fields fill rows 19 to 27.
                    JISYFDW2(19, cnt + dtst_idx) = iW1.Substring(237, 13).TrimEnd
                    JISYFDW2(20, cnt + dtst_idx) = iW1.Substring(250, 13).TrimEnd
                    JISYFDW2(21, cnt + dtst_idx) = iW1.Substring(263, 13).TrimEnd
                    JISYFDW2(22, cnt + dtst_idx) = iW1.Substring(276, 13).TrimEnd
                    JISYFDW2(23, cnt + dtst_idx) = iW1.Substring(289, 13).TrimEnd
                    JISYFDW2(24, cnt + dtst_idx) = iW1.Substring(302, 13).TrimEnd
                    JISYFDW2(25, cnt + dtst_idx) = iW1.Substring(315, 13).TrimEnd
                    JISYFDW2(26, cnt + dtst_idx) = iW1.Substring(328, 13).TrimEnd
                    JISYFDW2(27, cnt + dtst_idx) = iW1.Substring(341, 13).TrimEnd
                    '---------------------------
                    JISYFDW2(28, cnt + dtst_idx) = iW1.Substring(354, 10).TrimEnd
                    JISYFDW2(29, cnt + dtst_idx) = iW1.Substring(364, 13).TrimEnd
                    JISYFDW2(30, cnt + dtst_idx) = iW1.Substring(377, 13).TrimEnd
                    JISYFDW2(31, cnt + dtst_idx) = iW1.Substring(390, 13).TrimEnd
                    JISYFDW2(32, cnt + dtst_idx) = iW1.Substring(403, 13).TrimEnd
                    JISYFDW2(33, cnt + dtst_idx) = iW1.Substring(416, 13).TrimEnd
                    JISYFDW2(34, cnt + dtst_idx) = iW1.Substring(429, 13).TrimEnd
                    JISYFDW2(35, cnt + dtst_idx) = iW1.Substring(442, 13).TrimEnd
                    JISYFDW2(36, cnt + dtst_idx) = iW1.Substring(455, 13).TrimEnd
                    JISYFDW2(37, cnt + dtst_idx) = iW1.Substring(468, 13).TrimEnd
                    '---------------------------
                    JISYFDW2(38, cnt + dtst_idx) = iW1.Substring(481, 10).TrimEnd
                    ' Row 45 is group 3 with j = 7, so its offset is 110 + 381 + 78 = 569.
                    JISYFDW2(39, cnt + dtst_idx) = iW1.Substring(491, 13).TrimEnd
                    JISYFDW2(40, cnt + dtst_idx) = iW1.Substring(504, 13).TrimEnd
                    JISYFDW2(41, cnt + dtst_idx) = iW1.Substring(517, 13).TrimEnd
                    JISYFDW2(42, cnt + dtst_idx) = iW1.Substring(530, 13).TrimEnd
                    JISYFDW2(43, cnt + dtst_idx) = iW1.Substring(543, 13).TrimEnd
                    JISYFDW2(44, cnt + dtst_idx) = iW1.Substring(556, 13).TrimEnd
                    JISYFDW2(45, cnt + dtst_idx) = iW1.Substring(569, 13).TrimEnd
                    JISYFDW2(46, cnt + dtst_idx) = iW1.Substring(582, 13).TrimEnd
                    JISYFDW2(47, cnt + dtst_idx) = iW1.Substring(595, 13).TrimEnd
                    '---------------------------
                    JISYFDW2(48, cnt + dtst_idx) = iW1.Substring(608, 10).TrimEnd
                    JISYFDW2(49, cnt + dtst_idx) = iW1.Substring(618, 13).TrimEnd
                    JISYFDW2(50, cnt + dtst_idx) = iW1.Substring(631, 13).TrimEnd
                    JISYFDW2(51, cnt + dtst_idx) = iW1.Substring(644, 13).TrimEnd
                    JISYFDW2(52, cnt + dtst_idx) = iW1.Substring(657, 13).TrimEnd
                    JISYFDW2(53, cnt + dtst_idx) = iW1.Substring(670, 13).TrimEnd
                    JISYFDW2(54, cnt + dtst_idx) = iW1.Substring(683, 13).TrimEnd
                    JISYFDW2(55, cnt + dtst_idx) = iW1.Substring(696, 13).TrimEnd
                    JISYFDW2(56, cnt + dtst_idx) = iW1.Substring(709, 13).TrimEnd
                    JISYFDW2(57, cnt + dtst_idx) = iW1.Substring(722, 13).TrimEnd
                    '---------------------------
                    JISYFDW2(58, cnt + dtst_idx) = iW1.Substring(735, 10).TrimEnd
                    JISYFDW2(59, cnt + dtst_idx) = iW1.Substring(745, 13).TrimEnd
                    JISYFDW2(60, cnt + dtst_idx) = iW1.Substring(758, 13).TrimEnd
                    JISYFDW2(61, cnt + dtst_idx) = iW1.Substring(771, 13).TrimEnd
                    JISYFDW2(62, cnt + dtst_idx) = iW1.Substring(784, 13).TrimEnd
                    JISYFDW2(63, cnt + dtst_idx) = iW1.Substring(797, 13).TrimEnd
                    JISYFDW2(64, cnt + dtst_idx) = iW1.Substring(810, 13).TrimEnd
                    JISYFDW2(65, cnt + dtst_idx) = iW1.Substring(823, 13).TrimEnd
                    JISYFDW2(66, cnt + dtst_idx) = iW1.Substring(836, 13).TrimEnd
                    JISYFDW2(67, cnt + dtst_idx) = iW1.Substring(849, 13).TrimEnd
                    '---------------------------
                    JISYFDW2(68, cnt + dtst_idx) = iW1.Substring(862, 10).TrimEnd
                    ' The last group starts at 862 = 100 + 6 * 127, and its ten fields fill rows
                    ' 68 to 77.
                    JISYFDW2(69, cnt + dtst_idx) = iW1.Substring(872, 13).TrimEnd
                    JISYFDW2(70, cnt + dtst_idx) = iW1.Substring(885, 13).TrimEnd
                    JISYFDW2(71, cnt + dtst_idx) = iW1.Substring(898, 13).TrimEnd
                    JISYFDW2(72, cnt + dtst_idx) = iW1.Substring(911, 13).TrimEnd
                    JISYFDW2(73, cnt + dtst_idx) = iW1.Substring(924, 13).TrimEnd
                    JISYFDW2(74, cnt + dtst_idx) = iW1.Substring(937, 13).TrimEnd
                    JISYFDW2(75, cnt + dtst_idx) = iW1.Substring(950, 13).TrimEnd
                    JISYFDW2(76, cnt + dtst_idx) = iW1.Substring(963, 13).TrimEnd
                    ' Row 77 is the last row set here, so rows 78 to 200 of each new column keep
                    ' the "" written above.
                    JISYFDW2(77, cnt + dtst_idx) = iW1.Substring(976, 13).TrimEnd
                End If
            Next
            ' Stays False if no record was stored.
            If cnt >= 0 Then W_ret = True

        Catch ex As Exception
            ' Any read or substring error lands here, and JISYFDW2 is put back as it was before
            ' the call.
            If wKEEP = -1 Then
                ' Dropping a table this call created restores the Nothing state that the next call
                ' tests for.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Trimming to wKEEP columns removes only the columns this call added, and columns
                ' from earlier calls keep their values. For example, wKEEP 5 gives upper bound 4.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' An error in the counting pass arrives here with wKEEP still -2, so the table is left
            ' alone.
            W_ret = False
        Finally
            ' Assigning the function name in Finally returns W_ret on every path, including Exit
            ' Try and the catch.
            DJIY0802FZ03 = W_ret
        End Try
    End Function

    ''' <summary>
    ''' Same steps as DJIY0802FZ03, but for record types "05" and "07" and with the field layout
    ''' below.
    ''' </summary>
    Public Function DJIY0802FZ04(ByVal gFILE As String) As Boolean
        '医師数の報告せんデータの読み込み

        Dim W_ret As Boolean = False
        ' Each reader keeps its own wKEEP, so a rollback here trims back only to the size before
        ' this call and leaves columns added by earlier calls.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If System.IO.File.Exists(gFILE) = False Then
                W_ret = False
                Exit Try
            End If

            Dim inData As String() = Nothing
            Dim iW1 As String = ""
            Dim w_enc = System.Text.Encoding.GetEncoding(932) 'Shift JIS
            Dim w_file = New System.IO.StreamReader(gFILE, w_enc)
            Dim inDatas As String = w_file.ReadToEnd()
            Dim dtst_idx As Integer = 0
            Dim cnt As Integer = -1
            w_file.Close()


            ' The CRLF rule holds here too: LF-only input is one line, and its type is read from
            ' characters 7 and 8.
            inData = Split(inDatas, vbCrLf)

            'データレコード数をカウント
            Dim dataCount As Integer = 0
            For i As Integer = 0 To inData.Length - 1
                If inData(i) <> "" Then
                    Dim iW2 As String = inData(i).Substring(7, 2)
                    ' Both types count toward one dataCount, so "05" and "07" records share one
                    ' run of columns in file order rather than being grouped by type.
                    If iW2 = "05" OrElse iW2 = "07" Then
                        dataCount = dataCount + 1
                    End If
                End If
            Next
            ' No matching records returns True and leaves the table as it was.
            If dataCount = 0 Then
                W_ret = True
                Exit Try
            End If

            If JISYFDW2 Is Nothing Then
                ' The table gets 201 rows here as in the other readers, which keeps the first
                ' bound the same for their ReDim Preserve.
                ReDim JISYFDW2(200, dataCount - 1)
                wKEEP = -1
                dtst_idx = 0
            Else
                dtst_idx = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + dataCount)
                wKEEP = dtst_idx
            End If


            For i As Integer = 0 To inData.Length - 1
                If inData(i) = "" Then
                    Continue For
                End If
                iW1 = inData(i)
                ' The type is read before padding, as in the counting pass, so both passes agree
                ' on which lines match.
                Dim iW2 As String = iW1.Substring(7, 2)
                ' Or and OrElse give the same result for these string comparisons.
                If iW2 = "05" Or iW2 = "07" Then
                    ' cnt runs from 0 to dataCount - 1 over the matches, so the last match fills
                    ' the last column that the ReDim created.
                    cnt = cnt + 1
                    For j As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(j, cnt + dtst_idx) = ""
                    Next
                    iW1 = PadNameField(iW1, w_enc)
                    ' Rows 0 to 6 use the same offsets and character removal as in DJIY0802FZ03;
                    ' only the layout from offset 100 differs.
                    JISYFDW2(0, cnt + dtst_idx) = iW1.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, cnt + dtst_idx) = iW1.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, cnt + dtst_idx) = iW1.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, cnt + dtst_idx) = iW1.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, cnt + dtst_idx) = iW1.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, cnt + dtst_idx) = iW1.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(6, cnt + dtst_idx) = iW1.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    '---------------------------
                    JISYFDW2(8, cnt + dtst_idx) = iW1.Substring(100, 10).TrimEnd
                    ' These fields repeat in groups of 114 characters: one 10-character field
                    ' followed by eight 13-character fields. The 10-character fields sit at 100,
                    ' 214, 328, 442, 556, 670 and 784, and the last field ends at 898. A shorter
                    ' matching line throws, and rows 71 to 200 stay "".
                    JISYFDW2(9, cnt + dtst_idx) = iW1.Substring(110, 13).TrimEnd
                    ' Group k starts at 100 + 114k. Its 10-character field is row 8 + 9k, and its
                    ' eight 13-character fields are the next eight rows.
                    JISYFDW2(10, cnt + dtst_idx) = iW1.Substring(123, 13).TrimEnd
                    JISYFDW2(11, cnt + dtst_idx) = iW1.Substring(136, 13).TrimEnd
                    JISYFDW2(12, cnt + dtst_idx) = iW1.Substring(149, 13).TrimEnd
                    JISYFDW2(13, cnt + dtst_idx) = iW1.Substring(162, 13).TrimEnd
                    JISYFDW2(14, cnt + dtst_idx) = iW1.Substring(175, 13).TrimEnd
                    JISYFDW2(15, cnt + dtst_idx) = iW1.Substring(188, 13).TrimEnd
                    JISYFDW2(16, cnt + dtst_idx) = iW1.Substring(201, 13).TrimEnd
                    ' Row 17, at 214 = 100 + 114, is the second 10-character field, so from here
                    ' the dashed separators every ten rows no longer mark group starts.
                    JISYFDW2(17, cnt + dtst_idx) = iW1.Substring(214, 10).TrimEnd
                    '---------------------------
                    JISYFDW2(18, cnt + dtst_idx) = iW1.Substring(224, 13).TrimEnd
                    JISYFDW2(19, cnt + dtst_idx) = iW1.Substring(237, 13).TrimEnd
                    JISYFDW2(20, cnt + dtst_idx) = iW1.Substring(250, 13).TrimEnd
                    JISYFDW2(21, cnt + dtst_idx) = iW1.Substring(263, 13).TrimEnd
                    JISYFDW2(22, cnt + dtst_idx) = iW1.Substring(276, 13).TrimEnd
                    JISYFDW2(23, cnt + dtst_idx) = iW1.Substring(289, 13).TrimEnd
                    JISYFDW2(24, cnt + dtst_idx) = iW1.Substring(302, 13).TrimEnd
                    JISYFDW2(25, cnt + dtst_idx) = iW1.Substring(315, 13).TrimEnd
                    JISYFDW2(26, cnt + dtst_idx) = iW1.Substring(328, 10).TrimEnd
                    ' Row 27 is the first 13-character field of group 2, at 328 + 10 = 338.
                    JISYFDW2(27, cnt + dtst_idx) = iW1.Substring(338, 13).TrimEnd
                    '---------------------------
                    JISYFDW2(28, cnt + dtst_idx) = iW1.Substring(351, 13).TrimEnd
                    JISYFDW2(29, cnt + dtst_idx) = iW1.Substring(364, 13).TrimEnd
                    JISYFDW2(30, cnt + dtst_idx) = iW1.Substring(377, 13).TrimEnd
                    JISYFDW2(31, cnt + dtst_idx) = iW1.Substring(390, 13).TrimEnd
                    JISYFDW2(32, cnt + dtst_idx) = iW1.Substring(403, 13).TrimEnd
                    JISYFDW2(33, cnt + dtst_idx) = iW1.Substring(416, 13).TrimEnd
                    JISYFDW2(34, cnt + dtst_idx) = iW1.Substring(429, 13).TrimEnd
                    JISYFDW2(35, cnt + dtst_idx) = iW1.Substring(442, 10).TrimEnd
                    JISYFDW2(36, cnt + dtst_idx) = iW1.Substring(452, 13).TrimEnd
                    JISYFDW2(37, cnt + dtst_idx) = iW1.Substring(465, 13).TrimEnd
                    '---------------------------
                    JISYFDW2(38, cnt + dtst_idx) = iW1.Substring(478, 13).TrimEnd
                    JISYFDW2(39, cnt + dtst_idx) = iW1.Substring(491, 13).TrimEnd
                    JISYFDW2(40, cnt + dtst_idx) = iW1.Substring(504, 13).TrimEnd
                    JISYFDW2(41, cnt + dtst_idx) = iW1.Substring(517, 13).TrimEnd
                    JISYFDW2(42, cnt + dtst_idx) = iW1.Substring(530, 13).TrimEnd
                    JISYFDW2(43, cnt + dtst_idx) = iW1.Substring(543, 13).TrimEnd
                    ' Row 44 is the 10-character field of group 4: 100 + 4 * 114 = 556 and 8 + 4 *
                    ' 9 = 44.
                    JISYFDW2(44, cnt + dtst_idx) = iW1.Substring(556, 10).TrimEnd
                    JISYFDW2(45, cnt + dtst_idx) = iW1.Substring(566, 13).TrimEnd
                    JISYFDW2(46, cnt + dtst_idx) = iW1.Substring(579, 13).TrimEnd
                    JISYFDW2(47, cnt + dtst_idx) = iW1.Substring(592, 13).TrimEnd
                    '---------------------------
                    JISYFDW2(48, cnt + dtst_idx) = iW1.Substring(605, 13).TrimEnd
                    JISYFDW2(49, cnt + dtst_idx) = iW1.Substring(618, 13).TrimEnd
                    JISYFDW2(50, cnt + dtst_idx) = iW1.Substring(631, 13).TrimEnd
                    JISYFDW2(51, cnt + dtst_idx) = iW1.Substring(644, 13).TrimEnd
                    JISYFDW2(52, cnt + dtst_idx) = iW1.Substring(657, 13).TrimEnd
                    JISYFDW2(53, cnt + dtst_idx) = iW1.Substring(670, 10).TrimEnd
                    JISYFDW2(54, cnt + dtst_idx) = iW1.Substring(680, 13).TrimEnd
                    JISYFDW2(55, cnt + dtst_idx) = iW1.Substring(693, 13).TrimEnd
                    JISYFDW2(56, cnt + dtst_idx) = iW1.Substring(706, 13).TrimEnd
                    JISYFDW2(57, cnt + dtst_idx) = iW1.Substring(719, 13).TrimEnd
                    '---------------------------
                    JISYFDW2(58, cnt + dtst_idx) = iW1.Substring(732, 13).TrimEnd
                    JISYFDW2(59, cnt + dtst_idx) = iW1.Substring(745, 13).TrimEnd
                    JISYFDW2(60, cnt + dtst_idx) = iW1.Substring(758, 13).TrimEnd
                    JISYFDW2(61, cnt + dtst_idx) = iW1.Substring(771, 13).TrimEnd
                    ' Row 62, at 784, begins the last group, and rows 63 to 70 are its eight
                    ' 13-character fields.
                    JISYFDW2(62, cnt + dtst_idx) = iW1.Substring(784, 10).TrimEnd
                    JISYFDW2(63, cnt + dtst_idx) = iW1.Substring(794, 13).TrimEnd
                    JISYFDW2(64, cnt + dtst_idx) = iW1.Substring(807, 13).TrimEnd
                    JISYFDW2(65, cnt + dtst_idx) = iW1.Substring(820, 13).TrimEnd
                    JISYFDW2(66, cnt + dtst_idx) = iW1.Substring(833, 13).TrimEnd
                    JISYFDW2(67, cnt + dtst_idx) = iW1.Substring(846, 13).TrimEnd
                    '---------------------------
                    JISYFDW2(68, cnt + dtst_idx) = iW1.Substring(859, 13).TrimEnd
                    JISYFDW2(69, cnt + dtst_idx) = iW1.Substring(872, 13).TrimEnd
                    ' Row 70 ends at 898, so no field is read past that offset.
                    JISYFDW2(70, cnt + dtst_idx) = iW1.Substring(885, 13).TrimEnd
                End If
            Next
            ' cnt reaches 0 or more whenever dataCount did, because both passes select the same
            ' lines.
            If cnt >= 0 Then W_ret = True

        Catch ex As Exception
            If wKEEP = -1 Then
                ' Resetting to Nothing makes the next reader create the table again from its own
                ' count.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' ReDim Preserve keeps columns 0 to wKEEP - 1, the ones that existed before this
                ' call.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            W_ret = False
        Finally
            ' As in the other readers, the result is set only in Finally, so Exit Try and the
            ' catch both end here.
            DJIY0802FZ04 = W_ret
        End Try

    End Function

    ''' <summary>
    ''' Same steps as DJIY0802FZ03, but for record types "06" and "08" and with the field layout
    ''' below.
    ''' </summary>
    Public Function DJIY0802FZ05(ByVal gFILE As String) As Boolean
        '看護職員数の報告せんデータの読み込み

        Dim W_ret As Boolean = False
        ' Same three states as the other readers, and set only after a ReDim succeeds.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If System.IO.File.Exists(gFILE) = False Then
                W_ret = False
                Exit Try
            End If

            Dim inData As String() = Nothing
            Dim iW1 As String = ""
            ' Same code page 932 decode as the other readers, so these offsets also count
            ' characters.
            Dim w_enc = System.Text.Encoding.GetEncoding(932) 'Shift JIS
            Dim w_file = New System.IO.StreamReader(gFILE, w_enc)
            Dim inDatas As String = w_file.ReadToEnd()
            Dim dtst_idx As Integer = 0
            Dim cnt As Integer = -1
            w_file.Close()


            inData = Split(inDatas, vbCrLf)

            'データレコード数をカウント
            Dim dataCount As Integer = 0
            For i As Integer = 0 To inData.Length - 1
                If inData(i) <> "" Then
                    Dim iW2 As String = inData(i).Substring(7, 2)
                    ' Types "06" and "08" are counted together and stored interleaved in file
                    ' order.
                    If iW2 = "06" OrElse iW2 = "08" Then
                        dataCount = dataCount + 1
                    End If
                End If
            Next
            ' No matching records returns True and leaves the table as it was.
            If dataCount = 0 Then
                W_ret = True
                Exit Try
            End If

            If JISYFDW2 Is Nothing Then
                ' The table gets 201 rows although this reader fills only rows 0 to 32, so all
                ' readers give it the same first bound.
                ReDim JISYFDW2(200, dataCount - 1)
                wKEEP = -1
                dtst_idx = 0
            Else
                dtst_idx = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + dataCount)
                ' The old column count is saved after the resize so the catch can trim back to it.
                wKEEP = dtst_idx
            End If


            For i As Integer = 0 To inData.Length - 1
                If inData(i) = "" Then
                    Continue For
                End If
                iW1 = inData(i)
                Dim iW2 As String = iW1.Substring(7, 2)
                If iW2 = "06" Or iW2 = "08" Then
                    cnt = cnt + 1
                    For j As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(j, cnt + dtst_idx) = ""
                    Next
                    ' Padding runs after the type test, as in the other readers.
                    iW1 = PadNameField(iW1, w_enc)
                    ' The header rows 0 to 6 are read exactly as in DJIY0802FZ03.
                    JISYFDW2(0, cnt + dtst_idx) = iW1.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, cnt + dtst_idx) = iW1.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, cnt + dtst_idx) = iW1.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, cnt + dtst_idx) = iW1.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, cnt + dtst_idx) = iW1.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, cnt + dtst_idx) = iW1.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(6, cnt + dtst_idx) = iW1.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    '---------------------------
                    JISYFDW2(8, cnt + dtst_idx) = iW1.Substring(100, 10).TrimEnd
                    ' This layout follows the DJIY0802FZ04 spacing through row 32. There are
                    ' 10-character fields at 100 and 214 and 13-character fields elsewhere, ending
                    ' at 419. A shorter matching line throws, and rows 33 to 200 stay "".
                    JISYFDW2(9, cnt + dtst_idx) = iW1.Substring(110, 13).TrimEnd
                    ' Rows 9 to 16 are eight 13-character fields, and 110 + 13 * 8 = 214 is where
                    ' the 10-character row 17 starts.
                    JISYFDW2(10, cnt + dtst_idx) = iW1.Substring(123, 13).TrimEnd
                    JISYFDW2(11, cnt + dtst_idx) = iW1.Substring(136, 13).TrimEnd
                    JISYFDW2(12, cnt + dtst_idx) = iW1.Substring(149, 13).TrimEnd
                    JISYFDW2(13, cnt + dtst_idx) = iW1.Substring(162, 13).TrimEnd
                    JISYFDW2(14, cnt + dtst_idx) = iW1.Substring(175, 13).TrimEnd
                    JISYFDW2(15, cnt + dtst_idx) = iW1.Substring(188, 13).TrimEnd
                    JISYFDW2(16, cnt + dtst_idx) = iW1.Substring(201, 13).TrimEnd
                    JISYFDW2(17, cnt + dtst_idx) = iW1.Substring(214, 10).TrimEnd
                    '---------------------------
                    JISYFDW2(18, cnt + dtst_idx) = iW1.Substring(224, 13).TrimEnd
                    JISYFDW2(19, cnt + dtst_idx) = iW1.Substring(237, 13).TrimEnd
                    JISYFDW2(20, cnt + dtst_idx) = iW1.Substring(250, 13).TrimEnd
                    JISYFDW2(21, cnt + dtst_idx) = iW1.Substring(263, 13).TrimEnd
                    JISYFDW2(22, cnt + dtst_idx) = iW1.Substring(276, 13).TrimEnd
                    JISYFDW2(23, cnt + dtst_idx) = iW1.Substring(289, 13).TrimEnd
                    JISYFDW2(24, cnt + dtst_idx) = iW1.Substring(302, 13).TrimEnd
                    JISYFDW2(25, cnt + dtst_idx) = iW1.Substring(315, 13).TrimEnd
                    ' From row 26 the offsets differ from DJIY0802FZ04: here 328 starts a
                    ' 13-character field, so row 27 begins at 341 rather than 338.
                    JISYFDW2(26, cnt + dtst_idx) = iW1.Substring(328, 13).TrimEnd
                    JISYFDW2(27, cnt + dtst_idx) = iW1.Substring(341, 13).TrimEnd
                    '---------------------------
                    JISYFDW2(28, cnt + dtst_idx) = iW1.Substring(354, 13).TrimEnd
                    JISYFDW2(29, cnt + dtst_idx) = iW1.Substring(367, 13).TrimEnd
                    JISYFDW2(30, cnt + dtst_idx) = iW1.Substring(380, 13).TrimEnd
                    JISYFDW2(31, cnt + dtst_idx) = iW1.Substring(393, 13).TrimEnd
                    ' Row 32, at 406, is the last field, so 406 + 13 = 419 is the shortest padded
                    ' matching line this reader accepts.
                    JISYFDW2(32, cnt + dtst_idx) = iW1.Substring(406, 13).TrimEnd
                End If
            Next
            ' cnt is at least 0 here whenever dataCount was, since both passes match the same "06"
            ' and "08" lines.
            If cnt >= 0 Then W_ret = True

        Catch ex As Exception
            If wKEEP = -1 Then
                ' Discarding a table this call created leaves Nothing, so the next reader builds a
                ' fresh table.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Columns from earlier calls, 0 to wKEEP - 1, are kept, and only this call's
                ' columns are removed.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' A missing file, an error in the counting pass and a failed field read all return
            ' False.
            W_ret = False
        Finally
            ' W_ret reaches the caller only through this assignment.
            DJIY0802FZ05 = W_ret
        End Try

    End Function

End Class
