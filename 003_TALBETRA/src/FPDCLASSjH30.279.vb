' Writes one fixed-width text line per row of the class-level two-dimensional array JISYFDW to the
' file at gPATH, sorted by a key built from fields 1 to 3 of each row. Each line holds fields 0 to
' 5, a blank filler, and a tail padded to 924 characters whose field range depends on the code in
' field 3. The class-level arrays keys0 to keys5 and ary are reset on entry and rebuilt here, so
' their previous contents are lost. OUTCNT must hold the last row index (-1 for none) before the
' call, and JISCNT is advanced afterwards.
Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Strings
Imports System.Data.Odbc
Imports System.Math
Imports System.Text
Imports System.IO

Partial Public Class FPDCLASSjH30
    ' 社会保険料控除 2215対応
    Public Function DJOK2215(ByVal g開始年度 As String, ByVal g終了年度 As String _
                            , ByVal gPATH As String _
                            , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                            , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rDataReader As OdbcDataReader = Nothing
        Dim cSW As StreamWriter = Nothing
        Dim wRecord As String = ""
        ' Each array restarts with a single empty element, so even with no rows Array.Sort gets
        ' two arrays of equal length.
        ReDim keys0(0)
        ReDim keys1(0) : ReDim keys2(0) : ReDim keys3(0)
        ReDim keys4(0) : ReDim keys5(0)
        ReDim ary(0)
        keys0(0) = "" : keys1(0) = "" : keys2(0) = ""
        keys3(0) = "" : keys4(0) = "" : keys5(0) = ""
        ary(0) = ""
        ' On failure the exception is rethrown, so the caller either gets True or an exception,
        ' never False.
        DJOK2215 = False

        Try

            ' Code page 932 is Shift-JIS, so the file is written in that encoding while all
            ' padding below counts characters, not bytes.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            cSW = New StreamWriter(gPATH, False, enc)

            ' JISYFDW is indexed as (field, row), so i walks rows 0 through OUTCNT inclusive; with
            ' OUTCNT = -1 the loop body never runs.
            For i As Integer = 0 To OUTCNT
                ' strS1 to strS4 join consecutive fields from 77 upward: strS1 ends at 144, strS2
                ' and strS4 at 134, and strS3 at 125. All four are built for every row, though
                ' only one is used.
                Dim strS1 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i) & JISYFDW(140, i) & JISYFDW(141, i) & JISYFDW(142, i) & JISYFDW(143, i) & JISYFDW(144, i)
                Dim strS2 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i)
                Dim strS3 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i)
                Dim strS4 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i)
                ' Padding only lengthens: a 900-character tail gets 24 spaces to reach 924, while
                ' a longer tail is kept as is.
                If strS1.Length < 924 Then
                    strS1 = strS1 & New String(" ", 924 - strS1.Length)
                End If
                If strS2.Length < 924 Then
                    strS2 = strS2 & New String(" ", 924 - strS2.Length)
                End If
                If strS3.Length < 924 Then
                    strS3 = strS3 & New String(" ", 924 - strS3.Length)
                End If
                If strS4.Length < 924 Then
                    strS4 = strS4 & New String(" ", 924 - strS4.Length)
                End If
                wRecord = ""
                wRecord = wRecord & JISYFDW(0, i)
                wRecord = wRecord & JISYFDW(1, i)
                wRecord = wRecord & JISYFDW(2, i)
                wRecord = wRecord & JISYFDW(3, i)
                wRecord = wRecord & JISYFDW(4, i)
                wRecord = wRecord & JISYFDW(5, i)
                ' With six header fields followed by 84 spaces and a 924-character tail, a line is
                ' 1008 characters plus the header fields' own length.
                wRecord = wRecord & New String(" ", 84)
                ' Only the codes "01" to "04" add a tail; any other value in field 3 leaves the
                ' line with just the header and filler.
                Select Case JISYFDW(3, i)
                    Case "01"
                        wRecord = wRecord & strS1
                    Case "02"
                        wRecord = wRecord & strS2
                    Case "03"
                        wRecord = wRecord & strS3
                    Case "04"
                        wRecord = wRecord & strS4
                End Select
                ' The CRLF is part of the stored string, so the sorted lines are written back to
                ' back with no extra separator.
                wRecord = wRecord & vbCrLf
                ' ReDim Preserve grows each array by one per row, keeping earlier entries so keys
                ' and records stay aligned by index.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)
                ' keys4 and keys5 are never filled here, so their new elements stay Nothing and
                ' add nothing when concatenated below.
                keys1(i) = JISYFDW(1, i)
                keys2(i) = JISYFDW(2, i)
                keys3(i) = JISYFDW(3, i)
                ary(i) = wRecord
            Next
            ' keys0(i) begins as Nothing for rows after 0, which VB's & treats as empty, so the
            ' key becomes fields 1, 2 and 3 joined; for example "A", "B" and "01" give "AB01".
            For i As Integer = 0 To OUTCNT
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next
            ' Sorting keys0 also moves the matching ary elements, so the lines are written in key
            ' order rather than row order.
            Array.Sort(keys0, ary)

            '出力
            For i As Integer = 0 To OUTCNT
                ' A line holds at least its CRLF, so this test only skips empty elements.
                If ary(i) <> "" Then
                    cSW.Write(ary(i))
                End If
            Next
            ' The Finally block closes cSW again, which also covers the error path.
            cSW.Close()

        Catch ex As Exception
            ' Wrapping prefixes the method name to the message and keeps the original as
            ' InnerException.
            Throw New Exception("DJOK2215 " & ex.Message, ex)
        Finally
            ' A writer left open would keep the file locked, and File.Delete below could then
            ' fail.
            If cSW IsNot Nothing Then
                cSW.Close()
            End If
            ' This runs even when an exception is thrown. With no rows the empty file is deleted.
            ' Otherwise JISCNT grows by OUTCNT + 1, the number of rows.
            If OUTCNT = -1 And File.Exists(gPATH) = True Then
                File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If rDataReader IsNot Nothing Then
                rDataReader.Dispose()
            End If
        End Try
        ' Reached only when the Try block completes, because the Catch always throws.
        DJOK2215 = True
    End Function
End Class
