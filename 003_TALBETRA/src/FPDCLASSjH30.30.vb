' Loads fixed-width records from a Shift_JIS text file into the shared two-dimensional string
' table JISYFDW2, where the first index is the field and the second is the record. DJIY06001Z01
' takes records whose characters 7-8 are "01" and DJIY06001Z02 takes those whose characters are
' "02", and each uses its own field layout. Each method first counts the matching lines to size
' the table. It then grows the table by that count and fills the new columns in file order, after
' whatever columns already exist. Records from both methods can therefore share one table, told
' apart by field 3, which holds the type code. On any exception a method shrinks the table back to
' its size before the call.
Option Strict On

Imports System.Data.SqlClient
Imports System.Text

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports System.Web
Imports System.Math
Imports System.IO.File

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends every record whose type code (characters 7-8) is "01" to JISYFDW2, after any rows
    ''' already there. Returns False if the file is missing or any step throws; a throw puts the
    ''' table back as it was before the call.
    ''' </summary>
    Public Function DJIY06001Z01(ByVal gFILE As String) As Boolean
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns False before the table is resized, so there is nothing to
            ' undo.
            If System.IO.File.Exists(gFILE) = False Then
                Return False
            End If
            Dim InpDat() As String = Nothing
            Dim strBUF As String = ""

            ' Code page 932 is Shift_JIS. Every offset below counts decoded characters, not bytes,
            ' so a double-byte character takes one position.
            Dim objEncoding As System.Text.Encoding = Encoding.GetEncoding(932)
            Dim objReader As StreamReader = New StreamReader(gFILE, objEncoding)
            Dim str01 As String = objReader.ReadToEnd
            Dim Y As Integer = 0
            Dim Y1 As Integer = -1
            objReader.Close()

            ' Split works on the two-character CRLF sequence, so only CRLF-terminated lines become
            ' separate elements, and a trailing CRLF leaves an empty last element.
            InpDat = Split(str01, vbNewLine)

            Dim WcntC As Integer = 0
            ' The first pass only counts matching records, so the table can be grown once by the
            ' exact amount. A non-empty line shorter than 9 characters makes Substring throw here;
            ' wKEEP is still -2, so the catch returns False without changing the table.
            For ix = 0 To InpDat.Length - 1
                If InpDat(ix) <> "" Then
                    Dim TBL = InpDat(ix).Substring(7, 2)
                    If TBL = "01" Then
                        WcntC = WcntC + 1
                    End If
                End If
            Next

            ' When no record matches, the method returns True and leaves JISYFDW2 as it was,
            ' including Nothing if it had not been created.
            If WcntC = 0 Then
                Return True
            End If
            If JISYFDW2 Is Nothing Then
                ' Upper bounds are inclusive: 201 field slots (0-200) and WcntC record columns (0
                ' to WcntC-1).
                ReDim JISYFDW2(200, WcntC - 1)
                wKEEP = -1
                Y = 0
            Else
                ' ReDim Preserve can only change the last dimension, which is why records run
                ' along the second index. Example: 5 existing columns and 3 new records give Y=5
                ' and a new upper bound of 5-1+3=7, so the new records land in columns 5, 6 and 7.
                Y = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + WcntC)
                wKEEP = Y
            End If

            For ix = 0 To InpDat.Length - 1

                ' Empty lines are skipped, including the one a final CRLF leaves.
                If InpDat(ix) = "" Then Continue For
                strBUF = InpDat(ix)
                ' This uses the same test as the counting pass, so Y1 ends at exactly WcntC-1 and
                ' never indexes past the space just added.
                If strBUF.Substring(7, 2) = "01" Then
                    Y1 = Y1 + 1
                    ' New slots from ReDim are Nothing. Setting all 201 to empty strings means
                    ' fields this layout never fills (field 7 and fields 77-200) read as "" rather
                    ' than Nothing.
                    For iy1 = 0 To JISYFDW2.GetLength(0) - 1                         'クリアー
                        JISYFDW2(iy1, Y1 + Y) = ""
                    Next

                    ' Every offset below applies to the line as returned by PadNameField, not the
                    ' raw line. If that string is shorter than 904 characters, the last Substring
                    ' calls throw and the catch rolls the table back, discarding the records
                    ' already written in this call.
                    strBUF = PadNameField(strBUF, objEncoding)
                    ' Only fields 0-6 have commas, single quotes, semicolons and double quotes
                    ' removed; the remaining fields are only trimmed of trailing spaces.
                    JISYFDW2(0, Y1 + Y) = strBUF.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISYFDW2(1, Y1 + Y) = strBUF.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISYFDW2(2, Y1 + Y) = strBUF.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISYFDW2(3, Y1 + Y) = strBUF.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISYFDW2(4, Y1 + Y) = strBUF.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISYFDW2(5, Y1 + Y) = strBUF.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISYFDW2(6, Y1 + Y) = strBUF.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    ' Six 2-character fields at offsets 100-111 fill fields 8-13.
                    JISYFDW2(8, Y1 + Y) = strBUF.Substring(100, 2).TrimEnd()
                    JISYFDW2(9, Y1 + Y) = strBUF.Substring(102, 2).TrimEnd()
                    JISYFDW2(10, Y1 + Y) = strBUF.Substring(104, 2).TrimEnd()
                    JISYFDW2(11, Y1 + Y) = strBUF.Substring(106, 2).TrimEnd()
                    JISYFDW2(12, Y1 + Y) = strBUF.Substring(108, 2).TrimEnd()
                    JISYFDW2(13, Y1 + Y) = strBUF.Substring(110, 2).TrimEnd()
                    ' From offset 112 the line repeats a 7-field group: one 10-character field,
                    ' then six 13-character fields, 88 characters in all. Nine groups start at
                    ' 112, 200, 288 and so on up to 816, filling fields 14-76, and the last group
                    ' ends at 816+88=904.
                    JISYFDW2(14, Y1 + Y) = strBUF.Substring(112, 10).TrimEnd()
                    JISYFDW2(15, Y1 + Y) = strBUF.Substring(122, 13).TrimEnd()
                    JISYFDW2(16, Y1 + Y) = strBUF.Substring(135, 13).TrimEnd()
                    JISYFDW2(17, Y1 + Y) = strBUF.Substring(148, 13).TrimEnd()
                    JISYFDW2(18, Y1 + Y) = strBUF.Substring(161, 13).TrimEnd()
                    JISYFDW2(19, Y1 + Y) = strBUF.Substring(174, 13).TrimEnd()
                    JISYFDW2(20, Y1 + Y) = strBUF.Substring(187, 13).TrimEnd()
                    JISYFDW2(21, Y1 + Y) = strBUF.Substring(200, 10).TrimEnd()

                    JISYFDW2(22, Y1 + Y) = strBUF.Substring(210, 13).TrimEnd()
                    JISYFDW2(23, Y1 + Y) = strBUF.Substring(223, 13).TrimEnd()
                    JISYFDW2(24, Y1 + Y) = strBUF.Substring(236, 13).TrimEnd()
                    JISYFDW2(25, Y1 + Y) = strBUF.Substring(249, 13).TrimEnd()
                    JISYFDW2(26, Y1 + Y) = strBUF.Substring(262, 13).TrimEnd()
                    JISYFDW2(27, Y1 + Y) = strBUF.Substring(275, 13).TrimEnd()
                    JISYFDW2(28, Y1 + Y) = strBUF.Substring(288, 10).TrimEnd()
                    JISYFDW2(29, Y1 + Y) = strBUF.Substring(298, 13).TrimEnd()
                    JISYFDW2(30, Y1 + Y) = strBUF.Substring(311, 13).TrimEnd()
                    JISYFDW2(31, Y1 + Y) = strBUF.Substring(324, 13).TrimEnd()
                    JISYFDW2(32, Y1 + Y) = strBUF.Substring(337, 13).TrimEnd()
                    JISYFDW2(33, Y1 + Y) = strBUF.Substring(350, 13).TrimEnd()
                    JISYFDW2(34, Y1 + Y) = strBUF.Substring(363, 13).TrimEnd()
                    JISYFDW2(35, Y1 + Y) = strBUF.Substring(376, 10).TrimEnd()

                    JISYFDW2(36, Y1 + Y) = strBUF.Substring(386, 13).TrimEnd()
                    JISYFDW2(37, Y1 + Y) = strBUF.Substring(399, 13).TrimEnd()
                    JISYFDW2(38, Y1 + Y) = strBUF.Substring(412, 13).TrimEnd()
                    JISYFDW2(39, Y1 + Y) = strBUF.Substring(425, 13).TrimEnd()
                    JISYFDW2(40, Y1 + Y) = strBUF.Substring(438, 13).TrimEnd()
                    JISYFDW2(41, Y1 + Y) = strBUF.Substring(451, 13).TrimEnd()
                    JISYFDW2(42, Y1 + Y) = strBUF.Substring(464, 10).TrimEnd()
                    JISYFDW2(43, Y1 + Y) = strBUF.Substring(474, 13).TrimEnd()
                    JISYFDW2(44, Y1 + Y) = strBUF.Substring(487, 13).TrimEnd()
                    JISYFDW2(45, Y1 + Y) = strBUF.Substring(500, 13).TrimEnd()
                    JISYFDW2(46, Y1 + Y) = strBUF.Substring(513, 13).TrimEnd()
                    JISYFDW2(47, Y1 + Y) = strBUF.Substring(526, 13).TrimEnd()
                    JISYFDW2(48, Y1 + Y) = strBUF.Substring(539, 13).TrimEnd()
                    JISYFDW2(49, Y1 + Y) = strBUF.Substring(552, 10).TrimEnd()

                    JISYFDW2(50, Y1 + Y) = strBUF.Substring(562, 13).TrimEnd()
                    JISYFDW2(51, Y1 + Y) = strBUF.Substring(575, 13).TrimEnd()
                    JISYFDW2(52, Y1 + Y) = strBUF.Substring(588, 13).TrimEnd()
                    JISYFDW2(53, Y1 + Y) = strBUF.Substring(601, 13).TrimEnd()
                    JISYFDW2(54, Y1 + Y) = strBUF.Substring(614, 13).TrimEnd()
                    JISYFDW2(55, Y1 + Y) = strBUF.Substring(627, 13).TrimEnd()
                    JISYFDW2(56, Y1 + Y) = strBUF.Substring(640, 10).TrimEnd()
                    JISYFDW2(57, Y1 + Y) = strBUF.Substring(650, 13).TrimEnd()
                    JISYFDW2(58, Y1 + Y) = strBUF.Substring(663, 13).TrimEnd()
                    JISYFDW2(59, Y1 + Y) = strBUF.Substring(676, 13).TrimEnd()
                    JISYFDW2(60, Y1 + Y) = strBUF.Substring(689, 13).TrimEnd()
                    JISYFDW2(61, Y1 + Y) = strBUF.Substring(702, 13).TrimEnd()
                    JISYFDW2(62, Y1 + Y) = strBUF.Substring(715, 13).TrimEnd()
                    JISYFDW2(63, Y1 + Y) = strBUF.Substring(728, 10).TrimEnd()

                    JISYFDW2(64, Y1 + Y) = strBUF.Substring(738, 13).TrimEnd()
                    JISYFDW2(65, Y1 + Y) = strBUF.Substring(751, 13).TrimEnd()
                    JISYFDW2(66, Y1 + Y) = strBUF.Substring(764, 13).TrimEnd()
                    JISYFDW2(67, Y1 + Y) = strBUF.Substring(777, 13).TrimEnd()
                    JISYFDW2(68, Y1 + Y) = strBUF.Substring(790, 13).TrimEnd()
                    JISYFDW2(69, Y1 + Y) = strBUF.Substring(803, 13).TrimEnd()
                    JISYFDW2(70, Y1 + Y) = strBUF.Substring(816, 10).TrimEnd()
                    JISYFDW2(71, Y1 + Y) = strBUF.Substring(826, 13).TrimEnd()
                    JISYFDW2(72, Y1 + Y) = strBUF.Substring(839, 13).TrimEnd()
                    JISYFDW2(73, Y1 + Y) = strBUF.Substring(852, 13).TrimEnd()
                    JISYFDW2(74, Y1 + Y) = strBUF.Substring(865, 13).TrimEnd()
                    JISYFDW2(75, Y1 + Y) = strBUF.Substring(878, 13).TrimEnd()
                    JISYFDW2(76, Y1 + Y) = strBUF.Substring(891, 13).TrimEnd()

                End If
            Next
            ' This line is reached only when no exception occurred. Since WcntC was at least 1 and
            ' both passes test the same condition, Y1 is at least 0 here.
            If Y1 >= 0 Then Return True


        Catch ex As Exception
            ' JISYFDW2 is put back as it was before the call.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Example: with wKEEP=5 the table is cut back to upper bound 4, the 5 columns it
                ' had, which drops every column added by this call. When wKEEP is -2, the failure
                ' came before any resize and nothing is changed.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally
        End Try


    End Function

    ''' <summary>
    ''' This follows the same reading, sizing, appending and rollback steps as DJIY06001Z01, but for
    ''' records whose characters 7-8 are "02", and it uses a different layout from offset 100 on.
    ''' </summary>
    Public Function DJIY06001Z02(ByVal gFILE As String) As Boolean
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If System.IO.File.Exists(gFILE) = False Then
                Return False
            End If
            Dim InpDat() As String = Nothing
            Dim strBUF As String = ""

            Dim objEncoding As System.Text.Encoding = Encoding.GetEncoding(932)
            Dim objReader As StreamReader = New StreamReader(gFILE, objEncoding)
            Dim str01 As String = objReader.ReadToEnd
            Dim Y As Integer = 0
            Dim Y1 As Integer = -1
            objReader.Close()

            InpDat = Split(str01, vbNewLine)

            Dim WcntC As Integer = 0
            For ix = 0 To InpDat.Length - 1
                If InpDat(ix) <> "" Then
                    Dim TBL = InpDat(ix).Substring(7, 2)
                    If TBL = "02" Then
                        WcntC = WcntC + 1
                    End If
                End If
            Next

            If WcntC = 0 Then
                Return True
            End If
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, WcntC - 1)
                wKEEP = -1
                Y = 0
            Else
                Y = JISYFDW2.GetLength(1)
                ' Earlier columns, including any written by DJIY06001Z01, keep their positions,
                ' and the new "02" records follow them.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + WcntC)
                wKEEP = Y
            End If

            For ix = 0 To InpDat.Length - 1

                If InpDat(ix) = "" Then Continue For
                strBUF = InpDat(ix)
                If strBUF.Substring(7, 2) = "02" Then
                    Y1 = Y1 + 1
                    ' This layout never writes field 7 or fields 55-200, so those stay empty
                    ' strings.
                    For iy1 = 0 To JISYFDW2.GetLength(0) - 1                         'クリアー
                        JISYFDW2(iy1, Y1 + Y) = ""
                    Next

                    ' Here the line returned by PadNameField must have at least 693 characters
                    ' (680+13), or the catch path runs.
                    strBUF = PadNameField(strBUF, objEncoding)
                    JISYFDW2(0, Y1 + Y) = strBUF.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISYFDW2(1, Y1 + Y) = strBUF.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISYFDW2(2, Y1 + Y) = strBUF.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISYFDW2(3, Y1 + Y) = strBUF.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISYFDW2(4, Y1 + Y) = strBUF.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISYFDW2(5, Y1 + Y) = strBUF.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    JISYFDW2(6, Y1 + Y) = strBUF.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")
                    ' Unlike the "01" layout, the 7-field groups (a 10-character field, then six
                    ' 13-character fields) start right at offset 100. Five groups start at 100,
                    ' 188, 276, 364 and 452 and fill fields 8-42.
                    JISYFDW2(8, Y1 + Y) = strBUF.Substring(100, 10).TrimEnd()
                    JISYFDW2(9, Y1 + Y) = strBUF.Substring(110, 13).TrimEnd()
                    JISYFDW2(10, Y1 + Y) = strBUF.Substring(123, 13).TrimEnd()
                    JISYFDW2(11, Y1 + Y) = strBUF.Substring(136, 13).TrimEnd()
                    JISYFDW2(12, Y1 + Y) = strBUF.Substring(149, 13).TrimEnd()
                    JISYFDW2(13, Y1 + Y) = strBUF.Substring(162, 13).TrimEnd()
                    JISYFDW2(14, Y1 + Y) = strBUF.Substring(175, 13).TrimEnd()
                    JISYFDW2(15, Y1 + Y) = strBUF.Substring(188, 10).TrimEnd()
                    JISYFDW2(16, Y1 + Y) = strBUF.Substring(198, 13).TrimEnd()
                    JISYFDW2(17, Y1 + Y) = strBUF.Substring(211, 13).TrimEnd()
                    JISYFDW2(18, Y1 + Y) = strBUF.Substring(224, 13).TrimEnd()
                    JISYFDW2(19, Y1 + Y) = strBUF.Substring(237, 13).TrimEnd()
                    JISYFDW2(20, Y1 + Y) = strBUF.Substring(250, 13).TrimEnd()
                    JISYFDW2(21, Y1 + Y) = strBUF.Substring(263, 13).TrimEnd()

                    JISYFDW2(22, Y1 + Y) = strBUF.Substring(276, 10).TrimEnd()
                    JISYFDW2(23, Y1 + Y) = strBUF.Substring(286, 13).TrimEnd()
                    JISYFDW2(24, Y1 + Y) = strBUF.Substring(299, 13).TrimEnd()
                    JISYFDW2(25, Y1 + Y) = strBUF.Substring(312, 13).TrimEnd()
                    JISYFDW2(26, Y1 + Y) = strBUF.Substring(325, 13).TrimEnd()
                    JISYFDW2(27, Y1 + Y) = strBUF.Substring(338, 13).TrimEnd()
                    JISYFDW2(28, Y1 + Y) = strBUF.Substring(351, 13).TrimEnd()
                    JISYFDW2(29, Y1 + Y) = strBUF.Substring(364, 10).TrimEnd()
                    JISYFDW2(30, Y1 + Y) = strBUF.Substring(374, 13).TrimEnd()
                    JISYFDW2(31, Y1 + Y) = strBUF.Substring(387, 13).TrimEnd()
                    JISYFDW2(32, Y1 + Y) = strBUF.Substring(400, 13).TrimEnd()
                    JISYFDW2(33, Y1 + Y) = strBUF.Substring(413, 13).TrimEnd()
                    JISYFDW2(34, Y1 + Y) = strBUF.Substring(426, 13).TrimEnd()
                    JISYFDW2(35, Y1 + Y) = strBUF.Substring(439, 13).TrimEnd()
                    JISYFDW2(36, Y1 + Y) = strBUF.Substring(452, 10).TrimEnd()
                    JISYFDW2(37, Y1 + Y) = strBUF.Substring(462, 13).TrimEnd()
                    JISYFDW2(38, Y1 + Y) = strBUF.Substring(475, 13).TrimEnd()
                    JISYFDW2(39, Y1 + Y) = strBUF.Substring(488, 13).TrimEnd()
                    JISYFDW2(40, Y1 + Y) = strBUF.Substring(501, 13).TrimEnd()
                    JISYFDW2(41, Y1 + Y) = strBUF.Substring(514, 13).TrimEnd()
                    JISYFDW2(42, Y1 + Y) = strBUF.Substring(527, 13).TrimEnd()
                    ' After the fifth group ends at 540, a last 10-character field (43) is
                    ' followed by eleven 13-character fields (44-54) running from offset 550 to
                    ' 692.
                    JISYFDW2(43, Y1 + Y) = strBUF.Substring(540, 10).TrimEnd()
                    JISYFDW2(44, Y1 + Y) = strBUF.Substring(550, 13).TrimEnd()
                    JISYFDW2(45, Y1 + Y) = strBUF.Substring(563, 13).TrimEnd()
                    JISYFDW2(46, Y1 + Y) = strBUF.Substring(576, 13).TrimEnd()
                    JISYFDW2(47, Y1 + Y) = strBUF.Substring(589, 13).TrimEnd()
                    JISYFDW2(48, Y1 + Y) = strBUF.Substring(602, 13).TrimEnd()
                    JISYFDW2(49, Y1 + Y) = strBUF.Substring(615, 13).TrimEnd()
                    JISYFDW2(50, Y1 + Y) = strBUF.Substring(628, 13).TrimEnd()
                    JISYFDW2(51, Y1 + Y) = strBUF.Substring(641, 13).TrimEnd()
                    JISYFDW2(52, Y1 + Y) = strBUF.Substring(654, 13).TrimEnd()
                    JISYFDW2(53, Y1 + Y) = strBUF.Substring(667, 13).TrimEnd()
                    JISYFDW2(54, Y1 + Y) = strBUF.Substring(680, 13).TrimEnd()

                End If
            Next
            ' A True return means every "02" record in the file was appended.
            If Y1 >= 0 Then Return True


        Catch ex As Exception
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Example: if the table had 8 columns before the call, wKEEP is 8 and the upper
                ' bound returns to 7, so any earlier "01" or "02" columns survive.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally
        End Try


    End Function


End Class
