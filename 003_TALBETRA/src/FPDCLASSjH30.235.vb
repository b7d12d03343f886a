' Loads fixed-width records from Shift-JIS (code page 932) text files into the shared
' two-dimensional string table JISYFDW2, whose first index (0 to 200) is the field slot and whose
' second index is the record. Each function reads one file and keeps only the lines whose two
' characters at offset 7 carry the kinds it handles. It grows the table's second dimension by that
' many rows and fills them, so each call appends after rows already there, which may come from
' another of these functions. The first seven slots share one layout in all three functions; the
' amount slots after them differ by kind. On any exception the table goes back to its size before
' the call and False is returned.
Option Strict Off
Imports System.IO

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one row for each line of kind 06 or 08. Returns False when the file is missing or
    ''' parsing fails, and True when rows were added or when the file has no line of these kinds.
    ''' </summary>
    Function DJIY0802F05(gFILE As String) As Boolean
        DJIY0802F05 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns False without touching the table, while an existing file with
            ' no matching lines returns True.
            If File.Exists(gFILE) = False Then Return False
            Dim tbuff() As String = Nothing
            Dim w As String = ""
            ' Substring offsets below count characters of the decoded string, not bytes in the
            ' file.
            Dim S As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim sr As StreamReader = New StreamReader(gFILE, S)
            Dim str As String = sr.ReadToEnd()
            Dim J As Integer = 0
            Dim x As Integer = -1
            sr.Close()
            ' Lines are split on CRLF only, so a file with bare LF line ends yields one long
            ' element.
            tbuff = Split(str, vbCrLf)
            Dim z As Integer = 0
            ' The first pass only counts matching lines, so the table grows once. A non-empty line
            ' shorter than nine characters throws here, before wKEEP changes, and the catch then
            ' leaves the table as it was.
            For n As Integer = 0 To tbuff.Length - 1
                If tbuff(n) <> "" Then
                    Dim b As String = tbuff(n).Substring(7, 2)
                    If b = "06" OrElse b = "08" Then z += 1
                End If
            Next
            ' With no matching line nothing is allocated and True is returned, the same as a
            ' successful load. A file holding only empty lines also ends here.
            If z = 0 Then Return True
            ' The slot dimension is fixed at 201 entries because ReDim Preserve can change only
            ' the last dimension, so records must use the second index.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, z - 1)
                wKEEP = -1
                J = 0
            Else
                ' Example: with 5 rows already present and z = 3, J becomes 5, the array becomes
                ' (200, 7), and the new rows fill columns 5, 6 and 7.
                J = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + z)
                wKEEP = J
            End If
            For n As Integer = 0 To tbuff.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If tbuff(n) = "" Then Continue For
                w = tbuff(n)
                Dim b As String = w.Substring(7, 2)
                ' This test must select the same lines the counting pass counted. If it matched
                ' more, x + J would run past the allocated columns, and the exception would roll
                ' the table back.
                If b = "06" Or b = "08" Then
                    x += 1
                    ' Columns added by ReDim hold Nothing, so every slot of the row is set to ""
                    ' first. Slots this function never writes, such as 7 and 15 to 200, therefore
                    ' read as empty strings.
                    For i As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(i, x + J) = ""
                    Next
                    ' The line passes through PadNameField with the same encoding before any
                    ' slicing, so all offsets below apply to its result, not to the raw line.
                    w = PadNameField(w, S)
                    ' The seven key fields are right-trimmed and stripped of commas, single
                    ' quotes, semicolons and double quotes. Slot 3 keeps the kind code, which sets
                    ' apart rows from the different loaders in the shared table.
                    JISYFDW2(0, x + J) = w.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     't
                    JISYFDW2(1, x + J) = w.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     'bc
                    JISYFDW2(2, x + J) = w.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '複数行
                    JISYFDW2(3, x + J) = w.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     'bd
                    JISYFDW2(4, x + J) = w.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '科目コード
                    JISYFDW2(5, x + J) = w.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '貸借区分
                    JISYFDW2(6, x + J) = w.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '取引要素
                    ' Column 7 stays "". Seven 13-character amounts take offsets 100 to 190, so a
                    ' line needs at least 191 characters. A shorter line throws, the catch returns
                    ' False, and the table is put back as it was before the call.
                    JISYFDW2(8, x + J) = w.Substring(100, 13).TrimEnd '期首残高額
                    JISYFDW2(9, x + J) = w.Substring(113, 13).TrimEnd    ' 期中増加額
                    JISYFDW2(10, x + J) = w.Substring(126, 13).TrimEnd    ' 期中減少額
                    JISYFDW2(11, x + J) = w.Substring(139, 13).TrimEnd    ' 期末残高額
                    JISYFDW2(12, x + J) = w.Substring(152, 13).TrimEnd    ' その他の増加額（内訳1）
                    JISYFDW2(13, x + J) = w.Substring(165, 13).TrimEnd    ' その他の増加額（内訳2）
                    JISYFDW2(14, x + J) = w.Substring(178, 13).TrimEnd    ' その他の増加額（内訳3）
                End If
            Next
            ' If no match is filled, x stays -1 and the initial False is
            ' returned.
            If x >= 0 Then Return True  'データが有ればTrue

        Catch ex As Exception
            ' A table created by this call is discarded. An existing one is cut back to its
            ' earlier wKEEP columns, which drops any partly filled new rows. While wKEEP is still
            ' -2, the failure came before allocation and nothing changes.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Appends one row for each line of kind 01. It has the same file handling, growth, rollback
    ''' and return rules as the loader for kinds 06 and 08, but a much wider amount layout.
    ''' </summary>
    Function DJIY0802FZ01(gFILE As String) As Boolean
        DJIY0802FZ01 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If File.Exists(gFILE) = False Then Return False
            Dim tbuff() As String = Nothing
            Dim w As String = ""
            Dim S As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim sr As StreamReader = New StreamReader(gFILE, S)
            Dim str As String = sr.ReadToEnd()
            Dim J As Integer = 0
            Dim x As Integer = -1
            sr.Close()
            tbuff = Split(str, vbCrLf)
            Dim z As Integer = 0
            For n As Integer = 0 To tbuff.Length - 1
                If tbuff(n) <> "" Then
                    Dim b As String = tbuff(n).Substring(7, 2)
                    ' Only kind 01 is counted, and the filling loop below must test the same
                    ' single code.
                    If b = "01" Then z += 1
                End If
            Next
            If z = 0 Then Return True
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, z - 1)
                wKEEP = -1
                J = 0
            Else
                J = JISYFDW2.GetLength(1)
                ' Rows already loaded by any of the three loaders keep their columns. This call's
                ' rows start at column J.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + z)
                wKEEP = J
            End If
            For n As Integer = 0 To tbuff.Length - 1
                If tbuff(n) = "" Then Continue For
                w = tbuff(n)
                Dim b As String = w.Substring(7, 2)
                ' Must match the counting test exactly, or the column index overruns the allocated
                ' rows.
                If b = "01" Then
                    x += 1
                    For i As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(i, x + J) = ""
                    Next
                    w = PadNameField(w, S)
                    ' Key fields use the same offsets and character stripping as the other
                    ' loaders.
                    JISYFDW2(0, x + J) = w.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     't
                    JISYFDW2(1, x + J) = w.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     'bc
                    JISYFDW2(2, x + J) = w.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '複数行
                    JISYFDW2(3, x + J) = w.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     'bd
                    JISYFDW2(4, x + J) = w.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '科目コード
                    JISYFDW2(5, x + J) = w.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '貸借区分
                    JISYFDW2(6, x + J) = w.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '取引要素
                    ' The 13-character field at offset 100 is written to slot 78, after the seven
                    ' blocks below fill slots 8 to 77.
                    JISYFDW2(78, x + J) = w.Substring(100, 13).TrimEnd
                    ' From offset 113 the line repeats seven 127-character blocks. Each block is
                    ' one 10-character field and then nine 13-character fields, written to ten
                    ' consecutive slots: 113 to slots 8-17, 240 to 18-27, 367 to 28-37, and so on
                    ' up to 875 to 68-77.
                    JISYFDW2(8, x + J) = w.Substring(113, 10).TrimEnd
                    JISYFDW2(9, x + J) = w.Substring(123, 13).TrimEnd
                    JISYFDW2(10, x + J) = w.Substring(136, 13).TrimEnd
                    JISYFDW2(11, x + J) = w.Substring(149, 13).TrimEnd
                    JISYFDW2(12, x + J) = w.Substring(162, 13).TrimEnd
                    JISYFDW2(13, x + J) = w.Substring(175, 13).TrimEnd
                    JISYFDW2(14, x + J) = w.Substring(188, 13).TrimEnd
                    JISYFDW2(15, x + J) = w.Substring(201, 13).TrimEnd
                    JISYFDW2(16, x + J) = w.Substring(214, 13).TrimEnd
                    JISYFDW2(17, x + J) = w.Substring(227, 13).TrimEnd
                    ' Second block: 113 + 127 = 240, and its first field is again 10 characters
                    ' wide.
                    JISYFDW2(18, x + J) = w.Substring(240, 10).TrimEnd
                    JISYFDW2(19, x + J) = w.Substring(250, 13).TrimEnd
                    JISYFDW2(20, x + J) = w.Substring(263, 13).TrimEnd
                    JISYFDW2(21, x + J) = w.Substring(276, 13).TrimEnd
                    JISYFDW2(22, x + J) = w.Substring(289, 13).TrimEnd
                    JISYFDW2(23, x + J) = w.Substring(302, 13).TrimEnd
                    JISYFDW2(24, x + J) = w.Substring(315, 13).TrimEnd
                    JISYFDW2(25, x + J) = w.Substring(328, 13).TrimEnd
                    JISYFDW2(26, x + J) = w.Substring(341, 13).TrimEnd
                    JISYFDW2(27, x + J) = w.Substring(354, 13).TrimEnd
                    JISYFDW2(28, x + J) = w.Substring(367, 10).TrimEnd
                    JISYFDW2(29, x + J) = w.Substring(377, 13).TrimEnd
                    JISYFDW2(30, x + J) = w.Substring(390, 13).TrimEnd
                    JISYFDW2(31, x + J) = w.Substring(403, 13).TrimEnd
                    JISYFDW2(32, x + J) = w.Substring(416, 13).TrimEnd
                    JISYFDW2(33, x + J) = w.Substring(429, 13).TrimEnd
                    JISYFDW2(34, x + J) = w.Substring(442, 13).TrimEnd
                    JISYFDW2(35, x + J) = w.Substring(455, 13).TrimEnd
                    JISYFDW2(36, x + J) = w.Substring(468, 13).TrimEnd
                    JISYFDW2(37, x + J) = w.Substring(481, 13).TrimEnd
                    JISYFDW2(38, x + J) = w.Substring(494, 10).TrimEnd
                    JISYFDW2(39, x + J) = w.Substring(504, 13).TrimEnd
                    JISYFDW2(40, x + J) = w.Substring(517, 13).TrimEnd
                    JISYFDW2(41, x + J) = w.Substring(530, 13).TrimEnd
                    JISYFDW2(42, x + J) = w.Substring(543, 13).TrimEnd
                    JISYFDW2(43, x + J) = w.Substring(556, 13).TrimEnd
                    JISYFDW2(44, x + J) = w.Substring(569, 13).TrimEnd
                    JISYFDW2(45, x + J) = w.Substring(582, 13).TrimEnd
                    JISYFDW2(46, x + J) = w.Substring(595, 13).TrimEnd
                    JISYFDW2(47, x + J) = w.Substring(608, 13).TrimEnd
                    JISYFDW2(48, x + J) = w.Substring(621, 10).TrimEnd
                    JISYFDW2(49, x + J) = w.Substring(631, 13).TrimEnd
                    JISYFDW2(50, x + J) = w.Substring(644, 13).TrimEnd
                    JISYFDW2(51, x + J) = w.Substring(657, 13).TrimEnd
                    JISYFDW2(52, x + J) = w.Substring(670, 13).TrimEnd
                    JISYFDW2(53, x + J) = w.Substring(683, 13).TrimEnd
                    JISYFDW2(54, x + J) = w.Substring(696, 13).TrimEnd
                    JISYFDW2(55, x + J) = w.Substring(709, 13).TrimEnd
                    JISYFDW2(56, x + J) = w.Substring(722, 13).TrimEnd
                    JISYFDW2(57, x + J) = w.Substring(735, 13).TrimEnd
                    JISYFDW2(58, x + J) = w.Substring(748, 10).TrimEnd
                    JISYFDW2(59, x + J) = w.Substring(758, 13).TrimEnd
                    JISYFDW2(60, x + J) = w.Substring(771, 13).TrimEnd
                    JISYFDW2(61, x + J) = w.Substring(784, 13).TrimEnd
                    JISYFDW2(62, x + J) = w.Substring(797, 13).TrimEnd
                    JISYFDW2(63, x + J) = w.Substring(810, 13).TrimEnd
                    JISYFDW2(64, x + J) = w.Substring(823, 13).TrimEnd
                    JISYFDW2(65, x + J) = w.Substring(836, 13).TrimEnd
                    JISYFDW2(66, x + J) = w.Substring(849, 13).TrimEnd
                    JISYFDW2(67, x + J) = w.Substring(862, 13).TrimEnd
                    JISYFDW2(68, x + J) = w.Substring(875, 10).TrimEnd
                    JISYFDW2(69, x + J) = w.Substring(885, 13).TrimEnd
                    JISYFDW2(70, x + J) = w.Substring(898, 13).TrimEnd
                    JISYFDW2(71, x + J) = w.Substring(911, 13).TrimEnd
                    JISYFDW2(72, x + J) = w.Substring(924, 13).TrimEnd
                    JISYFDW2(73, x + J) = w.Substring(937, 13).TrimEnd
                    JISYFDW2(74, x + J) = w.Substring(950, 13).TrimEnd
                    JISYFDW2(75, x + J) = w.Substring(963, 13).TrimEnd
                    JISYFDW2(76, x + J) = w.Substring(976, 13).TrimEnd
                    ' The last field ends at 989 + 13 = 1002, so any matching line needs at least
                    ' 1002 characters. A shorter one throws and the whole call is rolled back.
                    ' Slots 7 and 79 to 200 stay empty strings.
                    JISYFDW2(77, x + J) = w.Substring(989, 13).TrimEnd
                End If
            Next
            ' After a clean pass x equals z - 1, so this returns True whenever any row was filled.
            If x >= 0 Then Return True  'データが有ればTrue

        Catch ex As Exception
            ' The rollback works as in the other loaders and restores only the size. A value the
            ' ReDim cut off is not brought back, but earlier rows are kept.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Appends one row for each line of kind 02 or 04. Flow and return rules match the other two
    ''' loaders, with amounts in slots 8 to 35.
    ''' </summary>
    Function DJIY0802FZ02(gFILE As String) As Boolean
        DJIY0802FZ02 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If File.Exists(gFILE) = False Then Return False
            Dim tbuff() As String = Nothing
            Dim w As String = ""
            Dim S As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim sr As StreamReader = New StreamReader(gFILE, S)
            Dim str As String = sr.ReadToEnd()
            Dim J As Integer = 0
            Dim x As Integer = -1
            sr.Close()
            tbuff = Split(str, vbCrLf)
            Dim z As Integer = 0
            For n As Integer = 0 To tbuff.Length - 1
                If tbuff(n) <> "" Then
                    Dim b As String = tbuff(n).Substring(7, 2)
                    ' Both codes are counted here, and the filling test below must accept the same
                    ' pair.
                    If b = "02" OrElse b = "04" Then z += 1
                End If
            Next
            If z = 0 Then Return True
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, z - 1)
                wKEEP = -1
                J = 0
            Else
                J = JISYFDW2.GetLength(1)
                ' Appending works the same way: new rows start at column J, after all rows loaded
                ' so far.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + z)
                wKEEP = J
            End If
            For n As Integer = 0 To tbuff.Length - 1
                If tbuff(n) = "" Then Continue For
                w = tbuff(n)
                Dim b As String = w.Substring(7, 2)
                ' Or and OrElse give the same result on these two comparisons, so both passes
                ' select the same lines.
                If b = "02" Or b = "04" Then
                    x += 1
                    For i As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(i, x + J) = ""
                    Next
                    ' Offsets again apply to the PadNameField result.
                    w = PadNameField(w, S)
                    JISYFDW2(0, x + J) = w.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     't
                    JISYFDW2(1, x + J) = w.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     'bc
                    JISYFDW2(2, x + J) = w.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '複数行
                    JISYFDW2(3, x + J) = w.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     'bd
                    JISYFDW2(4, x + J) = w.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '科目コード
                    JISYFDW2(5, x + J) = w.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '貸借区分
                    JISYFDW2(6, x + J) = w.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '取引要素

                    ' Amount layout: a 10-character field at 100 goes to slot 8, nine 13-character
                    ' fields from 110 to 214 go to slots 9-17, and a 10-character field at 227
                    ' goes to slot 18. Seventeen 13-character fields from 237 to 445 then go to
                    ' slots 19-35.
                    JISYFDW2(8, x + J) = w.Substring(100, 10).TrimEnd
                    JISYFDW2(9, x + J) = w.Substring(110, 13).TrimEnd
                    JISYFDW2(10, x + J) = w.Substring(123, 13).TrimEnd
                    JISYFDW2(11, x + J) = w.Substring(136, 13).TrimEnd
                    JISYFDW2(12, x + J) = w.Substring(149, 13).TrimEnd
                    JISYFDW2(13, x + J) = w.Substring(162, 13).TrimEnd
                    JISYFDW2(14, x + J) = w.Substring(175, 13).TrimEnd
                    JISYFDW2(15, x + J) = w.Substring(188, 13).TrimEnd
                    JISYFDW2(16, x + J) = w.Substring(201, 13).TrimEnd
                    JISYFDW2(17, x + J) = w.Substring(214, 13).TrimEnd
                    ' Here 214 + 13 = 227, and this field is 10 characters, so the next one starts
                    ' at 237.
                    JISYFDW2(18, x + J) = w.Substring(227, 10).TrimEnd
                    JISYFDW2(19, x + J) = w.Substring(237, 13).TrimEnd
                    JISYFDW2(20, x + J) = w.Substring(250, 13).TrimEnd
                    JISYFDW2(21, x + J) = w.Substring(263, 13).TrimEnd
                    JISYFDW2(22, x + J) = w.Substring(276, 13).TrimEnd
                    JISYFDW2(23, x + J) = w.Substring(289, 13).TrimEnd
                    JISYFDW2(24, x + J) = w.Substring(302, 13).TrimEnd
                    JISYFDW2(25, x + J) = w.Substring(315, 13).TrimEnd
                    JISYFDW2(26, x + J) = w.Substring(328, 13).TrimEnd
                    JISYFDW2(27, x + J) = w.Substring(341, 13).TrimEnd
                    JISYFDW2(28, x + J) = w.Substring(354, 13).TrimEnd
                    JISYFDW2(29, x + J) = w.Substring(367, 13).TrimEnd
                    JISYFDW2(30, x + J) = w.Substring(380, 13).TrimEnd
                    JISYFDW2(31, x + J) = w.Substring(393, 13).TrimEnd
                    JISYFDW2(32, x + J) = w.Substring(406, 13).TrimEnd
                    JISYFDW2(33, x + J) = w.Substring(419, 13).TrimEnd
                    JISYFDW2(34, x + J) = w.Substring(432, 13).TrimEnd
                    ' The last field ends at 445 + 13 = 458, the minimum length of a matching
                    ' line. Slots 7 and 36 to 200 stay empty for these rows.
                    JISYFDW2(35, x + J) = w.Substring(445, 13).TrimEnd

                End If
            Next
            If x >= 0 Then Return True  'データが有ればTrue

        Catch ex As Exception
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Rows appended earlier by other calls survive, because only the columns this call
                ' added are cut off.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally

        End Try
    End Function

End Class
