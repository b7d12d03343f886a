' Loads fixed-width text records into the shared two-dimensional table JISYFDW2, with one function
' per group of record codes: DJIY0702F02 takes codes 02 and 04, DJIY0702F03 takes 03, and
' DJIY0702F04 takes 05 and 07. Each function reads the whole file and counts its matching lines.
' It then grows the table's row dimension once and cuts each matching line into numbered slots
' after passing it through PadNameField. The code groups do not overlap, and each call appends
' after the rows already present, so calling all three on one file stores each matching line once,
' in the order of the calls. The first dimension stays at 201 slots and rows are the second
' dimension. A call that fails midway returns the table to its row count from before the call.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Web
Imports System.IO

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Reads gFILE as Shift-JIS (code page 932) and appends to JISYFDW2 one row for every line
    ''' whose record code at characters 7-8 is "02" or "04". Returns False if the file is missing or
    ''' any step throws. Returns True when at least one row was appended, and also when no line
    ''' matches, in which case the table is left untouched.
    ''' </summary>
    Public Function DJIY0702F02(gFILE As String) As Boolean
        ' The result stays False unless the no-match exit or the end of a full pass sets it True.
        ' The catch sets it False again.
        DJIY0702F02 = False
        ' wKEEP is set only after a resize succeeds. If reading or counting throws, it is still -2
        ' and the catch leaves the table alone.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' File.Exists also reports False for a null or empty path, so such a path returns
            ' False here without an exception.
            If File.Exists(gFILE) = False Then
                DJIY0702F02 = False
                Exit Function
            End If

            Dim MEIS As String() = Nothing
            Dim W_BUFF As String = ""
            Dim UENC = System.Text.Encoding.GetEncoding(932)
            ' This StreamReader constructor still checks for a byte order mark. A file starting
            ' with a UTF-8 or UTF-16 mark is decoded by that mark rather than as code page 932.
            Dim sttr_r As StreamReader = New StreamReader(gFILE, UENC)
            ' The whole file is read in one call. The text and its split lines are both held in
            ' memory while the lines are parsed.
            Dim r As String = sttr_r.ReadToEnd()
            Dim CTAT, NYOR As Integer
            CTAT = 0
            NYOR = -1
            ' Closing right after the read releases the file before any line is parsed. Everything
            ' below works on the string alone.
            sttr_r.Close()

            ' Lines are split only on CR LF. A file using bare LF comes back as a single line.
            MEIS = Split(r, vbCrLf, , vbBinaryCompare)
            ' GYOS must equal the number of rows the second loop writes. Both loops apply the same
            ' empty-line test and code filter, so the new rows are filled exactly. If the filters
            ' ever differ, the second loop either runs past the new rows and throws, or leaves
            ' some rows as Nothing.
            Dim GYOS As Integer = 0
            ' Matching lines are counted first so the table is resized once per call. ReDim
            ' Preserve copies the whole array on every resize.
            For IXI As Integer = 0 To MEIS.Length - 1
                ' Only truly empty strings are skipped. A line of spaces counts as a record and
                ' must still hold the 9 characters read next.
                If MEIS(IXI) <> "" Then
                    ' Every non-empty line must be at least 9 characters long. A shorter one
                    ' throws here, before the table is resized, and the function returns False.
                    Dim YYYK As String = MEIS(IXI).Substring(7, 2)
                    ' The comparison is exact and case-sensitive, so a code written as " 2" or "2
                    ' " does not match.
                    If YYYK = "02" OrElse YYYK = "04" Then
                        GYOS += 1
                    End If
                End If
            Next
            ' No matching lines: report success without touching the table. An empty file also
            ' ends here.
            If GYOS = 0 Then
                DJIY0702F02 = True
                Exit Function
            End If
            ' A missing table is created with exactly the new rows. An existing one is extended,
            ' so rows from earlier calls of any of the three functions stay in front.
            If JISYFDW2 Is Nothing Then
                ' An upper bound of GYOS - 1 gives exactly GYOS rows.
                ReDim JISYFDW2(200, GYOS - 1)
                ' -1 tells the catch that this call created the table, so a failure sets it back
                ' to Nothing rather than to an empty table.
                wKEEP = -1
                CTAT = 0
            Else
                ' Appending: CTAT is the first free row. Example: with 5 rows (0 to 4) and GYOS =
                ' 3, the table grows to (200, 7) and the new lines land in rows 5, 6 and 7.
                CTAT = JISYFDW2.GetLength(1)
                ' ReDim Preserve can change only the last dimension, which is why rows are the
                ' second index and the first bound is always written as 200. If the table was
                ' built with a different first bound, this line throws. wKEEP is still -2 then, so
                ' the table is left as it was and the function returns False.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + GYOS)
                ' Recorded only after the resize, so the catch shrinks only a table this call
                ' actually grew.
                wKEEP = CTAT
            End If
            For IXI As Integer = 0 To MEIS.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If MEIS(IXI) = "" Then
                    Continue For
                End If
                ' W_BUFF holds the raw line at this point, so the code test on the next line sees
                ' the unpadded text.
                W_BUFF = MEIS(IXI)
                Dim YYY3 As String = W_BUFF.Substring(7, 2)
                If YYY3 = "02" Or YYY3 = "04" Then
                    ' NYOR starts at -1, so the first match gets offset 0. It never passes GYOS -
                    ' 1 because both loops count the same lines.
                    NYOR += 1
                    ' Clearing all 201 slots first leaves unfilled slots, such as 7 and everything
                    ' above 35, as "" rather than Nothing.
                    For JYYI As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(JYYI, NYOR + CTAT) = ""
                    Next
                    ' Fields 0 to 6 have commas, single quotes, semicolons and double quotes
                    ' removed. Fields from slot 8 on are only trimmed.
                    W_BUFF = PadNameField(W_BUFF, UENC)
                    ' Every offset from here on is taken from the string PadNameField returns, not
                    ' from the raw line. The minimum lengths given below apply to that returned
                    ' string.
                    JISYFDW2(0, NYOR + CTAT) = W_BUFF.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, NYOR + CTAT) = W_BUFF.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Slots 0 to 6 are 2 + 2 + 3 + 2 + 6 + 1 + 84 = 100 characters together, which
                    ' is why slot 8 starts at 100 and nothing is read into slot 7.
                    JISYFDW2(2, NYOR + CTAT) = W_BUFF.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Slot 3 reads the same positions 7 and 8 that the filter tested, but from the
                    ' padded string.
                    JISYFDW2(3, NYOR + CTAT) = W_BUFF.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, NYOR + CTAT) = W_BUFF.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' TrimEnd removes only trailing white space, which includes the ideographic
                    ' full-width space. Leading blanks stay, so a field holding two spaces and "A"
                    ' keeps both spaces.
                    JISYFDW2(5, NYOR + CTAT) = W_BUFF.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Substring offsets count decoded characters, not Shift-JIS bytes, so the
                    ' layout is fixed-width in characters. A double-byte character takes one
                    ' position here.
                    JISYFDW2(6, NYOR + CTAT) = W_BUFF.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' From slot 8 on, the layout is a 10-character field followed by 13-character
                    ' fields: slot 8 starts at 100 and slots 9 to 17 at 110 to 214. Slot 18 is
                    ' again 10 wide at 227. Unlike DJIY0702F03, slots 19 to 35 are all 13 wide.
                    ' The last field therefore ends at character 458, and every matching line must
                    ' be at least that long. A shorter line throws midway, the function returns
                    ' False, and the table is put back as it was before the call.
                    JISYFDW2(8, NYOR + CTAT) = W_BUFF.Substring(100, 10).TrimEnd()
                    ' From slot 8 on, only TrimEnd is applied, so commas, quotes and semicolons
                    ' are kept in these slots.
                    JISYFDW2(9, NYOR + CTAT) = W_BUFF.Substring(110, 13).TrimEnd()
                    ' Slot n from 9 to 17 starts at 110 + 13 × (n - 9). For slot 17 that is 110 +
                    ' 104 = 214.
                    JISYFDW2(10, NYOR + CTAT) = W_BUFF.Substring(123, 13).TrimEnd()
                    JISYFDW2(11, NYOR + CTAT) = W_BUFF.Substring(136, 13).TrimEnd()
                    JISYFDW2(12, NYOR + CTAT) = W_BUFF.Substring(149, 13).TrimEnd()
                    JISYFDW2(13, NYOR + CTAT) = W_BUFF.Substring(162, 13).TrimEnd()
                    JISYFDW2(14, NYOR + CTAT) = W_BUFF.Substring(175, 13).TrimEnd()
                    JISYFDW2(15, NYOR + CTAT) = W_BUFF.Substring(188, 13).TrimEnd()
                    JISYFDW2(16, NYOR + CTAT) = W_BUFF.Substring(201, 13).TrimEnd()
                    JISYFDW2(17, NYOR + CTAT) = W_BUFF.Substring(214, 13).TrimEnd()
                    ' Slot 18 is the second 10-character field, 127 characters after slot 8.
                    JISYFDW2(18, NYOR + CTAT) = W_BUFF.Substring(227, 10).TrimEnd()
                    JISYFDW2(19, NYOR + CTAT) = W_BUFF.Substring(237, 13).TrimEnd()
                    JISYFDW2(20, NYOR + CTAT) = W_BUFF.Substring(250, 13).TrimEnd()
                    JISYFDW2(21, NYOR + CTAT) = W_BUFF.Substring(263, 13).TrimEnd()
                    JISYFDW2(22, NYOR + CTAT) = W_BUFF.Substring(276, 13).TrimEnd()
                    JISYFDW2(23, NYOR + CTAT) = W_BUFF.Substring(289, 13).TrimEnd()
                    JISYFDW2(24, NYOR + CTAT) = W_BUFF.Substring(302, 13).TrimEnd()
                    JISYFDW2(25, NYOR + CTAT) = W_BUFF.Substring(315, 13).TrimEnd()
                    JISYFDW2(26, NYOR + CTAT) = W_BUFF.Substring(328, 13).TrimEnd()
                    ' Up to slot 27 at 341, the offsets and widths here are identical to those in
                    ' DJIY0702F03, so a change to that shared part of the layout belongs in both
                    ' functions.
                    JISYFDW2(27, NYOR + CTAT) = W_BUFF.Substring(341, 13).TrimEnd()
                    JISYFDW2(28, NYOR + CTAT) = W_BUFF.Substring(354, 13).TrimEnd()
                    JISYFDW2(29, NYOR + CTAT) = W_BUFF.Substring(367, 13).TrimEnd()
                    JISYFDW2(30, NYOR + CTAT) = W_BUFF.Substring(380, 13).TrimEnd()
                    JISYFDW2(31, NYOR + CTAT) = W_BUFF.Substring(393, 13).TrimEnd()
                    JISYFDW2(32, NYOR + CTAT) = W_BUFF.Substring(406, 13).TrimEnd()
                    JISYFDW2(33, NYOR + CTAT) = W_BUFF.Substring(419, 13).TrimEnd()
                    JISYFDW2(34, NYOR + CTAT) = W_BUFF.Substring(432, 13).TrimEnd()
                    JISYFDW2(35, NYOR + CTAT) = W_BUFF.Substring(445, 13).TrimEnd()
                End If
            Next

            ' True only when this pass wrote at least one row.
            If NYOR >= 0 Then
                DJIY0702F02 = True
            End If
        Catch ex As Exception
            ' The rollback makes each call all-or-nothing. Rows already filled by this call are
            ' discarded along with the rows still empty.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Example: wKEEP = 5 cuts the table back to (200, 4), rows 0 to 4. With wKEEP = 0,
                ' the table becomes an empty array with upper bound -1 rather than Nothing.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' The exception is neither rethrown nor recorded. The caller sees only False, whether
            ' the read, a short line or the resize failed.
            DJIY0702F02 = False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Same steps as DJIY0702F02, but keeps only record code "03" and cuts fields up to slot 77.
    ''' </summary>
    Public Function DJIY0702F03(gFILE As String) As Boolean
        DJIY0702F03 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If File.Exists(gFILE) = False Then
                DJIY0702F03 = False
                Exit Function
            End If

            Dim MEIS As String() = Nothing
            Dim W_BUFF As String = ""
            Dim UENC = System.Text.Encoding.GetEncoding(932)
            Dim sttr_r As StreamReader = New StreamReader(gFILE, UENC)
            Dim r As String = sttr_r.ReadToEnd()
            Dim CTAT, NYOR As Integer
            CTAT = 0
            NYOR = -1
            sttr_r.Close()

            MEIS = Split(r, vbCrLf, , vbBinaryCompare)
            Dim GYOS As Integer = 0
            For IXI As Integer = 0 To MEIS.Length - 1
                If MEIS(IXI) <> "" Then
                    Dim YYYK As String = MEIS(IXI).Substring(7, 2)
                    ' Only code 03 counts. Codes 02, 04, 05 and 07 belong to the other two
                    ' functions, so none of the three picks up the same line.
                    If YYYK = "03" Then
                        GYOS += 1
                    End If
                End If
            Next
            If GYOS = 0 Then
                ' With no 03 lines the table keeps its size, even when the file holds lines of the
                ' other codes.
                DJIY0702F03 = True
                Exit Function
            End If
            If JISYFDW2 Is Nothing Then
                ' A new table gets exactly GYOS rows of 201 slots. A 03 row fills slots 0 to 6 and
                ' 8 to 77.
                ReDim JISYFDW2(200, GYOS - 1)
                wKEEP = -1
                CTAT = 0
            Else
                CTAT = JISYFDW2.GetLength(1)
                ' Rows written earlier by DJIY0702F02 or DJIY0702F04 keep their slots, and the new
                ' 03 rows follow them.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + GYOS)
                wKEEP = CTAT
            End If
            For IXI As Integer = 0 To MEIS.Length - 1
                If MEIS(IXI) = "" Then
                    Continue For
                End If
                W_BUFF = MEIS(IXI)
                ' This test repeats the one in the counting loop and must stay identical to it.
                ' Otherwise NYOR + CTAT falls outside the rows just added.
                If W_BUFF.Substring(7, 2) = "03" Then
                    NYOR += 1
                    For JYYI As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(JYYI, NYOR + CTAT) = ""
                    Next
                    ' As in DJIY0702F02, the code test above ran on the raw line, while all
                    ' offsets below apply to the padded one.
                    W_BUFF = PadNameField(W_BUFF, UENC)
                    JISYFDW2(0, NYOR + CTAT) = W_BUFF.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, NYOR + CTAT) = W_BUFF.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, NYOR + CTAT) = W_BUFF.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, NYOR + CTAT) = W_BUFF.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, NYOR + CTAT) = W_BUFF.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, NYOR + CTAT) = W_BUFF.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Slot 6 covers characters 16 to 99, so all three functions share the same
                    ' 100-character head and differ only after it.
                    JISYFDW2(6, NYOR + CTAT) = W_BUFF.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    ' Here the 10-character field recurs every 127 characters (10 + 9 × 13). Slots
                    ' 8, 18, 28, 38, 48, 58 and 68 start at 100, 227, 354, 481, 608, 735 and 862.
                    ' Slot 77 ends at 989, the minimum length of a matching line. A shorter line
                    ' throws, and the table is put back as it was before the call.
                    JISYFDW2(8, NYOR + CTAT) = W_BUFF.Substring(100, 10).TrimEnd()
                    JISYFDW2(9, NYOR + CTAT) = W_BUFF.Substring(110, 13).TrimEnd()
                    JISYFDW2(10, NYOR + CTAT) = W_BUFF.Substring(123, 13).TrimEnd()
                    JISYFDW2(11, NYOR + CTAT) = W_BUFF.Substring(136, 13).TrimEnd()
                    JISYFDW2(12, NYOR + CTAT) = W_BUFF.Substring(149, 13).TrimEnd()
                    JISYFDW2(13, NYOR + CTAT) = W_BUFF.Substring(162, 13).TrimEnd()
                    JISYFDW2(14, NYOR + CTAT) = W_BUFF.Substring(175, 13).TrimEnd()
                    JISYFDW2(15, NYOR + CTAT) = W_BUFF.Substring(188, 13).TrimEnd()
                    JISYFDW2(16, NYOR + CTAT) = W_BUFF.Substring(201, 13).TrimEnd()
                    JISYFDW2(17, NYOR + CTAT) = W_BUFF.Substring(214, 13).TrimEnd()
                    JISYFDW2(18, NYOR + CTAT) = W_BUFF.Substring(227, 10).TrimEnd()
                    JISYFDW2(19, NYOR + CTAT) = W_BUFF.Substring(237, 13).TrimEnd()
                    JISYFDW2(20, NYOR + CTAT) = W_BUFF.Substring(250, 13).TrimEnd()
                    JISYFDW2(21, NYOR + CTAT) = W_BUFF.Substring(263, 13).TrimEnd()
                    JISYFDW2(22, NYOR + CTAT) = W_BUFF.Substring(276, 13).TrimEnd()
                    JISYFDW2(23, NYOR + CTAT) = W_BUFF.Substring(289, 13).TrimEnd()
                    JISYFDW2(24, NYOR + CTAT) = W_BUFF.Substring(302, 13).TrimEnd()
                    JISYFDW2(25, NYOR + CTAT) = W_BUFF.Substring(315, 13).TrimEnd()
                    JISYFDW2(26, NYOR + CTAT) = W_BUFF.Substring(328, 13).TrimEnd()
                    JISYFDW2(27, NYOR + CTAT) = W_BUFF.Substring(341, 13).TrimEnd()
                    ' This is where the layout departs from DJIY0702F02, which reads 13 characters
                    ' at 354 for slot 28.
                    JISYFDW2(28, NYOR + CTAT) = W_BUFF.Substring(354, 10).TrimEnd()
                    JISYFDW2(29, NYOR + CTAT) = W_BUFF.Substring(364, 13).TrimEnd()
                    JISYFDW2(30, NYOR + CTAT) = W_BUFF.Substring(377, 13).TrimEnd()
                    JISYFDW2(31, NYOR + CTAT) = W_BUFF.Substring(390, 13).TrimEnd()
                    JISYFDW2(32, NYOR + CTAT) = W_BUFF.Substring(403, 13).TrimEnd()
                    JISYFDW2(33, NYOR + CTAT) = W_BUFF.Substring(416, 13).TrimEnd()
                    JISYFDW2(34, NYOR + CTAT) = W_BUFF.Substring(429, 13).TrimEnd()
                    JISYFDW2(35, NYOR + CTAT) = W_BUFF.Substring(442, 13).TrimEnd()
                    JISYFDW2(36, NYOR + CTAT) = W_BUFF.Substring(455, 13).TrimEnd()
                    JISYFDW2(37, NYOR + CTAT) = W_BUFF.Substring(468, 13).TrimEnd()
                    ' Slot 38 starts at 354 + 127 = 481, the first slot of the fourth group.
                    JISYFDW2(38, NYOR + CTAT) = W_BUFF.Substring(481, 10).TrimEnd()
                    JISYFDW2(39, NYOR + CTAT) = W_BUFF.Substring(491, 13).TrimEnd()
                    JISYFDW2(40, NYOR + CTAT) = W_BUFF.Substring(504, 13).TrimEnd()
                    JISYFDW2(41, NYOR + CTAT) = W_BUFF.Substring(517, 13).TrimEnd()
                    JISYFDW2(42, NYOR + CTAT) = W_BUFF.Substring(530, 13).TrimEnd()
                    JISYFDW2(43, NYOR + CTAT) = W_BUFF.Substring(543, 13).TrimEnd()
                    JISYFDW2(44, NYOR + CTAT) = W_BUFF.Substring(556, 13).TrimEnd()
                    JISYFDW2(45, NYOR + CTAT) = W_BUFF.Substring(569, 13).TrimEnd()
                    JISYFDW2(46, NYOR + CTAT) = W_BUFF.Substring(582, 13).TrimEnd()
                    JISYFDW2(47, NYOR + CTAT) = W_BUFF.Substring(595, 13).TrimEnd()
                    JISYFDW2(48, NYOR + CTAT) = W_BUFF.Substring(608, 10).TrimEnd()
                    JISYFDW2(49, NYOR + CTAT) = W_BUFF.Substring(618, 13).TrimEnd()
                    JISYFDW2(50, NYOR + CTAT) = W_BUFF.Substring(631, 13).TrimEnd()
                    JISYFDW2(51, NYOR + CTAT) = W_BUFF.Substring(644, 13).TrimEnd()
                    JISYFDW2(52, NYOR + CTAT) = W_BUFF.Substring(657, 13).TrimEnd()
                    JISYFDW2(53, NYOR + CTAT) = W_BUFF.Substring(670, 13).TrimEnd()
                    JISYFDW2(54, NYOR + CTAT) = W_BUFF.Substring(683, 13).TrimEnd()
                    JISYFDW2(55, NYOR + CTAT) = W_BUFF.Substring(696, 13).TrimEnd()
                    JISYFDW2(56, NYOR + CTAT) = W_BUFF.Substring(709, 13).TrimEnd()
                    JISYFDW2(57, NYOR + CTAT) = W_BUFF.Substring(722, 13).TrimEnd()
                    JISYFDW2(58, NYOR + CTAT) = W_BUFF.Substring(735, 10).TrimEnd()
                    JISYFDW2(59, NYOR + CTAT) = W_BUFF.Substring(745, 13).TrimEnd()
                    JISYFDW2(60, NYOR + CTAT) = W_BUFF.Substring(758, 13).TrimEnd()
                    JISYFDW2(61, NYOR + CTAT) = W_BUFF.Substring(771, 13).TrimEnd()
                    JISYFDW2(62, NYOR + CTAT) = W_BUFF.Substring(784, 13).TrimEnd()
                    JISYFDW2(63, NYOR + CTAT) = W_BUFF.Substring(797, 13).TrimEnd()
                    JISYFDW2(64, NYOR + CTAT) = W_BUFF.Substring(810, 13).TrimEnd()
                    JISYFDW2(65, NYOR + CTAT) = W_BUFF.Substring(823, 13).TrimEnd()
                    JISYFDW2(66, NYOR + CTAT) = W_BUFF.Substring(836, 13).TrimEnd()
                    JISYFDW2(67, NYOR + CTAT) = W_BUFF.Substring(849, 13).TrimEnd()
                    JISYFDW2(68, NYOR + CTAT) = W_BUFF.Substring(862, 10).TrimEnd()
                    JISYFDW2(69, NYOR + CTAT) = W_BUFF.Substring(872, 13).TrimEnd()
                    JISYFDW2(70, NYOR + CTAT) = W_BUFF.Substring(885, 13).TrimEnd()
                    JISYFDW2(71, NYOR + CTAT) = W_BUFF.Substring(898, 13).TrimEnd()
                    JISYFDW2(72, NYOR + CTAT) = W_BUFF.Substring(911, 13).TrimEnd()
                    JISYFDW2(73, NYOR + CTAT) = W_BUFF.Substring(924, 13).TrimEnd()
                    JISYFDW2(74, NYOR + CTAT) = W_BUFF.Substring(937, 13).TrimEnd()
                    ' Slot 75 starts at 862 + 10 + 6 × 13 = 950, the seventh 13-character slot
                    ' after slot 68.
                    JISYFDW2(75, NYOR + CTAT) = W_BUFF.Substring(950, 13).TrimEnd()
                    JISYFDW2(76, NYOR + CTAT) = W_BUFF.Substring(963, 13).TrimEnd()
                    ' Slot 77 is the highest slot any of the three functions fills. Slots 78 to
                    ' 200 stay "" for 03 rows.
                    JISYFDW2(77, NYOR + CTAT) = W_BUFF.Substring(976, 13).TrimEnd()

                End If
            Next

            If NYOR >= 0 Then
                DJIY0702F03 = True
            End If
        Catch ex As Exception
            ' A table this call created is dropped entirely. An extended one is cut back to the
            ' rows it had before.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0702F03 = False
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Same steps as DJIY0702F02, but keeps record codes "05" and "07" and cuts fields up to slot
    ''' 70.
    ''' </summary>
    Public Function DJIY0702F04(gFILE As String) As Boolean
        DJIY0702F04 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If File.Exists(gFILE) = False Then
                DJIY0702F04 = False
                Exit Function
            End If

            Dim MEIS As String() = Nothing
            Dim W_BUFF As String = ""
            Dim UENC = System.Text.Encoding.GetEncoding(932)
            Dim sttr_r As StreamReader = New StreamReader(gFILE, UENC)
            Dim r As String = sttr_r.ReadToEnd()
            Dim CTAT, NYOR As Integer
            CTAT = 0
            NYOR = -1
            sttr_r.Close()

            MEIS = Split(r, vbCrLf, , vbBinaryCompare)
            Dim GYOS As Integer = 0
            For IXI As Integer = 0 To MEIS.Length - 1
                If MEIS(IXI) <> "" Then
                    Dim YYYK As String = MEIS(IXI).Substring(7, 2)
                    ' OrElse here and Or in the second loop give the same result for these string
                    ' comparisons, so the two loops still count the same lines.
                    If YYYK = "05" OrElse YYYK = "07" Then
                        GYOS += 1
                    End If
                End If
            Next
            If GYOS = 0 Then
                DJIY0702F04 = True
                Exit Function
            End If
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, GYOS - 1)
                wKEEP = -1
                CTAT = 0
            Else
                CTAT = JISYFDW2.GetLength(1)
                ' The shared first bound of 200 leaves room for each function's highest slot: 70
                ' here, 35 in DJIY0702F02 and 77 in DJIY0702F03.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + GYOS)
                wKEEP = CTAT
            End If
            For IXI As Integer = 0 To MEIS.Length - 1
                If MEIS(IXI) = "" Then
                    Continue For
                End If
                W_BUFF = MEIS(IXI)
                Dim YYY3 As String = W_BUFF.Substring(7, 2)
                If YYY3 = "05" Or YYY3 = "07" Then
                    NYOR += 1
                    For JYYI As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(JYYI, NYOR + CTAT) = ""
                    Next
                    ' Padding runs only after the 05 or 07 test, exactly as in the other two
                    ' functions.
                    W_BUFF = PadNameField(W_BUFF, UENC)
                    JISYFDW2(0, NYOR + CTAT) = W_BUFF.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, NYOR + CTAT) = W_BUFF.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, NYOR + CTAT) = W_BUFF.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, NYOR + CTAT) = W_BUFF.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, NYOR + CTAT) = W_BUFF.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, NYOR + CTAT) = W_BUFF.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(6, NYOR + CTAT) = W_BUFF.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                    ' Here the group is 10 + 8 × 13 = 114 characters. The 10-character slots 8,
                    ' 17, 26, 35, 44, 53 and 62 start at 100, 214, 328, 442, 556, 670 and 784.
                    ' Slot 70 ends at 898, the minimum length of a matching line. A shorter line
                    ' throws, and the table is put back as it was before the call.
                    JISYFDW2(8, NYOR + CTAT) = W_BUFF.Substring(100, 10).TrimEnd()
                    JISYFDW2(9, NYOR + CTAT) = W_BUFF.Substring(110, 13).TrimEnd()
                    JISYFDW2(10, NYOR + CTAT) = W_BUFF.Substring(123, 13).TrimEnd()
                    JISYFDW2(11, NYOR + CTAT) = W_BUFF.Substring(136, 13).TrimEnd()
                    JISYFDW2(12, NYOR + CTAT) = W_BUFF.Substring(149, 13).TrimEnd()
                    JISYFDW2(13, NYOR + CTAT) = W_BUFF.Substring(162, 13).TrimEnd()
                    JISYFDW2(14, NYOR + CTAT) = W_BUFF.Substring(175, 13).TrimEnd()
                    JISYFDW2(15, NYOR + CTAT) = W_BUFF.Substring(188, 13).TrimEnd()
                    JISYFDW2(16, NYOR + CTAT) = W_BUFF.Substring(201, 13).TrimEnd()
                    ' Slot 17 is 10 wide here, while DJIY0702F02 and DJIY0702F03 read 13
                    ' characters at 214 for slot 17. The three layouts agree only up to slot 16.
                    JISYFDW2(17, NYOR + CTAT) = W_BUFF.Substring(214, 10).TrimEnd()
                    ' Slot 18 therefore starts at 214 + 10 = 224, three characters earlier than in
                    ' the other two functions.
                    JISYFDW2(18, NYOR + CTAT) = W_BUFF.Substring(224, 13).TrimEnd()
                    JISYFDW2(19, NYOR + CTAT) = W_BUFF.Substring(237, 13).TrimEnd()
                    JISYFDW2(20, NYOR + CTAT) = W_BUFF.Substring(250, 13).TrimEnd()
                    JISYFDW2(21, NYOR + CTAT) = W_BUFF.Substring(263, 13).TrimEnd()
                    JISYFDW2(22, NYOR + CTAT) = W_BUFF.Substring(276, 13).TrimEnd()
                    JISYFDW2(23, NYOR + CTAT) = W_BUFF.Substring(289, 13).TrimEnd()
                    JISYFDW2(24, NYOR + CTAT) = W_BUFF.Substring(302, 13).TrimEnd()
                    JISYFDW2(25, NYOR + CTAT) = W_BUFF.Substring(315, 13).TrimEnd()
                    ' Slot 26 starts at 214 + 114 = 328, the start of the third 114-character
                    ' group.
                    JISYFDW2(26, NYOR + CTAT) = W_BUFF.Substring(328, 10).TrimEnd()
                    JISYFDW2(27, NYOR + CTAT) = W_BUFF.Substring(338, 13).TrimEnd()
                    JISYFDW2(28, NYOR + CTAT) = W_BUFF.Substring(351, 13).TrimEnd()
                    JISYFDW2(29, NYOR + CTAT) = W_BUFF.Substring(364, 13).TrimEnd()
                    JISYFDW2(30, NYOR + CTAT) = W_BUFF.Substring(377, 13).TrimEnd()
                    JISYFDW2(31, NYOR + CTAT) = W_BUFF.Substring(390, 13).TrimEnd()
                    JISYFDW2(32, NYOR + CTAT) = W_BUFF.Substring(403, 13).TrimEnd()
                    JISYFDW2(33, NYOR + CTAT) = W_BUFF.Substring(416, 13).TrimEnd()
                    JISYFDW2(34, NYOR + CTAT) = W_BUFF.Substring(429, 13).TrimEnd()
                    JISYFDW2(35, NYOR + CTAT) = W_BUFF.Substring(442, 10).TrimEnd()
                    JISYFDW2(36, NYOR + CTAT) = W_BUFF.Substring(452, 13).TrimEnd()
                    JISYFDW2(37, NYOR + CTAT) = W_BUFF.Substring(465, 13).TrimEnd()
                    JISYFDW2(38, NYOR + CTAT) = W_BUFF.Substring(478, 13).TrimEnd()
                    JISYFDW2(39, NYOR + CTAT) = W_BUFF.Substring(491, 13).TrimEnd()
                    JISYFDW2(40, NYOR + CTAT) = W_BUFF.Substring(504, 13).TrimEnd()
                    JISYFDW2(41, NYOR + CTAT) = W_BUFF.Substring(517, 13).TrimEnd()
                    JISYFDW2(42, NYOR + CTAT) = W_BUFF.Substring(530, 13).TrimEnd()
                    JISYFDW2(43, NYOR + CTAT) = W_BUFF.Substring(543, 13).TrimEnd()
                    JISYFDW2(44, NYOR + CTAT) = W_BUFF.Substring(556, 10).TrimEnd()
                    JISYFDW2(45, NYOR + CTAT) = W_BUFF.Substring(566, 13).TrimEnd()
                    JISYFDW2(46, NYOR + CTAT) = W_BUFF.Substring(579, 13).TrimEnd()
                    JISYFDW2(47, NYOR + CTAT) = W_BUFF.Substring(592, 13).TrimEnd()
                    JISYFDW2(48, NYOR + CTAT) = W_BUFF.Substring(605, 13).TrimEnd()
                    JISYFDW2(49, NYOR + CTAT) = W_BUFF.Substring(618, 13).TrimEnd()
                    JISYFDW2(50, NYOR + CTAT) = W_BUFF.Substring(631, 13).TrimEnd()
                    JISYFDW2(51, NYOR + CTAT) = W_BUFF.Substring(644, 13).TrimEnd()
                    JISYFDW2(52, NYOR + CTAT) = W_BUFF.Substring(657, 13).TrimEnd()
                    JISYFDW2(53, NYOR + CTAT) = W_BUFF.Substring(670, 10).TrimEnd()
                    JISYFDW2(54, NYOR + CTAT) = W_BUFF.Substring(680, 13).TrimEnd()
                    JISYFDW2(55, NYOR + CTAT) = W_BUFF.Substring(693, 13).TrimEnd()
                    JISYFDW2(56, NYOR + CTAT) = W_BUFF.Substring(706, 13).TrimEnd()
                    JISYFDW2(57, NYOR + CTAT) = W_BUFF.Substring(719, 13).TrimEnd()
                    JISYFDW2(58, NYOR + CTAT) = W_BUFF.Substring(732, 13).TrimEnd()
                    JISYFDW2(59, NYOR + CTAT) = W_BUFF.Substring(745, 13).TrimEnd()
                    JISYFDW2(60, NYOR + CTAT) = W_BUFF.Substring(758, 13).TrimEnd()
                    JISYFDW2(61, NYOR + CTAT) = W_BUFF.Substring(771, 13).TrimEnd()
                    JISYFDW2(62, NYOR + CTAT) = W_BUFF.Substring(784, 10).TrimEnd()
                    JISYFDW2(63, NYOR + CTAT) = W_BUFF.Substring(794, 13).TrimEnd()
                    JISYFDW2(64, NYOR + CTAT) = W_BUFF.Substring(807, 13).TrimEnd()
                    JISYFDW2(65, NYOR + CTAT) = W_BUFF.Substring(820, 13).TrimEnd()
                    JISYFDW2(66, NYOR + CTAT) = W_BUFF.Substring(833, 13).TrimEnd()
                    JISYFDW2(67, NYOR + CTAT) = W_BUFF.Substring(846, 13).TrimEnd()
                    JISYFDW2(68, NYOR + CTAT) = W_BUFF.Substring(859, 13).TrimEnd()
                    JISYFDW2(69, NYOR + CTAT) = W_BUFF.Substring(872, 13).TrimEnd()
                    ' Slot 70 reads characters 885 to 897. Slots 71 to 200 stay "" for 05 and 07
                    ' rows.
                    JISYFDW2(70, NYOR + CTAT) = W_BUFF.Substring(885, 13).TrimEnd()
                End If
            Next

            If NYOR >= 0 Then
                DJIY0702F04 = True
            End If
        Catch ex As Exception
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Example: appending 4 rows to a 10-row table and failing on the third leaves
                ' wKEEP = 10. The table returns to rows 0 to 9, and the two rows already filled
                ' are discarded.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0702F04 = False
        Finally
        End Try
    End Function


End Class
