' Reads Shift-JIS fixed-width text files and appends selected lines as rows of the class-level
' string table JISYFDW2, where the first index is the field (0 to 200) and the second is the row.
' Each method makes two passes over the lines. The first pass counts the lines whose two-character
' kind code at offset 7 matches, so the table grows only once. The second pass clears and fills
' one row per match at MAX plus a running counter. DJIY0603104 takes kinds 04 and 05 and
' DJIY0603105 takes kind 06, each with its own column layout; on any exception the table is
' restored to the rows it had before the call.
Option Explicit On
Imports Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False for a missing file or any exception. Returns True with the table unchanged
    ''' when no line matches. Otherwise it returns True after appending one row for each kind 04 or
    ''' 05 line.
    ''' </summary>
    Public Function DJIY0603104(ByVal gFILE As String) As Boolean
        '純資産等変動計算書データ作成
        Dim blnRtn As Boolean = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' This is checked before the table is touched, so a missing file leaves wKEEP at -2
            ' and the table unchanged.
            If System.IO.File.Exists(gFILE) = False Then
                Return False
            End If

            Dim rStr() As String = Nothing
            Dim rStr2 As String = ""
            Dim sr As System.IO.StreamReader
            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            sr = New System.IO.StreamReader(gFILE, enc)
            Dim text As String = sr.ReadToEnd
            Dim MAX As Integer = 0
            Dim cnt As Integer = -1

            ' The whole file is held in memory as one string, and the reader is closed before any
            ' parsing starts.
            sr.Close()
            ' A file ending in CRLF yields a final empty element. The count and the fill loop
            ' both skip it.
            rStr = Split(text, vbCrLf)

            Dim intALLCNT As Integer = 0
            Dim i As Integer
            For i = 0 To rStr.Length - 1
                If rStr(i) <> "" Then
                    ' Each non-empty line needs at least 9 characters here. A shorter one throws
                    ' while wKEEP is still -2, so the catch leaves the table as it was.
                    Select Case rStr(i).Substring(7, 2)
                        Case "04", "05"
                            intALLCNT = intALLCNT + 1
                    End Select
                End If
            Next

            ' A file with lines but none of kind 04 or 05 returns True, not False, and adds no
            ' rows.
            If intALLCNT = 0 Then
                '該当データ0件
                Return True
            End If

            If JISYFDW2 Is Nothing Then
                ' A new table gets exactly intALLCNT rows, because VB upper bounds are inclusive
                ' and a count of 3 gives bound 2.
                ReDim JISYFDW2(200, intALLCNT - 1)
                wKEEP = -1
                MAX = 0
            Else
                MAX = JISYFDW2.GetLength(1)
                ' ReDim Preserve can resize only the last dimension, which is why rows are the
                ' second index; the field bound of 200 is restated unchanged.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + intALLCNT)
                ' Example: a table holding 5 rows and 3 matching lines gives MAX = 5 and a new
                ' upper bound of 5 - 1 + 3 = 7, so rows 5 to 7 are filled here.
                wKEEP = MAX
            End If

            For i = 0 To rStr.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If rStr(i) = "" Then
                    Continue For
                End If
                rStr2 = rStr(i)
                ' The kind code at offset 7 comes before the name field at offset 16, so testing
                ' it before PadNameField reads the same characters.
                Select Case rStr2.Substring(7, 2)
                    Case "04", "05"
                        ' This test matches the same lines the counting pass did, so cnt runs from
                        ' 0 to intALLCNT - 1 and cnt + MAX stays inside the rows just added.
                        cnt = cnt + 1
                        Dim j As Integer
                        ' All 201 fields of the row are cleared first. Fields this layout never
                        ' writes, such as 7 and 70 upward, therefore hold empty strings rather
                        ' than Nothing.
                        For j = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(j, cnt + MAX) = ""
                        Next
                        rStr2 = PadNameField(rStr2, enc)
                        ' Fields 0 to 6 lose trailing spaces and every comma, apostrophe,
                        ' semicolon and double quote. The balance fields from 8 on are only
                        ' trimmed, so those characters survive in them.
                        JISYFDW2(0, cnt + MAX) = rStr2.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        JISYFDW2(1, cnt + MAX) = rStr2.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        JISYFDW2(2, cnt + MAX) = rStr2.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        JISYFDW2(3, cnt + MAX) = rStr2.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        JISYFDW2(4, cnt + MAX) = rStr2.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        JISYFDW2(5, cnt + MAX) = rStr2.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        JISYFDW2(6, cnt + MAX) = rStr2.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        ' Every matched line must be at least 885 characters long (872 + 13). A
                        ' shorter line throws, and the table is put back as it was before the call.
                        JISYFDW2(8, cnt + MAX) = rStr2.Substring(100, 13).TrimEnd ''前々期首残高
                        JISYFDW2(9, cnt + MAX) = rStr2.Substring(113, 13).TrimEnd ''前々期末残高
                        JISYFDW2(10, cnt + MAX) = rStr2.Substring(126, 13).TrimEnd ''前期首残高
                        JISYFDW2(11, cnt + MAX) = rStr2.Substring(139, 13).TrimEnd ''前期末残高
                        JISYFDW2(12, cnt + MAX) = rStr2.Substring(152, 13).TrimEnd ''当期首残高
                        JISYFDW2(13, cnt + MAX) = rStr2.Substring(165, 13).TrimEnd ''当期末残高
                        ' After the six balance fields, the layout repeats blocks of six
                        ' 13-character fields and one 10-character field. The blocks start at
                        ' offsets 178, 266, 354, 442, 530, 618 and 706, so each block is 88
                        ' characters.
                        JISYFDW2(14, cnt + MAX) = rStr2.Substring(178, 13).TrimEnd
                        JISYFDW2(15, cnt + MAX) = rStr2.Substring(191, 13).TrimEnd
                        JISYFDW2(16, cnt + MAX) = rStr2.Substring(204, 13).TrimEnd
                        JISYFDW2(17, cnt + MAX) = rStr2.Substring(217, 13).TrimEnd
                        JISYFDW2(18, cnt + MAX) = rStr2.Substring(230, 13).TrimEnd
                        JISYFDW2(19, cnt + MAX) = rStr2.Substring(243, 13).TrimEnd
                        JISYFDW2(20, cnt + MAX) = rStr2.Substring(256, 10).TrimEnd
                        JISYFDW2(21, cnt + MAX) = rStr2.Substring(266, 13).TrimEnd
                        JISYFDW2(22, cnt + MAX) = rStr2.Substring(279, 13).TrimEnd
                        JISYFDW2(23, cnt + MAX) = rStr2.Substring(292, 13).TrimEnd
                        JISYFDW2(24, cnt + MAX) = rStr2.Substring(305, 13).TrimEnd
                        JISYFDW2(25, cnt + MAX) = rStr2.Substring(318, 13).TrimEnd
                        JISYFDW2(26, cnt + MAX) = rStr2.Substring(331, 13).TrimEnd
                        JISYFDW2(27, cnt + MAX) = rStr2.Substring(344, 10).TrimEnd
                        JISYFDW2(28, cnt + MAX) = rStr2.Substring(354, 13).TrimEnd
                        JISYFDW2(29, cnt + MAX) = rStr2.Substring(367, 13).TrimEnd
                        JISYFDW2(30, cnt + MAX) = rStr2.Substring(380, 13).TrimEnd
                        JISYFDW2(31, cnt + MAX) = rStr2.Substring(393, 13).TrimEnd
                        JISYFDW2(32, cnt + MAX) = rStr2.Substring(406, 13).TrimEnd
                        JISYFDW2(33, cnt + MAX) = rStr2.Substring(419, 13).TrimEnd
                        JISYFDW2(34, cnt + MAX) = rStr2.Substring(432, 10).TrimEnd
                        JISYFDW2(35, cnt + MAX) = rStr2.Substring(442, 13).TrimEnd
                        JISYFDW2(36, cnt + MAX) = rStr2.Substring(455, 13).TrimEnd
                        JISYFDW2(37, cnt + MAX) = rStr2.Substring(468, 13).TrimEnd
                        JISYFDW2(38, cnt + MAX) = rStr2.Substring(481, 13).TrimEnd
                        JISYFDW2(39, cnt + MAX) = rStr2.Substring(494, 13).TrimEnd
                        JISYFDW2(40, cnt + MAX) = rStr2.Substring(507, 13).TrimEnd
                        JISYFDW2(41, cnt + MAX) = rStr2.Substring(520, 10).TrimEnd
                        JISYFDW2(42, cnt + MAX) = rStr2.Substring(530, 13).TrimEnd
                        JISYFDW2(43, cnt + MAX) = rStr2.Substring(543, 13).TrimEnd
                        JISYFDW2(44, cnt + MAX) = rStr2.Substring(556, 13).TrimEnd
                        JISYFDW2(45, cnt + MAX) = rStr2.Substring(569, 13).TrimEnd
                        JISYFDW2(46, cnt + MAX) = rStr2.Substring(582, 13).TrimEnd
                        JISYFDW2(47, cnt + MAX) = rStr2.Substring(595, 13).TrimEnd
                        JISYFDW2(48, cnt + MAX) = rStr2.Substring(608, 10).TrimEnd
                        JISYFDW2(49, cnt + MAX) = rStr2.Substring(618, 13).TrimEnd
                        JISYFDW2(50, cnt + MAX) = rStr2.Substring(631, 13).TrimEnd
                        JISYFDW2(51, cnt + MAX) = rStr2.Substring(644, 13).TrimEnd
                        JISYFDW2(52, cnt + MAX) = rStr2.Substring(657, 13).TrimEnd
                        JISYFDW2(53, cnt + MAX) = rStr2.Substring(670, 13).TrimEnd
                        JISYFDW2(54, cnt + MAX) = rStr2.Substring(683, 13).TrimEnd
                        JISYFDW2(55, cnt + MAX) = rStr2.Substring(696, 10).TrimEnd
                        JISYFDW2(56, cnt + MAX) = rStr2.Substring(706, 13).TrimEnd
                        JISYFDW2(57, cnt + MAX) = rStr2.Substring(719, 13).TrimEnd
                        JISYFDW2(58, cnt + MAX) = rStr2.Substring(732, 13).TrimEnd
                        JISYFDW2(59, cnt + MAX) = rStr2.Substring(745, 13).TrimEnd
                        JISYFDW2(60, cnt + MAX) = rStr2.Substring(758, 13).TrimEnd
                        JISYFDW2(61, cnt + MAX) = rStr2.Substring(771, 13).TrimEnd
                        JISYFDW2(62, cnt + MAX) = rStr2.Substring(784, 10).TrimEnd
                        ' The last seven fields are all 13 characters wide, running from offset
                        ' 794 to 885.
                        JISYFDW2(63, cnt + MAX) = rStr2.Substring(794, 13).TrimEnd
                        JISYFDW2(64, cnt + MAX) = rStr2.Substring(807, 13).TrimEnd
                        JISYFDW2(65, cnt + MAX) = rStr2.Substring(820, 13).TrimEnd
                        JISYFDW2(66, cnt + MAX) = rStr2.Substring(833, 13).TrimEnd
                        JISYFDW2(67, cnt + MAX) = rStr2.Substring(846, 13).TrimEnd
                        JISYFDW2(68, cnt + MAX) = rStr2.Substring(859, 13).TrimEnd
                        JISYFDW2(69, cnt + MAX) = rStr2.Substring(872, 13).TrimEnd
                End Select
            Next

            ' cnt stays -1 when no match was stored.
            If cnt >= 0 Then
                blnRtn = True
            End If

            Return blnRtn

        Catch ex As Exception
            ' This covers short lines and read errors. The table is put back as it was before the
            ' call.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' This keeps rows 0 to wKEEP - 1 and drops every row added in this call, filled or
                ' not. When wKEEP is still -2, neither branch runs and the table was never
                ' changed.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Follows the same flow as DJIY0603104 but takes only kind 06 lines and fills fields 0 to 26.
    ''' It returns False for a missing file or an exception, and True when nothing matches or rows
    ''' were added.
    ''' </summary>
    Public Function DJIY0603105(ByVal gFILE As String) As Boolean
        '連結純資産等変動計算書データ作成
        Dim blnRtn As Boolean = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            If System.IO.File.Exists(gFILE) = False Then
                Return False
            End If

            Dim rStr() As String = Nothing
            Dim rStr2 As String = ""
            Dim sr As System.IO.StreamReader
            ' Shift-JIS decoding. PadNameField makes the character offsets match the byte layout.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            sr = New System.IO.StreamReader(gFILE, enc)
            Dim text As String = sr.ReadToEnd
            Dim MAX As Integer = 0
            Dim cnt As Integer = -1

            sr.Close()
            rStr = Split(text, vbCrLf)

            Dim intALLCNT As Integer = 0
            Dim i As Integer
            For i = 0 To rStr.Length - 1
                If rStr(i) <> "" Then
                    ' As in the method above, a non-empty line under 9 characters throws here
                    ' before the table is touched.
                    Select Case rStr(i).Substring(7, 2)
                        Case "06"
                            intALLCNT = intALLCNT + 1
                    End Select
                End If
            Next

            ' With no kind 06 line, the method returns True and leaves the table as it was.
            If intALLCNT = 0 Then
                '該当データ0件
                Return True
            End If

            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, intALLCNT - 1)
                wKEEP = -1
                MAX = 0
            Else
                MAX = JISYFDW2.GetLength(1)
                ' Kind 06 rows go after any rows already present, including rows DJIY0603104
                ' appended if it ran first on the same table.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + intALLCNT)
                wKEEP = MAX
            End If

            For i = 0 To rStr.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If rStr(i) = "" Then
                    Continue For
                End If
                rStr2 = rStr(i)
                Select Case rStr2.Substring(7, 2)
                    Case "06"
                        cnt = cnt + 1
                        Dim j As Integer
                        ' Clearing all 201 fields leaves fields 7 and 27 to 200 as empty strings
                        ' in every kind 06 row.
                        For j = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(j, cnt + MAX) = ""
                        Next
                        rStr2 = PadNameField(rStr2, enc)
                        JISYFDW2(0, cnt + MAX) = rStr2.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        JISYFDW2(1, cnt + MAX) = rStr2.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        JISYFDW2(2, cnt + MAX) = rStr2.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        JISYFDW2(3, cnt + MAX) = rStr2.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        JISYFDW2(4, cnt + MAX) = rStr2.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        JISYFDW2(5, cnt + MAX) = rStr2.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        JISYFDW2(6, cnt + MAX) = rStr2.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                        ' From offset 100 come thirteen 13-character fields (8 to 20), so field 20
                        ' here is 13 wide where the other layout has 10. Fields 21 to 26 then have
                        ' widths 11, 13, 13, 11, 13 and 11, ending at offset 341. A matched line
                        ' shorter than 341 characters throws, and the table is restored.
                        JISYFDW2(8, cnt + MAX) = rStr2.Substring(100, 13).TrimEnd ''前々期首残高
                        JISYFDW2(9, cnt + MAX) = rStr2.Substring(113, 13).TrimEnd ''前々期末残高
                        JISYFDW2(10, cnt + MAX) = rStr2.Substring(126, 13).TrimEnd ''前期首残高
                        JISYFDW2(11, cnt + MAX) = rStr2.Substring(139, 13).TrimEnd ''前期末残高
                        JISYFDW2(12, cnt + MAX) = rStr2.Substring(152, 13).TrimEnd ''当期首残高
                        JISYFDW2(13, cnt + MAX) = rStr2.Substring(165, 13).TrimEnd ''当期末残高
                        JISYFDW2(14, cnt + MAX) = rStr2.Substring(178, 13).TrimEnd
                        JISYFDW2(15, cnt + MAX) = rStr2.Substring(191, 13).TrimEnd
                        JISYFDW2(16, cnt + MAX) = rStr2.Substring(204, 13).TrimEnd
                        JISYFDW2(17, cnt + MAX) = rStr2.Substring(217, 13).TrimEnd
                        JISYFDW2(18, cnt + MAX) = rStr2.Substring(230, 13).TrimEnd
                        JISYFDW2(19, cnt + MAX) = rStr2.Substring(243, 13).TrimEnd
                        JISYFDW2(20, cnt + MAX) = rStr2.Substring(256, 13).TrimEnd
                        JISYFDW2(21, cnt + MAX) = rStr2.Substring(269, 11).TrimEnd
                        JISYFDW2(22, cnt + MAX) = rStr2.Substring(280, 13).TrimEnd
                        JISYFDW2(23, cnt + MAX) = rStr2.Substring(293, 13).TrimEnd
                        JISYFDW2(24, cnt + MAX) = rStr2.Substring(306, 11).TrimEnd
                        JISYFDW2(25, cnt + MAX) = rStr2.Substring(317, 13).TrimEnd
                        JISYFDW2(26, cnt + MAX) = rStr2.Substring(330, 11).TrimEnd
                End Select
            Next

            ' False when no match was stored.
            If cnt >= 0 Then
                ' The counting pass guarantees at least one match at this point, so cnt is at
                ' least 0 and True is returned.
                blnRtn = True
            End If

            Return blnRtn

        Catch ex As Exception
            ' This is the same rollback as DJIY0603104. A table created here goes back to Nothing,
            ' an existing one shrinks to its saved row count, and nothing changes while wKEEP is
            ' -2.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally
        End Try
    End Function

End Class
