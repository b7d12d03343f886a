' Reads fixed-width records from Japanese code page 932 text files into two two-dimensional string
' tables, and writes one of those tables to the JISK04B database table. Each loader reads the
' whole file and splits it on CRLF. It grows its table by one column per stored line, with rows 0
' to 200 as field slots, and clears each new column to empty strings. It then cuts fields by
' position and strips commas, quotes and semicolons, and on any exception shrinks the table back
' to its size before the call. Loads append, so several files can be stacked before writing.
' DJIK04040B2 must run after DJIK04040B has filled JISK04BW1: it keeps records whose year lies in
' the given range, checks each insurer code through ワーク有, and tries an UPDATE by check key before
' falling back to an INSERT, with 数値項目 checking every number placed in the SQL.
Partial Public Class FPDCLASSjH30

    '   JIS様式番号　４　質問　
    Public Function DJIALL13(ByVal gFILE As String) As Boolean
        ' Loads one fixed-width file into JISYFDW2 by character positions (PadNameField first makes
        ' the 84-byte name field 84 characters, so they match the byte layout), appending after earlier
        ' loads. Returns True only when at least one line was stored.
        Dim dataAll As String()
        Dim dataLine As String = ""
        Dim 開始位置 As Integer
        Dim 件数 As Integer
        Dim Ｌ件数 As Integer

        DJIALL13 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If System.IO.File.Exists(gFILE) = False Then
                DJIALL13 = False
                Exit Function
            End If
            ' The file is read whole with code page 932 and the reader is closed before parsing,
            ' so every offset below counts characters of this decoded text.
            Dim Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim SR As New System.IO.StreamReader(gFILE, Enc)
            Dim dataWK As String = SR.ReadToEnd()
            開始位置 = 0
            Ｌ件数 = -1
            SR.Close()
            ' Lines are split on CRLF only, so a file using bare LF endings comes through as a
            ' single line.
            dataAll = Split(dataWK, vbCrLf)

            If JISYFDW2 Is Nothing Then
                ' A new table gets one column per CRLF: "A<CRLF>B<CRLF>" splits into three items
                ' and gets columns 0 and 1. Columns left unused by blank lines are trimmed after
                ' the loop.
                ReDim JISYFDW2(200, dataAll.Length - 2)
                wKEEP = -1
                開始位置 = 0

            Else
                開始位置 = JISYFDW2.GetLength(1)
                ' Only the second dimension grows, the only one ReDim Preserve may change. With 5
                ' existing columns and a file that splits into 4 items, the upper bound becomes 5
                ' - 1 + 3 = 7, and the new records go to columns 5 to 7.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + dataAll.Length - 1)
                ' Keeping the old column count lets the Catch block cut the table back to exactly
                ' the records that were there before.
                wKEEP = 開始位置
            End If
            For 件数 = 0 To dataAll.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If dataAll(件数) = "" Then Continue For
                dataLine = dataAll(件数)
                dataLine = PadNameField(dataLine, Enc)
                Ｌ件数 = Ｌ件数 + 1

                ' New array slots start as Nothing. This loop sets all 201 slots of the column to
                ' "", so rows that no field fills (row 7 and rows 76 to 200) read as empty
                ' strings, not Nothing.
                For 繰り返し = 0 To JISYFDW2.GetLength(0) - 1
                    JISYFDW2(繰り返し, Ｌ件数 + 開始位置) = ""
                Next

                ' Each line must be at least 984 characters (971 + 13). A shorter line throws and
                ' the method returns False, and the table is put back as it was before the call.
                JISYFDW2(0, Ｌ件数 + 開始位置) = dataLine.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                ' Each field is only TrimEnd-ed, so leading spaces are kept, and then the
                ' characters , ' ; and " are removed. A field holding only spaces or those
                ' characters becomes "".
                JISYFDW2(1, Ｌ件数 + 開始位置) = dataLine.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(2, Ｌ件数 + 開始位置) = dataLine.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(3, Ｌ件数 + 開始位置) = dataLine.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(4, Ｌ件数 + 開始位置) = dataLine.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(5, Ｌ件数 + 開始位置) = dataLine.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(6, Ｌ件数 + 開始位置) = dataLine.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                ' Row 7 is skipped, so from here row r reads the 13-character field at 100 + 13 *
                ' (r - 8). For row 40 that is 100 + 13 * 32 = 516, matching the assignment for row
                ' 40 below.
                JISYFDW2(8, Ｌ件数 + 開始位置) = dataLine.Substring(100, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(9, Ｌ件数 + 開始位置) = dataLine.Substring(113, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(10, Ｌ件数 + 開始位置) = dataLine.Substring(126, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(11, Ｌ件数 + 開始位置) = dataLine.Substring(139, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(12, Ｌ件数 + 開始位置) = dataLine.Substring(152, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(13, Ｌ件数 + 開始位置) = dataLine.Substring(165, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(14, Ｌ件数 + 開始位置) = dataLine.Substring(178, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(15, Ｌ件数 + 開始位置) = dataLine.Substring(191, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(16, Ｌ件数 + 開始位置) = dataLine.Substring(204, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(17, Ｌ件数 + 開始位置) = dataLine.Substring(217, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(18, Ｌ件数 + 開始位置) = dataLine.Substring(230, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(19, Ｌ件数 + 開始位置) = dataLine.Substring(243, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(20, Ｌ件数 + 開始位置) = dataLine.Substring(256, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(21, Ｌ件数 + 開始位置) = dataLine.Substring(269, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(22, Ｌ件数 + 開始位置) = dataLine.Substring(282, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(23, Ｌ件数 + 開始位置) = dataLine.Substring(295, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(24, Ｌ件数 + 開始位置) = dataLine.Substring(308, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(25, Ｌ件数 + 開始位置) = dataLine.Substring(321, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(26, Ｌ件数 + 開始位置) = dataLine.Substring(334, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(27, Ｌ件数 + 開始位置) = dataLine.Substring(347, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(28, Ｌ件数 + 開始位置) = dataLine.Substring(360, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(29, Ｌ件数 + 開始位置) = dataLine.Substring(373, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(30, Ｌ件数 + 開始位置) = dataLine.Substring(386, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(31, Ｌ件数 + 開始位置) = dataLine.Substring(399, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(32, Ｌ件数 + 開始位置) = dataLine.Substring(412, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(33, Ｌ件数 + 開始位置) = dataLine.Substring(425, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(34, Ｌ件数 + 開始位置) = dataLine.Substring(438, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(35, Ｌ件数 + 開始位置) = dataLine.Substring(451, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(36, Ｌ件数 + 開始位置) = dataLine.Substring(464, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(37, Ｌ件数 + 開始位置) = dataLine.Substring(477, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(38, Ｌ件数 + 開始位置) = dataLine.Substring(490, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(39, Ｌ件数 + 開始位置) = dataLine.Substring(503, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(40, Ｌ件数 + 開始位置) = dataLine.Substring(516, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(41, Ｌ件数 + 開始位置) = dataLine.Substring(529, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(42, Ｌ件数 + 開始位置) = dataLine.Substring(542, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(43, Ｌ件数 + 開始位置) = dataLine.Substring(555, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(44, Ｌ件数 + 開始位置) = dataLine.Substring(568, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(45, Ｌ件数 + 開始位置) = dataLine.Substring(581, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(46, Ｌ件数 + 開始位置) = dataLine.Substring(594, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(47, Ｌ件数 + 開始位置) = dataLine.Substring(607, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(48, Ｌ件数 + 開始位置) = dataLine.Substring(620, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(49, Ｌ件数 + 開始位置) = dataLine.Substring(633, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(50, Ｌ件数 + 開始位置) = dataLine.Substring(646, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(51, Ｌ件数 + 開始位置) = dataLine.Substring(659, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(52, Ｌ件数 + 開始位置) = dataLine.Substring(672, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(53, Ｌ件数 + 開始位置) = dataLine.Substring(685, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(54, Ｌ件数 + 開始位置) = dataLine.Substring(698, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(55, Ｌ件数 + 開始位置) = dataLine.Substring(711, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(56, Ｌ件数 + 開始位置) = dataLine.Substring(724, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(57, Ｌ件数 + 開始位置) = dataLine.Substring(737, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(58, Ｌ件数 + 開始位置) = dataLine.Substring(750, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(59, Ｌ件数 + 開始位置) = dataLine.Substring(763, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(60, Ｌ件数 + 開始位置) = dataLine.Substring(776, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(61, Ｌ件数 + 開始位置) = dataLine.Substring(789, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(62, Ｌ件数 + 開始位置) = dataLine.Substring(802, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(63, Ｌ件数 + 開始位置) = dataLine.Substring(815, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(64, Ｌ件数 + 開始位置) = dataLine.Substring(828, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(65, Ｌ件数 + 開始位置) = dataLine.Substring(841, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(66, Ｌ件数 + 開始位置) = dataLine.Substring(854, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(67, Ｌ件数 + 開始位置) = dataLine.Substring(867, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(68, Ｌ件数 + 開始位置) = dataLine.Substring(880, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(69, Ｌ件数 + 開始位置) = dataLine.Substring(893, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

                JISYFDW2(70, Ｌ件数 + 開始位置) = dataLine.Substring(906, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(71, Ｌ件数 + 開始位置) = dataLine.Substring(919, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(72, Ｌ件数 + 開始位置) = dataLine.Substring(932, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(73, Ｌ件数 + 開始位置) = dataLine.Substring(945, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISYFDW2(74, Ｌ件数 + 開始位置) = dataLine.Substring(958, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                ' This is the 68th 13-character field (rows 8 to 75), ending at position 983.
                JISYFDW2(75, Ｌ件数 + 開始位置) = dataLine.Substring(971, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
            Next
            ' Columns reserved for skipped blank lines are dropped, so that a later load appends
            ' right after the last record instead of after a gap.
            If 開始位置 + Ｌ件数 >= 0 Then ReDim Preserve JISYFDW2(200, 開始位置 + Ｌ件数)
            ' When no line was stored this returns False.
            If Ｌ件数 >= 0 Then
                DJIALL13 = True
            End If

        Catch ex As Exception
            If wKEEP = -1 Then
                ' A table created by this call is dropped entirely, so a failed first load leaves
                ' JISYFDW2 as Nothing, as it was before.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Preserve keeps the earlier records, while every column written by this call is
                ' discarded, including ones filled before the failing line. A file therefore loads
                ' completely or not at all.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIALL13 = False
        Finally

        End Try

    End Function


    ''' <summary>
    ''' Loads one fixed-width file into JISK04BW1 by byte positions, appending after earlier loads,
    ''' for DJIK04040B2 to write out. Unlike DJIALL13 it sizes the table exactly from a count of
    ''' non-empty lines, so no trimming is needed afterwards.
    ''' </summary>
    Public Function DJIK04040B(ByVal gFILE As String) As Boolean
        Dim dataAll As String()
        Dim dataLine As String = ""
        Dim 開始位置 As Integer
        Dim 件数 As Integer
        Dim Ｌ件数 As Integer
        ' Number of non-empty lines, which is exactly how many columns this call adds.
        Dim 加算数 As Integer

        DJIK04040B = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If System.IO.File.Exists(gFILE) = False Then
                DJIK04040B = False
                Exit Function
            End If
            Dim Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim SR As New System.IO.StreamReader(gFILE, Enc)
            Dim dataWK As String = SR.ReadToEnd()
            開始位置 = 0
            Ｌ件数 = -1
            SR.Close()

            dataAll = Split(dataWK, vbCrLf)

            '加算行数を調べる
            加算数 = 0
            ' Every non-empty line is counted, and the read loop below skips blank lines.
            For 件数 = 0 To dataAll.Length - 1
                If dataAll(件数) <> "" Then 加算数 = 加算数 + 1
            Next
            ' An empty or all-blank file counts as success here and leaves JISK04BW1 as it was,
            ' even when it is Nothing.
            If 加算数 = 0 Then
                DJIK04040B = True
                Exit Function
            End If

            If JISK04BW1 Is Nothing Then
                ' For example, a file with 3 non-empty lines creates columns 0 to 2.
                ReDim JISK04BW1(200, 加算数 - 1)
                wKEEP = -1
                開始位置 = 0

            Else
                開始位置 = JISK04BW1.GetLength(1)
                ' With 3 existing columns and 2 new lines the upper bound becomes 3 - 1 + 2 = 4,
                ' and the new records land in columns 3 and 4.
                ReDim Preserve JISK04BW1(200, JISK04BW1.GetLength(1) - 1 + 加算数)
                wKEEP = 開始位置
            End If
            For 件数 = 0 To dataAll.Length - 1
                If dataAll(件数) = "" Then Continue For
                dataLine = dataAll(件数)
                ' Each line is turned back into Shift_JIS bytes so the offsets below count bytes,
                ' not characters. A double-byte character takes two of a field's bytes, so the
                ' 84-byte field at 16 holds at most 42 such characters.
                Dim SjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
                Dim bytBuffer() As Byte = SjisEnc.GetBytes(dataLine)
                Ｌ件数 = Ｌ件数 + 1

                ' Rows not filled below (10 to 12, 15, 16 and 24 to 200) stay "" for this column.
                For 繰り返し = 0 To JISK04BW1.GetLength(0) - 1
                    JISK04BW1(繰り返し, Ｌ件数 + 開始位置) = ""
                Next

                ' Each line must be at least 256 bytes long. A shorter line makes GetString throw
                ' and the method returns False, and the table is put back as it was. Commas,
                ' quotes and semicolons are stripped from every field, so none of them reaches the
                ' SQL text built from these values.
                JISK04BW1(0, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ''都道府県コード

                JISK04BW1(1, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ''保健所等コード

                JISK04BW1(2, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ''実施主体コード

                JISK04BW1(3, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ''事業集計区分

                JISK04BW1(4, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ''レコード識別番号

                JISK04BW1(5, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 予備

                JISK04BW1(6, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ''予備

                ' From byte 100 the 13-byte fields lie side by side up to byte 255. They go to
                ' rows 7, 8, 9, 13, 14 and 17 to 23, not to consecutive rows.
                JISK04BW1(7, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 100, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '' J0011	20	21	演習の開催回数
                JISK04BW1(8, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 113, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '' J0012	20	22	被演習者数

                JISK04BW1(9, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 126, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '' J0041	20	41	NACS研修会の開催回数
                ' Rows 13 and 17 are the slots DJIK04040B2 reads for J0042 and J0062, so any
                ' change to these row numbers has to be made in both methods.
                JISK04BW1(13, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 139, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '' J0042	20	42	被研修者数(計)

                JISK04BW1(14, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 152, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '' J0061	20	61	主任研究者研修会の開催回数
                JISK04BW1(17, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 165, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '' J0062	20	62	被研修者数(計

                JISK04BW1(18, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 178, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '' J0071	20	71	男性料理講習会（調理・試食）の開催回数
                JISK04BW1(19, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 191, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '' J0072	20	72	被指導者数

                JISK04BW1(20, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 204, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '' J0081	20	81	生きがい料理教室の開催回数
                JISK04BW1(21, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 217, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '' J0082	20	82	実参加者数

                JISK04BW1(22, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 230, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '' J0101	20	101	アルコール専門教室(基礎編)の開催回数
                JISK04BW1(23, Ｌ件数 + 開始位置) = SjisEnc.GetString(bytBuffer, 243, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '' J0102	20	102	実参加者数


            Next

            ' Reached with at least one stored line whenever the count above was nonzero and no
            ' exception occurred.
            If Ｌ件数 >= 0 Then
                DJIK04040B = True
            End If

        Catch ex As Exception
            If wKEEP = -1 Then
                JISK04BW1 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Cuts the table back to its column count before this call, discarding every
                ' record this call wrote, so a file loads completely or not at all. The exception
                ' itself is not passed on; the caller only sees False.
                ReDim Preserve JISK04BW1(200, wKEEP - 1)
            End If
            DJIK04040B = False
        Finally

        End Try


    End Function

    ' UPDATE JISK04B
    Public Function DJIK04040B2(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes every record in JISK04BW1, including ones stacked by several loads, to JISK04B.
        ' It returns False only when nothing was loaded, and any failure is rethrown. Statements
        ' already executed before a failure are not rolled back by this method.
        Dim W_SQL As String = ""
        Dim J年度 As String
        Dim J集計区分 As String
        Dim Jｷｰ区分 As String
        Dim Jﾁｪｯｸｷｰ As String
        Dim 更新件数 As Integer

        DJIK04040B2 = False

        Try
            ' False here means DJIK04040B has not yet created the table.
            If JISK04BW1 Is Nothing Then
                DJIK04040B2 = False
                Exit Function
            End If

            ' Walks every column, so records from all earlier loads are written, in load order.
            For 繰り返し = 0 To JISK04BW1.GetLength(1) - 1

                ' Processing stops at the first column whose row 0 is Nothing or "", rather than
                ' skipping it, so no record after that column is written.
                If JISK04BW1(0, 繰り返し) Is Nothing Then Exit For
                If JISK04BW1(0, 繰り返し) = "" Then Exit For

                ' Row 0 is read as a year after 2000: "19" gives "20190101". A value Val cannot
                ' read gives 0 and so "20000101".
                J年度 = (Val(JISK04BW1(0, 繰り返し)) + 2000).ToString("0000") + "0101"
                ' Date.Parse yields a Date, which VB converts back into the String J年度 in the
                ' current culture's short date format. J年度 is therefore culture-formatted text,
                ' not "20190101".
                J年度 = Date.Parse(J年度.Substring(0, 4) & "/" & J年度.Substring(4, 2) & "/" & J年度.Substring(6, 2))
                ' This compares strings, not dates, so g開始年度 and g終了年度 must use the same culture
                ' format as J年度. For example, "2019/01/01" falls between "2018/04/01" and
                ' "2020/03/31" only because the formats match.
                If J年度 >= g開始年度 And J年度 <= g終了年度 Then

                    ' TCD in the key and in the row comes from the parameter, not from the record.
                    ' The record supplies only the year (row 0) and the insurer code (row 2).
                    J集計区分 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Jｷｰ区分 = "00"
                    ' For example, year 2019, prefecture "13" and insurer "101" give
                    ' "20190000001310100". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    Jﾁｪｯｸｷｰ = Date.Parse(J年度).ToString("yyyy") & "000000" & J集計区分 & Val(JISK04BW1(2, 繰り返し)).ToString("000") & Integer.Parse(Jｷｰ区分).ToString("00")

                    ' The record is written only when ワーク有 returns True for the insurer code with
                    ' these table, column and condition arguments; otherwise it is skipped
                    ' silently. 数値項目 throws here if the prefecture number is not numeric, which
                    ' ends the method.
                    If ワーク有(JISK04BW1(2, 繰り返し), "保険者マスタ", "HCD", "TCD=" & 数値項目(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " And SEL=1") = True Then

                        W_SQL = ""
                        ' An UPDATE keyed only on CHKKEY is tried first, and the INSERT below runs
                        ' only when it changes no row. Rerunning the same file therefore updates
                        ' rows inserted earlier with the same key instead of adding new ones.
                        W_SQL = W_SQL & "UPDATE JISK04B"
                        W_SQL = W_SQL & "   SET "
                        W_SQL = W_SQL & "NENDO = '" & J年度 & "'"
                        W_SQL = W_SQL & ",TUKI = null"
                        W_SQL = W_SQL & ",TCD = " & 数値項目(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        W_SQL = W_SQL & ",HCD = " & Val(JISK04BW1(2, 繰り返し)).ToString("000")
                        ' DIV is unquoted, so it is sent as a numeric literal, not as text.
                        W_SQL = W_SQL & ",DIV = 00"
                        W_SQL = W_SQL & ",CHKKEY = '" & Jﾁｪｯｸｷｰ & "'"

                        ' Each count goes in unquoted, exactly as 数値項目 returns it. A blank field
                        ' throws FormatException and aborts the method, so every mapped field of a
                        ' record in range must hold a number.
                        W_SQL = W_SQL & ",J0011 = " & 数値項目(JISK04BW1(7, 繰り返し))
                        W_SQL = W_SQL & ",J0012 = " & 数値項目(JISK04BW1(8, 繰り返し))
                        W_SQL = W_SQL & ",J0041 = " & 数値項目(JISK04BW1(9, 繰り返し))
                        W_SQL = W_SQL & ",J0042 = " & 数値項目(JISK04BW1(13, 繰り返し))
                        W_SQL = W_SQL & ",J0061 = " & 数値項目(JISK04BW1(14, 繰り返し))
                        W_SQL = W_SQL & ",J0062 = " & 数値項目(JISK04BW1(17, 繰り返し))

                        W_SQL = W_SQL & ",J0071 = " & 数値項目(JISK04BW1(18, 繰り返し))
                        W_SQL = W_SQL & ",J0072 = " & 数値項目(JISK04BW1(19, 繰り返し))
                        W_SQL = W_SQL & ",J0081 = " & 数値項目(JISK04BW1(20, 繰り返し))
                        W_SQL = W_SQL & ",J0082 = " & 数値項目(JISK04BW1(21, 繰り返し))
                        W_SQL = W_SQL & ",J0101 = " & 数値項目(JISK04BW1(22, 繰り返し))
                        W_SQL = W_SQL & ",J0102 = " & 数値項目(JISK04BW1(23, 繰り返し))

                        W_SQL = W_SQL & ",SEL = 0"
                        ' Date.Today is turned into text in the current culture's format, like
                        ' J年度, and sent quoted.
                        W_SQL = W_SQL & ",CDATE = '" & Date.Today & "'"
                        W_SQL = W_SQL & " WHERE "
                        W_SQL = W_SQL & "CHKKEY = '" & Jﾁｪｯｸｷｰ & "'"


                        更新件数 = dbj.ExecuteSql5(W_SQL)
                        ' A result of zero or fewer rows from the UPDATE means no row had this
                        ' CHKKEY, so the same values are inserted instead.
                        If 更新件数 <= 0 Then
                            W_SQL = ""
                            ' The column list and the Values list must stay in the same order:
                            ' NENDO, TUKI, TCD, HCD, DIV, CHKKEY, the twelve counts, SEL and
                            ' CDATE.
                            W_SQL = W_SQL & "Insert Into JISK04B"
                            W_SQL = W_SQL & "  ("
                            W_SQL = W_SQL & "NENDO"
                            W_SQL = W_SQL & ",TUKI"
                            W_SQL = W_SQL & ",TCD"
                            W_SQL = W_SQL & ",HCD"
                            W_SQL = W_SQL & ",DIV"
                            W_SQL = W_SQL & ",CHKKEY"
                            W_SQL = W_SQL & ",J0011"
                            W_SQL = W_SQL & ",J0012"
                            W_SQL = W_SQL & ",J0041"
                            W_SQL = W_SQL & ",J0042"
                            W_SQL = W_SQL & ",J0061"
                            W_SQL = W_SQL & ",J0062"

                            W_SQL = W_SQL & ",J0071"
                            W_SQL = W_SQL & ",J0072"
                            W_SQL = W_SQL & ",J0081"
                            W_SQL = W_SQL & ",J0082"
                            W_SQL = W_SQL & ",J0101"
                            W_SQL = W_SQL & ",J0102"

                            W_SQL = W_SQL & ",SEL"
                            W_SQL = W_SQL & ",CDATE"
                            W_SQL = W_SQL & ") Values  ("

                            W_SQL = W_SQL & " '" & J年度 & "'"
                            W_SQL = W_SQL & ", null"
                            W_SQL = W_SQL & "," & 数値項目(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            W_SQL = W_SQL & "," & Val(JISK04BW1(2, 繰り返し)).ToString("000")
                            W_SQL = W_SQL & "," & "00"
                            W_SQL = W_SQL & ",'" & Jﾁｪｯｸｷｰ & "'"

                            ' Same row-to-column mapping as the UPDATE: rows 7, 8, 9, 13, 14 and
                            ' 17 to 23 feed J0011 to J0102 in order.
                            W_SQL = W_SQL & "," & 数値項目(JISK04BW1(7, 繰り返し))
                            W_SQL = W_SQL & "," & 数値項目(JISK04BW1(8, 繰り返し))
                            W_SQL = W_SQL & "," & 数値項目(JISK04BW1(9, 繰り返し))
                            W_SQL = W_SQL & "," & 数値項目(JISK04BW1(13, 繰り返し))
                            W_SQL = W_SQL & "," & 数値項目(JISK04BW1(14, 繰り返し))
                            W_SQL = W_SQL & "," & 数値項目(JISK04BW1(17, 繰り返し))

                            W_SQL = W_SQL & "," & 数値項目(JISK04BW1(18, 繰り返し))
                            W_SQL = W_SQL & "," & 数値項目(JISK04BW1(19, 繰り返し))
                            W_SQL = W_SQL & "," & 数値項目(JISK04BW1(20, 繰り返し))
                            W_SQL = W_SQL & "," & 数値項目(JISK04BW1(21, 繰り返し))
                            W_SQL = W_SQL & "," & 数値項目(JISK04BW1(22, 繰り返し))
                            W_SQL = W_SQL & "," & 数値項目(JISK04BW1(23, 繰り返し))

                            W_SQL = W_SQL & "," & "0"
                            W_SQL = W_SQL & ", '" & Date.Today & "'"
                            W_SQL = W_SQL & ")"
                            更新件数 = dbj.ExecuteSql5(W_SQL)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Failures are rethrown with the method name prefixed and the original kept as the
            ' inner exception. Callers get an exception here rather than False.
            Throw New Exception("DJIK04040B2 " & ex.Message, ex)
        End Try

        ' Also reached when no record matched the year range or passed ワーク有.
        DJIK04040B2 = True

    End Function

    ' SQLの数値項目として使う値を確認する
    Private Shared Function 数値項目(ByVal value As String) As String
        ' Checks that a value is a plain decimal number before it is pasted unquoted into SQL. It
        ' returns the original text rather than the parsed number, so spaces and sign survive: "
        ' -12.5" passes and comes back as " -12.5".
        Dim 数値 As Decimal
        ' Only surrounding white space, a leading sign and a decimal point are allowed. Thousands
        ' separators, exponents, currency symbols and parentheses are rejected, so "1e3" and "(5)"
        ' throw.
        Dim 書式 As System.Globalization.NumberStyles = System.Globalization.NumberStyles.AllowLeadingWhite Or System.Globalization.NumberStyles.AllowTrailingWhite Or System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint
        ' InvariantCulture fixes the decimal point as "." whatever the machine's culture. Nothing,
        ' "" and all-space text fail and throw, as does a number beyond Decimal's range.
        If value Is Nothing OrElse Not Decimal.TryParse(value, 書式, System.Globalization.CultureInfo.InvariantCulture, 数値) Then
            Throw New FormatException("数値項目が不正です。")
        End If
        Return value
    End Function
End Class
