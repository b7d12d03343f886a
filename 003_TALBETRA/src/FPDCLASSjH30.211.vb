' Two loaders read a fixed-width text file decoded as Shift-JIS and append one row per matching
' record to the class's two-dimensional JISYFDW2 table, whose first index is the field slot (0 to
' 200) and whose second is the row. DJIY0801F01 takes records whose characters 7 and 8 are "01",
' and DJIY0801F02 takes "02" and "04" records, which use another layout. Each makes a counting
' pass to size the table and grows it in place so earlier rows survive. A second pass then runs
' each matching record through PadNameField and cuts it into slots. Because both append to the
' same table, calling one after the other stacks their rows in call order, and a failed call
' shrinks the table back to its size before that call.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    '  学校診療行為
    '   DCヘッダーレコード
    '   DC一般健診、法定検診等記録特定項目
    '   DC一般健診、法定検診等記録公費(第１）レコード　又は　DC一般健診、法定検診等記録公費(第２）レコード
    '   DC一般健診、法定検診等記録公費(第３）レコード　又は　DC一般健診、法定検診等記録公費(第４）レコード
    '   DCフッターレコード


    Function DJIY0801F01(ByVal gFILE As String) As Boolean
        ' The function returns False for a missing file or any exception. It returns True when the
        ' file has no "01" record, leaving the table unchanged, or when every such record was
        ' stored.
        Dim ret As Boolean = False
        ' It stays -2 until the table is resized, so a failure in the counting pass leaves the
        ' table alone when the Catch runs.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file is a failure, unlike an existing file with no matching records, which
            ' is a success.
            If File.Exists(gFILE) = False Then
                ret = False
                Return ret
            End If
            Dim outDataBF As String() = Nothing
            Dim pLine As String = ""
            ' On .NET Core and later, code page 932 needs the code-pages encoding provider to be
            ' registered. Without it GetEncoding throws, and the function returns False.
            Dim uEncoding As System.Text.Encoding = Encoding.GetEncoding(932)
            Dim sr As New System.IO.StreamReader(gFILE, uEncoding)
            Dim strstr As String

            Dim ss1ROW As Integer = 0
            Dim ROW As Integer = -1
            ' The whole file is read and closed before parsing, so both passes work on the same
            ' in-memory lines.
            strstr = sr.ReadToEnd
            sr.Close()
            ' Only CRLF separates records. A lone LF stays inside a line, so an LF-only file
            ' becomes one long line, and only its characters 7 and 8 are tested.
            outDataBF = Split(strstr, vbCrLf)
            Dim CNT As Integer = 0
            ' The counting pass must test exactly what the fill pass tests, because the table gets
            ' CNT new rows and the fill pass writes one row per match. A non-empty line shorter
            ' than 9 characters throws here while wKEEP is still -2, so the table is not touched.
            For II As Integer = 0 To outDataBF.Length - 1
                If outDataBF(II) <> "" Then
                    Dim ssCOD As String
                    ssCOD = outDataBF(II).Substring(7, 2)
                    Select Case ssCOD
                        Case "01"
                            CNT = CNT + 1
                    End Select
                End If
            Next II
            ' Having no matching record is not an error. For example, a file holding only "02"
            ' records returns True and adds no rows.
            If CNT = 0 Then
                ret = True
                Return ret
            End If
            If JISYFDW2 Is Nothing Then
                ' The first load creates CNT rows of 201 slots each. Rows are the last dimension
                ' because ReDim Preserve can only change the last one.
                ReDim JISYFDW2(200, CNT - 1)
                wKEEP = -1
                ss1ROW = 0
            Else
                ' New rows go after the existing ones. For example, 5 existing rows and CNT = 3
                ' give ss1ROW = 5 and bounds (200, 7), so rows 5, 6 and 7 are filled.
                ss1ROW = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + CNT)
                ' The old row count is kept so that the Catch can cut the table back to exactly
                ' this size.
                wKEEP = ss1ROW
            End If
            For II As Integer = 0 To outDataBF.Length - 1
                If outDataBF(II) = "" Then
                    ' Empty lines are skipped, including the one a final CRLF leaves.
                    Continue For
                Else
                    pLine = outDataBF(II)
                End If
                ' Offsets count characters of the text decoded from code page 932 (Shift-JIS), not
                ' bytes, so a double-byte character takes one position here. A matching line
                ' shorter than 1002 characters makes Substring throw. The Catch then returns
                ' False and puts the table back as it was before the call.
                Dim code As String = pLine.Substring(7, 2)
                If code = "01" Then
                    ' ROW counts matches from 0 within this call, and adding ss1ROW shifts them
                    ' past the rows already present.
                    ROW = ROW + 1
                    ' All 201 slots are first set to "", so slots this layout never fills (7 and
                    ' 79 to 200) read as empty strings rather than Nothing.
                    For I As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(I, ROW + ss1ROW) = ""
                    Next
                    ' PadNameField runs before any slicing, so every offset below applies to its
                    ' result, not to the raw line. It receives the same encoding that decoded the
                    ' file.
                    pLine = PadNameField(pLine, uEncoding)
                    ' Slots 0 to 6 come from the first 100 characters. After trailing spaces are
                    ' trimmed, they lose every comma, apostrophe, semicolon and double quote.
                    ' Later slots are only trimmed, so they keep such characters.
                    JISYFDW2(0, ROW + ss1ROW) = pLine.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	レコード種別番号	データ元ファイルの行
                    JISYFDW2(1, ROW + ss1ROW) = pLine.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	診療識別	データ元ファイルの行
                    JISYFDW2(2, ROW + ss1ROW) = pLine.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	都道府県番号	データ元ファイルの行
                    JISYFDW2(3, ROW + ss1ROW) = pLine.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	更新識別	データ元ファイルの行
                    JISYFDW2(4, ROW + ss1ROW) = pLine.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	作成年月	データ元ファイルの行
                    JISYFDW2(5, ROW + ss1ROW) = pLine.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	作成者区分	データ元ファイルの行
                    JISYFDW2(6, ROW + ss1ROW) = pLine.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	公費請求種別	データ元ファイルの行
                    ' The 13 characters at offset 100 go to slot 78, so slot 7 keeps the empty
                    ' string in these rows.
                    JISYFDW2(78, ROW + ss1ROW) = pLine.Substring(100, 13).TrimEnd                   '	負担者番号	データ元ファイルの行
                    ' From offset 113 the record repeats seven groups of one 10-character field
                    ' followed by nine 13-character fields, 127 characters per group, filling
                    ' slots 8 to 77 ten at a time. For example, group 2 starts at 113 + 127 = 240
                    ' with slot 18, and group 7 starts at 875 with slot 68.
                    JISYFDW2(8, ROW + ss1ROW) = pLine.Substring(113, 10).TrimEnd                    '	カレントフィールド	データ元ファイルの行
                    JISYFDW2(9, ROW + ss1ROW) = pLine.Substring(123, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(10, ROW + ss1ROW) = pLine.Substring(136, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(11, ROW + ss1ROW) = pLine.Substring(149, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(12, ROW + ss1ROW) = pLine.Substring(162, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(13, ROW + ss1ROW) = pLine.Substring(175, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(14, ROW + ss1ROW) = pLine.Substring(188, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(15, ROW + ss1ROW) = pLine.Substring(201, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(16, ROW + ss1ROW) = pLine.Substring(214, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(17, ROW + ss1ROW) = pLine.Substring(227, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    ' This is the second group's 10-character field. Each group's first slot
                    ' number ends in 8 and holds 10 characters, and the other nine slots hold 13.
                    JISYFDW2(18, ROW + ss1ROW) = pLine.Substring(240, 10).TrimEnd                    '	カレントフィールド	データ元ファイルの行
                    JISYFDW2(19, ROW + ss1ROW) = pLine.Substring(250, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(20, ROW + ss1ROW) = pLine.Substring(263, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(21, ROW + ss1ROW) = pLine.Substring(276, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(22, ROW + ss1ROW) = pLine.Substring(289, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(23, ROW + ss1ROW) = pLine.Substring(302, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(24, ROW + ss1ROW) = pLine.Substring(315, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(25, ROW + ss1ROW) = pLine.Substring(328, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(26, ROW + ss1ROW) = pLine.Substring(341, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(27, ROW + ss1ROW) = pLine.Substring(354, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(28, ROW + ss1ROW) = pLine.Substring(367, 10).TrimEnd                    '	カレントフィールド	データ元ファイルの行
                    JISYFDW2(29, ROW + ss1ROW) = pLine.Substring(377, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(30, ROW + ss1ROW) = pLine.Substring(390, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(31, ROW + ss1ROW) = pLine.Substring(403, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(32, ROW + ss1ROW) = pLine.Substring(416, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(33, ROW + ss1ROW) = pLine.Substring(429, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(34, ROW + ss1ROW) = pLine.Substring(442, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(35, ROW + ss1ROW) = pLine.Substring(455, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(36, ROW + ss1ROW) = pLine.Substring(468, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(37, ROW + ss1ROW) = pLine.Substring(481, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(38, ROW + ss1ROW) = pLine.Substring(494, 10).TrimEnd                    '	カレントフィールド	データ元ファイルの行
                    JISYFDW2(39, ROW + ss1ROW) = pLine.Substring(504, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(40, ROW + ss1ROW) = pLine.Substring(517, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(41, ROW + ss1ROW) = pLine.Substring(530, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(42, ROW + ss1ROW) = pLine.Substring(543, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(43, ROW + ss1ROW) = pLine.Substring(556, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(44, ROW + ss1ROW) = pLine.Substring(569, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(45, ROW + ss1ROW) = pLine.Substring(582, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(46, ROW + ss1ROW) = pLine.Substring(595, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(47, ROW + ss1ROW) = pLine.Substring(608, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(48, ROW + ss1ROW) = pLine.Substring(621, 10).TrimEnd                    '	カレントフィールド	データ元ファイルの行
                    JISYFDW2(49, ROW + ss1ROW) = pLine.Substring(631, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(50, ROW + ss1ROW) = pLine.Substring(644, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(51, ROW + ss1ROW) = pLine.Substring(657, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(52, ROW + ss1ROW) = pLine.Substring(670, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(53, ROW + ss1ROW) = pLine.Substring(683, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(54, ROW + ss1ROW) = pLine.Substring(696, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(55, ROW + ss1ROW) = pLine.Substring(709, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(56, ROW + ss1ROW) = pLine.Substring(722, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(57, ROW + ss1ROW) = pLine.Substring(735, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(58, ROW + ss1ROW) = pLine.Substring(748, 10).TrimEnd                    '	カレントフィールド	データ元ファイルの行
                    JISYFDW2(59, ROW + ss1ROW) = pLine.Substring(758, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(60, ROW + ss1ROW) = pLine.Substring(771, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(61, ROW + ss1ROW) = pLine.Substring(784, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(62, ROW + ss1ROW) = pLine.Substring(797, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(63, ROW + ss1ROW) = pLine.Substring(810, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(64, ROW + ss1ROW) = pLine.Substring(823, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(65, ROW + ss1ROW) = pLine.Substring(836, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(66, ROW + ss1ROW) = pLine.Substring(849, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(67, ROW + ss1ROW) = pLine.Substring(862, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(68, ROW + ss1ROW) = pLine.Substring(875, 10).TrimEnd                    '	カレントフィールド	データ元ファイルの行
                    JISYFDW2(69, ROW + ss1ROW) = pLine.Substring(885, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(70, ROW + ss1ROW) = pLine.Substring(898, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(71, ROW + ss1ROW) = pLine.Substring(911, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(72, ROW + ss1ROW) = pLine.Substring(924, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(73, ROW + ss1ROW) = pLine.Substring(937, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(74, ROW + ss1ROW) = pLine.Substring(950, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(75, ROW + ss1ROW) = pLine.Substring(963, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(76, ROW + ss1ROW) = pLine.Substring(976, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    ' The last field is at 989 + 13 = 1002, which sets the minimum length given in
                    ' the comment above.
                    JISYFDW2(77, ROW + ss1ROW) = pLine.Substring(989, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                End If
            Next II
            ' When CNT > 0 and nothing throws, the fill pass finds the same CNT lines, so ROW ends
            ' at CNT - 1 and True means all of them were stored.
            If ROW >= 0 Then ret = True
        Catch ex As Exception
            ' To undo, a table this call created is dropped. A table it grew is cut back with
            ' ReDim Preserve to its wKEEP earlier rows, which keep their contents. For example,
            ' wKEEP = 5 gives bounds (200, 4).
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' The exception is neither rethrown nor logged, so the caller only sees False.
            ret = False
        Finally
        End Try
        Return ret

    End Function

    ''' <summary>
    ''' This runs the same two-pass append for records whose characters 7 and 8 are "02" or "04",
    ''' which share one layout. Its rows land after any rows already in the table, including rows
    ''' from an earlier DJIY0801F01 call on the same table.
    ''' </summary>
    Function DJIY0801F02(ByVal gFILE As String) As Boolean
        Dim ret As Boolean = False
        ' Here too the Catch reads it. At -2 the table is left alone, at -1 it is dropped, and any
        ' other value is the row count to restore.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' As in the "01" loader, a missing file returns False and an existing file with no
            ' matches returns True.
            If File.Exists(gFILE) = False Then
                ret = False
                Return ret
            End If
            Dim outDataBF As String() = Nothing
            Dim pLine As String = ""
            Dim uEncoding As System.Text.Encoding = Encoding.GetEncoding(932)
            ' The same Shift-JIS decoding and CRLF-only split apply, so offsets are character
            ' positions of the decoded text.
            Dim sr As New System.IO.StreamReader(gFILE, uEncoding)
            Dim strstr As String

            Dim ss1ROW As Integer = 0
            Dim ROW As Integer = -1
            strstr = sr.ReadToEnd
            sr.Close()
            outDataBF = Split(strstr, vbCrLf)
            Dim CNT As Integer = 0
            ' Both codes are counted together so the table grows once. For example, two "02"
            ' records and one "04" record give CNT = 3, stored in file order and not grouped by
            ' code.
            For II As Integer = 0 To outDataBF.Length - 1
                If outDataBF(II) <> "" Then
                    Dim ssCOD As String
                    ssCOD = outDataBF(II).Substring(7, 2)
                    Select Case ssCOD
                        Case "02", "04"
                            CNT = CNT + 1
                    End Select
                End If
            Next II
            ' A file holding only "01" records returns True here without changing the table.
            If CNT = 0 Then
                ret = True
                Return ret
            End If
            If JISYFDW2 Is Nothing Then
                ' When no table exists yet, this call creates it, and a failure later sets it back
                ' to Nothing.
                ReDim JISYFDW2(200, CNT - 1)
                wKEEP = -1
                ss1ROW = 0
            Else
                ' Appending works as in the "01" loader, and rows added by earlier calls keep
                ' their indices.
                ss1ROW = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + CNT)
                wKEEP = ss1ROW
            End If
            For II As Integer = 0 To outDataBF.Length - 1
                If outDataBF(II) = "" Then
                    Continue For
                Else
                    pLine = outDataBF(II)
                End If
                Dim code As String = pLine.Substring(7, 2)
                ' This test must name the same codes as the counting Select Case above, or the row
                ' count and the rows written would disagree.
                If code = "02" Or code = "04" Then
                    ROW = ROW + 1
                    ' Slots 7 and 46 to 200 keep the empty string for these rows.
                    For I As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(I, ROW + ss1ROW) = ""
                    Next
                    pLine = PadNameField(pLine, uEncoding)
                    ' As in the "01" loader, only slots 0 to 6 lose commas, apostrophes,
                    ' semicolons and double quotes.
                    JISYFDW2(0, ROW + ss1ROW) = pLine.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	レコード種別番号	データ元ファイルの行
                    JISYFDW2(1, ROW + ss1ROW) = pLine.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	診療識別	データ元ファイルの行
                    JISYFDW2(2, ROW + ss1ROW) = pLine.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	都道府県番号	データ元ファイルの行
                    JISYFDW2(3, ROW + ss1ROW) = pLine.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	更新識別	データ元ファイルの行
                    JISYFDW2(4, ROW + ss1ROW) = pLine.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	作成年月	データ元ファイルの行
                    JISYFDW2(5, ROW + ss1ROW) = pLine.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	作成者区分	データ元ファイルの行
                    JISYFDW2(6, ROW + ss1ROW) = pLine.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                          '	公費請求種別	データ元ファイルの行
                    ' After offset 100 the layout differs from the "01" record: a 10-character
                    ' field goes straight to slot 8. Through slot 27 each slot therefore starts 13
                    ' characters earlier than in DJIY0801F01, for example slot 9 at 110 instead of
                    ' 123.
                    JISYFDW2(8, ROW + ss1ROW) = pLine.Substring(100, 10).TrimEnd                    '	カレントフィールド	データ元ファイルの行
                    ' A matching line shorter than 588 characters throws. The function then
                    ' returns False, and the table is put back as it was before the call.
                    JISYFDW2(9, ROW + ss1ROW) = pLine.Substring(110, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(10, ROW + ss1ROW) = pLine.Substring(123, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(11, ROW + ss1ROW) = pLine.Substring(136, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(12, ROW + ss1ROW) = pLine.Substring(149, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(13, ROW + ss1ROW) = pLine.Substring(162, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(14, ROW + ss1ROW) = pLine.Substring(175, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(15, ROW + ss1ROW) = pLine.Substring(188, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(16, ROW + ss1ROW) = pLine.Substring(201, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(17, ROW + ss1ROW) = pLine.Substring(214, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    ' Slot 18 is the only other 10-character field. From offset 237 come 27
                    ' consecutive 13-character fields for slots 19 to 45, so slot 45 starts at 237
                    ' + 26 × 13 = 575 and ends at 588.
                    JISYFDW2(18, ROW + ss1ROW) = pLine.Substring(227, 10).TrimEnd                    '	カレントフィールド	データ元ファイルの行
                    JISYFDW2(19, ROW + ss1ROW) = pLine.Substring(237, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(20, ROW + ss1ROW) = pLine.Substring(250, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(21, ROW + ss1ROW) = pLine.Substring(263, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(22, ROW + ss1ROW) = pLine.Substring(276, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(23, ROW + ss1ROW) = pLine.Substring(289, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(24, ROW + ss1ROW) = pLine.Substring(302, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(25, ROW + ss1ROW) = pLine.Substring(315, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(26, ROW + ss1ROW) = pLine.Substring(328, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(27, ROW + ss1ROW) = pLine.Substring(341, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(28, ROW + ss1ROW) = pLine.Substring(354, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(29, ROW + ss1ROW) = pLine.Substring(367, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(30, ROW + ss1ROW) = pLine.Substring(380, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(31, ROW + ss1ROW) = pLine.Substring(393, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(32, ROW + ss1ROW) = pLine.Substring(406, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(33, ROW + ss1ROW) = pLine.Substring(419, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(34, ROW + ss1ROW) = pLine.Substring(432, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(35, ROW + ss1ROW) = pLine.Substring(445, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(36, ROW + ss1ROW) = pLine.Substring(458, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(37, ROW + ss1ROW) = pLine.Substring(471, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(38, ROW + ss1ROW) = pLine.Substring(484, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(39, ROW + ss1ROW) = pLine.Substring(497, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(40, ROW + ss1ROW) = pLine.Substring(510, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(41, ROW + ss1ROW) = pLine.Substring(523, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(42, ROW + ss1ROW) = pLine.Substring(536, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(43, ROW + ss1ROW) = pLine.Substring(549, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(44, ROW + ss1ROW) = pLine.Substring(562, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                    JISYFDW2(45, ROW + ss1ROW) = pLine.Substring(575, 13).TrimEnd                    '	診療行為名称コード	データ元ファイルの行
                End If
            Next II
            ' As above, reaching this line with CNT > 0 means every "02" and "04" record was
            ' stored.
            If ROW >= 0 Then ret = True
        Catch ex As Exception
            ' A failure removes only the rows this call added, so rows from an earlier DJIY0801F01
            ' call stay in place.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' The caller only sees False, and the exception is discarded.
            ret = False
        Finally
        End Try
        Return ret

    End Function

End Class
