' Reads fixed-width Shift-JIS record files and appends selected records as new columns of the
' shared two-dimensional string table JISYFDW2, which holds 201 field slots per record in its
' first dimension. Each method makes two passes over the lines: the first counts matching lines by
' the two-character kind code at characters 7-8 so the table grows only once, and the second cuts
' each matching line into fields. DJIY0600301 takes kind "01" lines and fields 0-74. DJIY0600302
' takes kinds "02", "03" and "04" and fields 0-53. Either can run first; each appends after the
' columns already present, and on any exception each cuts the table back to the column count it
' had on entry.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Text
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False when the file is missing or any step throws. Returns True when there is no
    ''' "01" line, leaving the table untouched, or when at least one record was stored.
    ''' </summary>
    Function DJIY0600301(ByVal gFILE As String) As Boolean

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file gives False, while a file with no matching lines gives True, so
            ' callers can tell the two apart.
            If Not File.Exists(gFILE) Then Return False

            Dim sLINES() As String = Nothing
            Dim sLINE As String = ""
            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim sENCODE As Encoding = Encoding.GetEncoding(932)
            Dim sSR As StreamReader = New StreamReader(gFILE, sENCODE)
            ' The whole file is decoded into one string, so memory use grows with file size.
            Dim sALL As String = sSR.ReadToEnd()
            Dim sCOL As Integer = 0
            Dim sW As Integer = -1

            sSR.Close()


            ' Only CRLF separates records. A file with bare LF endings becomes a single line, so
            ' only its characters 7-8 are tested and it yields at most one record.
            sLINES = Split(sALL, vbCrLf)

            Dim iY01 As Integer = 0
            For iL As Integer = 0 To sLINES.Length - 1
                If sLINES(iL) <> "" Then
                    ' A non-empty line shorter than 9 characters throws here, before the table is
                    ' grown. wKEEP is still -2, so the Catch returns False and leaves the table
                    ' unchanged.
                    Dim s1 As String = sLINES(iL).Substring(7, 2)
                    Select Case s1
                        Case "01"
                            iY01 += 1
                    End Select
                End If
            Next
            ' Nothing matched, so the table is neither created nor grown, yet the result is True;
            ' True alone does not mean a record was added.
            If iY01 = 0 Then Return True

            If JISYFDW2 Is Nothing Then
                ' Upper bound 200 gives 201 slots per record, of which this method fills 0-74. The
                ' second dimension gets one column per matching line.
                ReDim JISYFDW2(200, iY01 - 1)
                wKEEP = -1
                sCOL = 0
            Else
                ' The current column count is also the index of the first new column, so new
                ' records land after all existing ones.
                sCOL = JISYFDW2.GetLength(1)

                ' ReDim Preserve may only change the last dimension, which is why records are
                ' stored as columns. Example: 5 existing columns and 3 "01" lines give upper bound
                ' 4 + 3 = 7, so records go to columns 5, 6 and 7.
                ReDim Preserve JISYFDW2(200, (JISYFDW2.GetLength(1) - 1) + iY01)
                wKEEP = sCOL
            End If

            For i As Integer = 0 To sLINES.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If sLINES(i) = "" Then Continue For
                sLINE = sLINES(i)
                ' This is the same test as the counting pass, so sW ends at iY01 - 1 and every new
                ' column is filled exactly once.
                If sLINE.Substring(7, 2) = "01" Then
                    sW += 1
                    ' Clearing all 201 slots leaves field 7 and fields 75-200 as "" rather than
                    ' Nothing, and also overwrites anything Preserve kept in this column.
                    For j As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(j, sW + sCOL) = ""
                    Next
                    sLINE = PadNameField(sLINE, sENCODE)
                    ' Fields 0-6 are trimmed and then stripped of commas, single quotes,
                    ' semicolons and double quotes. Fields from 8 on are only trimmed, and field 7
                    ' is never read.
                    JISYFDW2(0, sW + sCOL) = sLINE.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, sW + sCOL) = sLINE.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, sW + sCOL) = sLINE.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, sW + sCOL) = sLINE.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, sW + sCOL) = sLINE.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, sW + sCOL) = sLINE.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(6, sW + sCOL) = sLINE.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' From here on the line must be at least 926 characters, since the last field
                    ' ends at 913 + 13. A shorter line throws, the method returns False, and the
                    ' table is put back as it was before the call.
                    JISYFDW2(8, sW + sCOL) = sLINE.Substring(100, 13).TrimEnd()
                    ' From offset 100, field 10 and every fourth field after it (14, 18 … 66) is
                    ' 10 characters wide; the rest are 13. For example, 126 + 10 = 136 starts
                    ' field 11.
                    JISYFDW2(9, sW + sCOL) = sLINE.Substring(113, 13).TrimEnd()
                    JISYFDW2(10, sW + sCOL) = sLINE.Substring(126, 10).TrimEnd()
                    JISYFDW2(11, sW + sCOL) = sLINE.Substring(136, 13).TrimEnd()
                    JISYFDW2(12, sW + sCOL) = sLINE.Substring(149, 13).TrimEnd() '総数
                    JISYFDW2(13, sW + sCOL) = sLINE.Substring(162, 13).TrimEnd()
                    JISYFDW2(14, sW + sCOL) = sLINE.Substring(175, 10).TrimEnd()
                    JISYFDW2(15, sW + sCOL) = sLINE.Substring(185, 13).TrimEnd()
                    JISYFDW2(16, sW + sCOL) = sLINE.Substring(198, 13).TrimEnd()
                    JISYFDW2(17, sW + sCOL) = sLINE.Substring(211, 13).TrimEnd()
                    JISYFDW2(18, sW + sCOL) = sLINE.Substring(224, 10).TrimEnd()
                    JISYFDW2(19, sW + sCOL) = sLINE.Substring(234, 13).TrimEnd()
                    JISYFDW2(20, sW + sCOL) = sLINE.Substring(247, 13).TrimEnd()
                    JISYFDW2(21, sW + sCOL) = sLINE.Substring(260, 13).TrimEnd()
                    JISYFDW2(22, sW + sCOL) = sLINE.Substring(273, 10).TrimEnd()
                    JISYFDW2(23, sW + sCOL) = sLINE.Substring(283, 13).TrimEnd()
                    JISYFDW2(24, sW + sCOL) = sLINE.Substring(296, 13).TrimEnd()
                    JISYFDW2(25, sW + sCOL) = sLINE.Substring(309, 13).TrimEnd()
                    JISYFDW2(26, sW + sCOL) = sLINE.Substring(322, 10).TrimEnd()
                    JISYFDW2(27, sW + sCOL) = sLINE.Substring(332, 13).TrimEnd()
                    JISYFDW2(28, sW + sCOL) = sLINE.Substring(345, 13).TrimEnd()
                    JISYFDW2(29, sW + sCOL) = sLINE.Substring(358, 13).TrimEnd()
                    JISYFDW2(30, sW + sCOL) = sLINE.Substring(371, 10).TrimEnd()
                    JISYFDW2(31, sW + sCOL) = sLINE.Substring(381, 13).TrimEnd()
                    JISYFDW2(32, sW + sCOL) = sLINE.Substring(394, 13).TrimEnd()
                    JISYFDW2(33, sW + sCOL) = sLINE.Substring(407, 13).TrimEnd()
                    JISYFDW2(34, sW + sCOL) = sLINE.Substring(420, 10).TrimEnd()
                    JISYFDW2(35, sW + sCOL) = sLINE.Substring(430, 13).TrimEnd()
                    JISYFDW2(36, sW + sCOL) = sLINE.Substring(443, 13).TrimEnd()
                    JISYFDW2(37, sW + sCOL) = sLINE.Substring(456, 13).TrimEnd()
                    JISYFDW2(38, sW + sCOL) = sLINE.Substring(469, 10).TrimEnd()
                    JISYFDW2(39, sW + sCOL) = sLINE.Substring(479, 13).TrimEnd()
                    JISYFDW2(40, sW + sCOL) = sLINE.Substring(492, 13).TrimEnd()
                    JISYFDW2(41, sW + sCOL) = sLINE.Substring(505, 13).TrimEnd()
                    JISYFDW2(42, sW + sCOL) = sLINE.Substring(518, 10).TrimEnd()
                    JISYFDW2(43, sW + sCOL) = sLINE.Substring(528, 13).TrimEnd()
                    JISYFDW2(44, sW + sCOL) = sLINE.Substring(541, 13).TrimEnd()
                    JISYFDW2(45, sW + sCOL) = sLINE.Substring(554, 13).TrimEnd()
                    JISYFDW2(46, sW + sCOL) = sLINE.Substring(567, 10).TrimEnd()
                    JISYFDW2(47, sW + sCOL) = sLINE.Substring(577, 13).TrimEnd()
                    JISYFDW2(48, sW + sCOL) = sLINE.Substring(590, 13).TrimEnd()
                    JISYFDW2(49, sW + sCOL) = sLINE.Substring(603, 13).TrimEnd()
                    JISYFDW2(50, sW + sCOL) = sLINE.Substring(616, 10).TrimEnd()
                    JISYFDW2(51, sW + sCOL) = sLINE.Substring(626, 13).TrimEnd()
                    JISYFDW2(52, sW + sCOL) = sLINE.Substring(639, 13).TrimEnd()
                    JISYFDW2(53, sW + sCOL) = sLINE.Substring(652, 13).TrimEnd()
                    JISYFDW2(54, sW + sCOL) = sLINE.Substring(665, 10).TrimEnd()
                    JISYFDW2(55, sW + sCOL) = sLINE.Substring(675, 13).TrimEnd()
                    JISYFDW2(56, sW + sCOL) = sLINE.Substring(688, 13).TrimEnd()
                    JISYFDW2(57, sW + sCOL) = sLINE.Substring(701, 13).TrimEnd()
                    JISYFDW2(58, sW + sCOL) = sLINE.Substring(714, 10).TrimEnd()
                    JISYFDW2(59, sW + sCOL) = sLINE.Substring(724, 13).TrimEnd()
                    JISYFDW2(60, sW + sCOL) = sLINE.Substring(737, 13).TrimEnd()
                    JISYFDW2(61, sW + sCOL) = sLINE.Substring(750, 13).TrimEnd()
                    JISYFDW2(62, sW + sCOL) = sLINE.Substring(763, 10).TrimEnd()
                    JISYFDW2(63, sW + sCOL) = sLINE.Substring(773, 13).TrimEnd()
                    JISYFDW2(64, sW + sCOL) = sLINE.Substring(786, 13).TrimEnd()
                    JISYFDW2(65, sW + sCOL) = sLINE.Substring(799, 13).TrimEnd()
                    JISYFDW2(66, sW + sCOL) = sLINE.Substring(812, 10).TrimEnd()
                    ' After field 66 (812 + 10 = 822), fields 67-74 are all 13 wide, which places
                    ' the last one at 913.
                    JISYFDW2(67, sW + sCOL) = sLINE.Substring(822, 13).TrimEnd()
                    JISYFDW2(68, sW + sCOL) = sLINE.Substring(835, 13).TrimEnd()
                    JISYFDW2(69, sW + sCOL) = sLINE.Substring(848, 13).TrimEnd()
                    JISYFDW2(70, sW + sCOL) = sLINE.Substring(861, 13).TrimEnd()
                    JISYFDW2(71, sW + sCOL) = sLINE.Substring(874, 13).TrimEnd()
                    JISYFDW2(72, sW + sCOL) = sLINE.Substring(887, 13).TrimEnd()
                    JISYFDW2(73, sW + sCOL) = sLINE.Substring(900, 13).TrimEnd()
                    JISYFDW2(74, sW + sCOL) = sLINE.Substring(913, 13).TrimEnd()
                End If
            Next

            ' Reached only after at least one matching line was counted, so sW is at least 0 and
            ' True is returned.
            If sW >= 0 Then
                Return True
            End If

        Catch ex As Exception
            ' Rollback drops every column added in this call, including records already parsed in
            ' full. Preserve keeps the earlier columns. Example: wKEEP 5 restores upper bound 4,
            ' that is, 5 columns.
            If wKEEP = -1 Then
                ' The table did not exist before this call, so it is reset to Nothing and the next
                ' call of either method allocates it afresh.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same steps and rollback as DJIY0600301, but it takes kinds "02", "03" and "04", which share
    ''' one field layout, and fills fields 0-53.
    ''' </summary>
    Function DJIY0600302(ByVal gFILE As String) As Boolean

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If Not File.Exists(gFILE) Then Return False

            Dim sLINES() As String = Nothing
            Dim sLINE As String = ""
            Dim sENCODE As Encoding = Encoding.GetEncoding(932)
            Dim sSR As StreamReader = New StreamReader(gFILE, sENCODE)
            Dim sALL As String = sSR.ReadToEnd()
            Dim sCOL As Integer = 0
            Dim sW As Integer = -1

            sSR.Close()


            sLINES = Split(sALL, vbCrLf)

            Dim iY01 As Integer = 0
            For iL As Integer = 0 To sLINES.Length - 1
                If sLINES(iL) <> "" Then
                    ' As in DJIY0600301, a short non-empty line throws here, while wKEEP is still
                    ' -2, so the table is left as it was.
                    Dim s1 As String = sLINES(iL).Substring(7, 2)
                    Select Case s1
                        ' Lines of all three kinds are counted together, and each becomes one
                        ' column in file order, with duplicates kept.
                        Case "02", "03", "04"
                            iY01 += 1
                    End Select
                End If
            Next
            If iY01 = 0 Then Return True

            If JISYFDW2 Is Nothing Then
                ' Only slots 0-53 are filled for these records; the rest of each column stays "".
                ReDim JISYFDW2(200, iY01 - 1)
                wKEEP = -1
                sCOL = 0
            Else
                sCOL = JISYFDW2.GetLength(1)

                ' Appending after existing columns lets records from an earlier DJIY0600301 call
                ' and this call share one table, in call order.
                ReDim Preserve JISYFDW2(200, (JISYFDW2.GetLength(1) - 1) + iY01)
                wKEEP = sCOL
            End If

            For i As Integer = 0 To sLINES.Length - 1
                If sLINES(i) = "" Then Continue For
                sLINE = sLINES(i)
                Dim sKIND As String = sLINE.Substring(7, 2)
                ' This must match the counting test at 182. If they differed, sW would run past or
                ' fall short of the columns just allocated.
                If sKIND = "02" Or sKIND = "03" Or sKIND = "04" Then
                    sW += 1
                    ' Clearing every slot leaves fields 54-200 as "". Because the table is shared,
                    ' these columns are shorter than "01" columns only in content, not in size.
                    For j As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(j, sW + sCOL) = ""
                    Next
                    sLINE = PadNameField(sLINE, sENCODE)
                    ' Fields 0-6 use the same sanitizing and the same offsets as in DJIY0600301,
                    ' so they line up across both record types.
                    JISYFDW2(0, sW + sCOL) = sLINE.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, sW + sCOL) = sLINE.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, sW + sCOL) = sLINE.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, sW + sCOL) = sLINE.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, sW + sCOL) = sLINE.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, sW + sCOL) = sLINE.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(6, sW + sCOL) = sLINE.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' The last field read here ends at 658 + 13 = 671, so each matching line must
                    ' be at least 671 characters after PadNameField. A shorter line throws and the
                    ' call is rolled back.
                    JISYFDW2(8, sW + sCOL) = sLINE.Substring(100, 13).TrimEnd()
                    JISYFDW2(9, sW + sCOL) = sLINE.Substring(113, 13).TrimEnd()
                    JISYFDW2(10, sW + sCOL) = sLINE.Substring(126, 10).TrimEnd()
                    JISYFDW2(11, sW + sCOL) = sLINE.Substring(136, 13).TrimEnd()
                    JISYFDW2(12, sW + sCOL) = sLINE.Substring(149, 13).TrimEnd() '総数
                    JISYFDW2(13, sW + sCOL) = sLINE.Substring(162, 13).TrimEnd()
                    JISYFDW2(14, sW + sCOL) = sLINE.Substring(175, 10).TrimEnd()
                    JISYFDW2(15, sW + sCOL) = sLINE.Substring(185, 13).TrimEnd()
                    JISYFDW2(16, sW + sCOL) = sLINE.Substring(198, 13).TrimEnd()
                    JISYFDW2(17, sW + sCOL) = sLINE.Substring(211, 13).TrimEnd()
                    JISYFDW2(18, sW + sCOL) = sLINE.Substring(224, 10).TrimEnd()
                    JISYFDW2(19, sW + sCOL) = sLINE.Substring(234, 13).TrimEnd()
                    JISYFDW2(20, sW + sCOL) = sLINE.Substring(247, 13).TrimEnd()
                    JISYFDW2(21, sW + sCOL) = sLINE.Substring(260, 13).TrimEnd()
                    JISYFDW2(22, sW + sCOL) = sLINE.Substring(273, 10).TrimEnd()
                    JISYFDW2(23, sW + sCOL) = sLINE.Substring(283, 13).TrimEnd()
                    JISYFDW2(24, sW + sCOL) = sLINE.Substring(296, 13).TrimEnd()
                    JISYFDW2(25, sW + sCOL) = sLINE.Substring(309, 13).TrimEnd()
                    JISYFDW2(26, sW + sCOL) = sLINE.Substring(322, 10).TrimEnd()
                    JISYFDW2(27, sW + sCOL) = sLINE.Substring(332, 13).TrimEnd()
                    JISYFDW2(28, sW + sCOL) = sLINE.Substring(345, 13).TrimEnd()
                    JISYFDW2(29, sW + sCOL) = sLINE.Substring(358, 13).TrimEnd()
                    JISYFDW2(30, sW + sCOL) = sLINE.Substring(371, 10).TrimEnd()
                    JISYFDW2(31, sW + sCOL) = sLINE.Substring(381, 13).TrimEnd()
                    JISYFDW2(32, sW + sCOL) = sLINE.Substring(394, 13).TrimEnd()
                    JISYFDW2(33, sW + sCOL) = sLINE.Substring(407, 13).TrimEnd()
                    JISYFDW2(34, sW + sCOL) = sLINE.Substring(420, 10).TrimEnd()
                    JISYFDW2(35, sW + sCOL) = sLINE.Substring(430, 13).TrimEnd()
                    JISYFDW2(36, sW + sCOL) = sLINE.Substring(443, 13).TrimEnd()
                    JISYFDW2(37, sW + sCOL) = sLINE.Substring(456, 13).TrimEnd()
                    JISYFDW2(38, sW + sCOL) = sLINE.Substring(469, 10).TrimEnd()
                    JISYFDW2(39, sW + sCOL) = sLINE.Substring(479, 13).TrimEnd()
                    JISYFDW2(40, sW + sCOL) = sLINE.Substring(492, 13).TrimEnd()
                    JISYFDW2(41, sW + sCOL) = sLINE.Substring(505, 13).TrimEnd()
                    JISYFDW2(42, sW + sCOL) = sLINE.Substring(518, 10).TrimEnd()
                    JISYFDW2(43, sW + sCOL) = sLINE.Substring(528, 13).TrimEnd()
                    JISYFDW2(44, sW + sCOL) = sLINE.Substring(541, 13).TrimEnd()
                    JISYFDW2(45, sW + sCOL) = sLINE.Substring(554, 13).TrimEnd()
                    ' The layout diverges from DJIY0600301 here. Field 46 is 13 wide, not 10, so
                    ' fields 46-53 run as 13-wide fields from 567 to 671, and offsets from field
                    ' 47 on differ between the two record types.
                    JISYFDW2(46, sW + sCOL) = sLINE.Substring(567, 13).TrimEnd()
                    JISYFDW2(47, sW + sCOL) = sLINE.Substring(580, 13).TrimEnd()
                    JISYFDW2(48, sW + sCOL) = sLINE.Substring(593, 13).TrimEnd()
                    JISYFDW2(49, sW + sCOL) = sLINE.Substring(606, 13).TrimEnd()
                    JISYFDW2(50, sW + sCOL) = sLINE.Substring(619, 13).TrimEnd()
                    JISYFDW2(51, sW + sCOL) = sLINE.Substring(632, 13).TrimEnd()
                    JISYFDW2(52, sW + sCOL) = sLINE.Substring(645, 13).TrimEnd()
                    JISYFDW2(53, sW + sCOL) = sLINE.Substring(658, 13).TrimEnd()
                End If


            Next

            ' As in DJIY0600301, the counting pass guarantees that sW is at least 0 by this point.
            If sW >= 0 Then
                Return True
            End If

        Catch ex As Exception
            ' wKEEP is the column count from the start of this call, so columns appended by
            ' earlier calls of either method survive the rollback.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        End Try

    End Function
End Class
