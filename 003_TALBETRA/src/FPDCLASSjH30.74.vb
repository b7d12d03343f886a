' Loads the fixed-width records of type "04" from a Shift-JIS text file into the shared
' two-dimensional table JISYFDW2, which holds one column per record and up to 201 text fields per
' column. The file is read whole and split on CRLF, then scanned twice: once to count the "04"
' lines, so the table can be grown once, and once to cut each line into fields at fixed character
' positions. New records are added after any already in the table. If anything throws, the table
' is put back to its size from before the call.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True when the file holds no "04" records or at least one was stored. Returns False
    ''' when the file is missing or any exception occurs.
    ''' </summary>
    Public Function DJIY0603204(ByVal gFILE As String) As Boolean
        ' False is the default result. Only the no-records path and the normal end of the method
        ' set True.
        DJIY0603204 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file returns False before the table is touched.
            If System.IO.File.Exists(gFILE) = False Then
                DJIY0603204 = False
                Exit Function
            End If

            Dim SAGYO_DATA() As String = Nothing
            Dim SAGYO_DATA_LINE As String = ""

            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim objReader As New System.IO.StreamReader(gFILE, enc)
            Dim DAT As String = objReader.ReadToEnd
            Dim YFDWMAX As Integer = 0
            Dim YFDWNOW As Integer = -1

            objReader.Close()

            ' A file that ends with CRLF gives a last empty element here. Both passes skip it.
            SAGYO_DATA = Split(DAT, vbCrLf)

            Dim YOYAKU_DATA_CNT As Integer = 0
            For i As Integer = 0 To SAGYO_DATA.Length - 1
                If SAGYO_DATA(i) = "" Then
                Else
                    ' A non-empty line shorter than 9 characters throws here. This happens before
                    ' the table is resized, so wKEEP is still -2 and the catch leaves the table
                    ' alone.
                    Dim DATAKBN As String = SAGYO_DATA(i).Substring(7, 2)
                    If DATAKBN = "04" Then
                        YOYAKU_DATA_CNT = YOYAKU_DATA_CNT + 1
                    End If
                End If
            Next

            ' With no "04" lines the method returns True and leaves the table unchanged.
            If YOYAKU_DATA_CNT = 0 Then
                DJIY0603204 = True ' データなし
                Exit Function

            End If


            ' Records are the last dimension because ReDim Preserve can only resize the last
            ' dimension of an array. The first dimension stays 0 to 200 on every path.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, YOYAKU_DATA_CNT - 1)
                wKEEP = -1
                YFDWMAX = 0
            Else
                ' YFDWMAX is the number of records already stored, and new records start at that
                ' column. For example, with 3 stored columns and 2 new records, the table becomes
                ' (200, 4), and the new records go to columns 3 and 4.
                YFDWMAX = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, YFDWMAX - 1 + YOYAKU_DATA_CNT)
                wKEEP = YFDWMAX
            End If

            For i As Integer = 0 To SAGYO_DATA.Length - 1
                If SAGYO_DATA(i) = "" Then
                    ' Empty lines are skipped, as in the counting pass.
                    Continue For
                End If
                SAGYO_DATA_LINE = SAGYO_DATA(i)
                If SAGYO_DATA_LINE.Substring(7, 2) = "04" Then

                    ' YFDWNOW starts at -1, so the first stored record gets offset 0. Its column
                    ' is YFDWNOW + YFDWMAX.
                    YFDWNOW = YFDWNOW + 1
                    ' All 201 slots of the new column are set to "". Slot 7 and slots 52 to 200
                    ' are never filled below, so they hold "" rather than Nothing.
                    For j As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(j, YFDWNOW + YFDWMAX) = ""
                    Next
                    ' Padding must come before any Substring below, because every later position
                    ' assumes the padded layout.
                    SAGYO_DATA_LINE = PadNameField(SAGYO_DATA_LINE, enc)
                    ' Fields 0 to 6 have trailing spaces trimmed and commas, apostrophes,
                    ' semicolons and double quotes removed. Fields from slot 8 onward only have
                    ' trailing spaces trimmed.
                    JISYFDW2(0, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Field 6 takes characters 16 to 99, and the fields that follow start at 100.
                    JISYFDW2(6, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Fields from here on sit side by side, each starting where the previous one
                    ' ends. For example, 100 + 10 = 110, and 110 + 13 = 123.
                    JISYFDW2(8, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(100, 10).TrimEnd
                    JISYFDW2(9, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(110, 13).TrimEnd
                    JISYFDW2(10, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(123, 13).TrimEnd
                    JISYFDW2(11, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(136, 13).TrimEnd
                    JISYFDW2(12, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(149, 13).TrimEnd
                    JISYFDW2(13, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(162, 13).TrimEnd
                    JISYFDW2(14, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(175, 13).TrimEnd
                    JISYFDW2(15, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(188, 10).TrimEnd
                    JISYFDW2(16, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(198, 13).TrimEnd
                    JISYFDW2(17, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(211, 13).TrimEnd
                    JISYFDW2(18, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(224, 13).TrimEnd
                    JISYFDW2(19, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(237, 13).TrimEnd
                    JISYFDW2(20, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(250, 13).TrimEnd
                    JISYFDW2(21, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(263, 13).TrimEnd
                    JISYFDW2(22, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(276, 10).TrimEnd
                    JISYFDW2(23, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(286, 13).TrimEnd
                    JISYFDW2(24, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(299, 13).TrimEnd
                    JISYFDW2(25, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(312, 13).TrimEnd
                    JISYFDW2(26, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(325, 13).TrimEnd
                    JISYFDW2(27, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(338, 13).TrimEnd
                    JISYFDW2(28, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(351, 13).TrimEnd
                    JISYFDW2(29, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(364, 13).TrimEnd
                    JISYFDW2(30, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(377, 13).TrimEnd
                    JISYFDW2(31, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(390, 13).TrimEnd
                    JISYFDW2(32, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(403, 13).TrimEnd
                    JISYFDW2(33, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(416, 13).TrimEnd
                    JISYFDW2(34, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(429, 13).TrimEnd
                    JISYFDW2(35, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(442, 13).TrimEnd
                    JISYFDW2(36, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(455, 13).TrimEnd
                    JISYFDW2(37, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(468, 13).TrimEnd
                    JISYFDW2(38, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(481, 13).TrimEnd
                    JISYFDW2(39, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(494, 13).TrimEnd
                    JISYFDW2(40, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(507, 13).TrimEnd
                    JISYFDW2(41, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(520, 13).TrimEnd
                    JISYFDW2(42, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(533, 13).TrimEnd
                    JISYFDW2(43, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(546, 13).TrimEnd
                    JISYFDW2(44, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(559, 13).TrimEnd
                    JISYFDW2(45, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(572, 13).TrimEnd
                    JISYFDW2(46, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(585, 11).TrimEnd
                    JISYFDW2(47, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(596, 13).TrimEnd
                    JISYFDW2(48, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(609, 13).TrimEnd
                    JISYFDW2(49, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(622, 11).TrimEnd
                    JISYFDW2(50, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(633, 13).TrimEnd
                    ' The last field ends at character 657. A shorter "04" line throws and returns
                    ' False, and the table is put back as it was before the call.
                    JISYFDW2(51, YFDWNOW + YFDWMAX) = SAGYO_DATA_LINE.Substring(646, 11).TrimEnd

                End If
            Next

            ' YFDWNOW is at least 0 here, since at least one "04" record was counted and stored.
            If YFDWNOW >= 0 Then
                ' A True result means at least one "04" record was added at the end of JISYFDW2.
                DJIY0603204 = True
                Exit Function
            End If

        Catch ex As Exception
            ' wKEEP says how to undo the growth. At -1 the table did not exist before this call,
            ' so it is cleared. At 0 or more the columns are cut back to that count, which drops
            ' any partly filled new records; for example, wKEEP = 3 gives (200, 2). At -2 the
            ' failure came before any resize, so nothing is changed.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' Every exception, including one from reading the file or from a short "04" line, ends
            ' with False.
            DJIY0603204 = False
        Finally
        End Try
    End Function
End Class
