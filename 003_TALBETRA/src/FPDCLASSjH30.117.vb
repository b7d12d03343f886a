' Reads a Shift-JIS file of fixed-width records and appends selected records, one row each, to the
' class's shared two-dimensional string table JISYFDW2. The first index of JISYFDW2 is the field
' (0 to 200) and the second is the record. DJIY0701F01 keeps records whose process code at
' character 7 is "01", and DJIY0701F02 keeps those with "02", "04" or "05". The two layouts differ
' in one way: the first has a 13-character field at position 100, stored in column 78, so every
' later position is 13 higher. Each method counts its matches, grows the table once, and then
' fills the new rows after PadNameField has realigned the name field. A failure shrinks the table
' back to its size before the call.
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' ＣＳＶファイルを配列にセット
    ''' </summary>
    ''' <param name="gFILE">対象ファイルの完全パス</param>
    ''' <returns>True=正常,False=異常</returns>
    ''' <remarks></remarks>
    Public Function DJIY0701F01(ByVal gFILE As String) As Boolean

        ' The result starts as False, so any exit that does not set it reports failure.
        DJIY0701F01 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns False before the table is touched.
            If IO.File.Exists(gFILE) = False Then
                '対象ファイルがない場合
                DJIY0701F01 = False
                Exit Function
            End If

            '対象ファイルを配列に格納

            Dim wl() As String = Nothing
            Dim wd As String = ""
            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim wenc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim wsr As New System.IO.StreamReader(gFILE, wenc)
            ' The whole file is read into one string, and the reader is closed before any parsing
            ' starts.
            Dim w1 As String = wsr.ReadToEnd()
            ' wg02 is the row where this call's records begin. wn2 is the zero-based index of the
            ' record being stored, so each record is written to row wn2 + wg02.
            Dim wg02 As Integer = 0
            Dim wn2 As Integer = -1
            Dim wcnt As Integer = 0

            wsr.Close()

            'レコード単位に分解
            wl = Strings.Split(w1, vbCrLf)

            'レコード数を求める
            For i = 0 To wl.Length - 1
                ' The count skips empty lines anywhere, as the store loop below does.
                If wl(i) <> "" Then
                    ' A non-empty line shorter than 9 characters throws here. wKEEP is still -2 at
                    ' this point, so the Catch leaves the table as it was and returns False.
                    Dim w02 As String = wl(i).Substring(7, 2) '処理区分
                    Select Case w02
                        Case "01" '追加
                            wcnt += 1
                    End Select
                End If
            Next
            ' A file with no matching record, including an empty file, counts as success and
            ' leaves the table untouched.
            If wcnt = 0 Then
                DJIY0701F01 = True
                Exit Function
            End If

            '配列にデータを格納
            If Me.JISYFDW2 Is Nothing Then
                ' The first bound of 200 gives each row 201 fields. The upper bound wcnt - 1 gives
                ' exactly wcnt rows.
                Me.JISYFDW2 = New String(200, wcnt - 1) {}
                wKEEP = -1
                wg02 = 0
            Else
                wg02 = Me.JISYFDW2.GetLength(1)
                ' ReDim Preserve can only change the last dimension, which is why records run
                ' along the second index. Example: with 3 existing rows and 2 matches, wg02 is 3,
                ' the new bound is 4, and the records land in rows 3 and 4.
                ReDim Preserve Me.JISYFDW2(200, Me.JISYFDW2.GetLength(1) - 1 + wcnt)
                wKEEP = wg02
            End If

            ' This second pass walks the lines in file order, so stored rows keep the order of the
            ' records in the file.
            For i = 0 To wl.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If wl(i) = "" Then Continue For
                wd = wl(i)
                ' This is the same test as the counting pass. Stored records therefore number
                ' exactly wcnt, and wn2 + wg02 stays within the grown bound.
                Dim w02 As String = wd.Substring(7, 2) '処理区分
                Select Case w02
                    Case "01" '追加
                        wn2 += 1
                        ' Padding must come before every Substring below. Without it, a name
                        ' holding double-byte characters would shift every later field to the
                        ' left.
                        wd = PadNameField(wd, wenc)

                        ' All 201 columns are set to "" first. Columns this layout never fills,
                        ' such as 7 and 79 to 200, then read as empty strings rather than Nothing.
                        For ii = 0 To Me.JISYFDW2.GetLength(0) - 1
                            Me.JISYFDW2(ii, wn2 + wg02) = ""
                        Next

                        ' In the first seven fields, commas, apostrophes, semicolons and double
                        ' quotes are removed after trailing spaces are trimmed. The later fields
                        ' are only trimmed.
                        Me.JISYFDW2(0, wn2 + wg02) = wd.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '交換区分
                        Me.JISYFDW2(1, wn2 + wg02) = wd.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '交換年月
                        Me.JISYFDW2(2, wn2 + wg02) = wd.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '交換報番号
                        Me.JISYFDW2(3, wn2 + wg02) = wd.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '処理区分
                        Me.JISYFDW2(4, wn2 + wg02) = wd.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '事業所（一連）番号
                        Me.JISYFDW2(5, wn2 + wg02) = wd.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '特別徴収義務者区分
                        Me.JISYFDW2(6, wn2 + wg02) = wd.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '事業所の名称並びに所在地
                        ' Only this layout has the 13-character field at 100, kept in column 78.
                        ' It pushes every following position 13 higher than in DJIY0701F02.
                        Me.JISYFDW2(78, wn2 + wg02) = wd.Substring(100, 13).TrimEnd() '従業員数　１月
                        ' From here the record repeats a 127-character group: a 10-character code
                        ' followed by nine 13-character amounts. Example: the code is at 113, the
                        ' amounts run from 123 to 239, and the next code is at 240 (113 + 127).
                        ' The code columns are 8, 18, ..., 68, each followed by its nine amount
                        ' columns.
                        Me.JISYFDW2(8, wn2 + wg02) = wd.Substring(113, 10).TrimEnd() 'コード
                        Me.JISYFDW2(9, wn2 + wg02) = wd.Substring(123, 13).TrimEnd() '４月　市町村民税額及び道府県民税額の総額
                        Me.JISYFDW2(10, wn2 + wg02) = wd.Substring(136, 13).TrimEnd() '４月　市町村民税
                        Me.JISYFDW2(11, wn2 + wg02) = wd.Substring(149, 13).TrimEnd() '４月　退職市町村民税額
                        Me.JISYFDW2(12, wn2 + wg02) = wd.Substring(162, 13).TrimEnd() '４月　道府県民税額(譲与額を含む)
                        Me.JISYFDW2(13, wn2 + wg02) = wd.Substring(175, 13).TrimEnd() '４月　退職道府県民税額(譲与額を含む)
                        Me.JISYFDW2(14, wn2 + wg02) = wd.Substring(188, 13).TrimEnd() '５月
                        Me.JISYFDW2(15, wn2 + wg02) = wd.Substring(201, 13).TrimEnd() '５月
                        Me.JISYFDW2(16, wn2 + wg02) = wd.Substring(214, 13).TrimEnd() '５月
                        Me.JISYFDW2(17, wn2 + wg02) = wd.Substring(227, 13).TrimEnd() '５月
                        ' This is the second group's code, 127 characters after the first.
                        Me.JISYFDW2(18, wn2 + wg02) = wd.Substring(240, 10).TrimEnd() 'コード
                        Me.JISYFDW2(19, wn2 + wg02) = wd.Substring(250, 13).TrimEnd() '６月
                        Me.JISYFDW2(20, wn2 + wg02) = wd.Substring(263, 13).TrimEnd() '６月
                        Me.JISYFDW2(21, wn2 + wg02) = wd.Substring(276, 13).TrimEnd() '６月
                        Me.JISYFDW2(22, wn2 + wg02) = wd.Substring(289, 13).TrimEnd() '６月
                        Me.JISYFDW2(23, wn2 + wg02) = wd.Substring(302, 13).TrimEnd() '６月
                        Me.JISYFDW2(24, wn2 + wg02) = wd.Substring(315, 13).TrimEnd() '７月
                        Me.JISYFDW2(25, wn2 + wg02) = wd.Substring(328, 13).TrimEnd() '７月
                        Me.JISYFDW2(26, wn2 + wg02) = wd.Substring(341, 13).TrimEnd() '７月
                        Me.JISYFDW2(27, wn2 + wg02) = wd.Substring(354, 13).TrimEnd() '７月
                        Me.JISYFDW2(28, wn2 + wg02) = wd.Substring(367, 10).TrimEnd() 'コード
                        Me.JISYFDW2(29, wn2 + wg02) = wd.Substring(377, 13).TrimEnd() '８月
                        Me.JISYFDW2(30, wn2 + wg02) = wd.Substring(390, 13).TrimEnd() '８月
                        Me.JISYFDW2(31, wn2 + wg02) = wd.Substring(403, 13).TrimEnd() '８月
                        Me.JISYFDW2(32, wn2 + wg02) = wd.Substring(416, 13).TrimEnd() '８月
                        Me.JISYFDW2(33, wn2 + wg02) = wd.Substring(429, 13).TrimEnd() '８月
                        Me.JISYFDW2(34, wn2 + wg02) = wd.Substring(442, 13).TrimEnd() '９月
                        Me.JISYFDW2(35, wn2 + wg02) = wd.Substring(455, 13).TrimEnd() '９月
                        Me.JISYFDW2(36, wn2 + wg02) = wd.Substring(468, 13).TrimEnd() '９月
                        Me.JISYFDW2(37, wn2 + wg02) = wd.Substring(481, 13).TrimEnd() '９月
                        Me.JISYFDW2(38, wn2 + wg02) = wd.Substring(494, 10).TrimEnd() 'コード
                        Me.JISYFDW2(39, wn2 + wg02) = wd.Substring(504, 13).TrimEnd() '１０月
                        Me.JISYFDW2(40, wn2 + wg02) = wd.Substring(517, 13).TrimEnd() '１０月
                        Me.JISYFDW2(41, wn2 + wg02) = wd.Substring(530, 13).TrimEnd() '１０月
                        Me.JISYFDW2(42, wn2 + wg02) = wd.Substring(543, 13).TrimEnd() '１０月
                        Me.JISYFDW2(43, wn2 + wg02) = wd.Substring(556, 13).TrimEnd() '１０月
                        Me.JISYFDW2(44, wn2 + wg02) = wd.Substring(569, 13).TrimEnd() '１１月
                        Me.JISYFDW2(45, wn2 + wg02) = wd.Substring(582, 13).TrimEnd() '１１月
                        Me.JISYFDW2(46, wn2 + wg02) = wd.Substring(595, 13).TrimEnd() '１１月
                        Me.JISYFDW2(47, wn2 + wg02) = wd.Substring(608, 13).TrimEnd() '１１月
                        Me.JISYFDW2(48, wn2 + wg02) = wd.Substring(621, 10).TrimEnd() 'コード
                        Me.JISYFDW2(49, wn2 + wg02) = wd.Substring(631, 13).TrimEnd() '１２月
                        Me.JISYFDW2(50, wn2 + wg02) = wd.Substring(644, 13).TrimEnd() '１２月
                        Me.JISYFDW2(51, wn2 + wg02) = wd.Substring(657, 13).TrimEnd() '１２月
                        Me.JISYFDW2(52, wn2 + wg02) = wd.Substring(670, 13).TrimEnd() '１２月
                        Me.JISYFDW2(53, wn2 + wg02) = wd.Substring(683, 13).TrimEnd() '１２月
                        Me.JISYFDW2(54, wn2 + wg02) = wd.Substring(696, 13).TrimEnd() '１月
                        Me.JISYFDW2(55, wn2 + wg02) = wd.Substring(709, 13).TrimEnd() '１月
                        Me.JISYFDW2(56, wn2 + wg02) = wd.Substring(722, 13).TrimEnd() '１月
                        Me.JISYFDW2(57, wn2 + wg02) = wd.Substring(735, 13).TrimEnd() '１月
                        Me.JISYFDW2(58, wn2 + wg02) = wd.Substring(748, 10).TrimEnd() 'コード
                        Me.JISYFDW2(59, wn2 + wg02) = wd.Substring(758, 13).TrimEnd() '２月
                        Me.JISYFDW2(60, wn2 + wg02) = wd.Substring(771, 13).TrimEnd() '２月
                        Me.JISYFDW2(61, wn2 + wg02) = wd.Substring(784, 13).TrimEnd() '２月
                        Me.JISYFDW2(62, wn2 + wg02) = wd.Substring(797, 13).TrimEnd() '２月
                        Me.JISYFDW2(63, wn2 + wg02) = wd.Substring(810, 13).TrimEnd() '２月
                        Me.JISYFDW2(64, wn2 + wg02) = wd.Substring(823, 13).TrimEnd() '３月
                        Me.JISYFDW2(65, wn2 + wg02) = wd.Substring(836, 13).TrimEnd() '３月
                        Me.JISYFDW2(66, wn2 + wg02) = wd.Substring(849, 13).TrimEnd() '３月
                        Me.JISYFDW2(67, wn2 + wg02) = wd.Substring(862, 13).TrimEnd() '３月
                        Me.JISYFDW2(68, wn2 + wg02) = wd.Substring(875, 10).TrimEnd() 'コード
                        Me.JISYFDW2(69, wn2 + wg02) = wd.Substring(885, 13).TrimEnd()
                        Me.JISYFDW2(70, wn2 + wg02) = wd.Substring(898, 13).TrimEnd()
                        Me.JISYFDW2(71, wn2 + wg02) = wd.Substring(911, 13).TrimEnd()
                        Me.JISYFDW2(72, wn2 + wg02) = wd.Substring(924, 13).TrimEnd()
                        Me.JISYFDW2(73, wn2 + wg02) = wd.Substring(937, 13).TrimEnd()
                        Me.JISYFDW2(74, wn2 + wg02) = wd.Substring(950, 13).TrimEnd()
                        Me.JISYFDW2(75, wn2 + wg02) = wd.Substring(963, 13).TrimEnd()
                        Me.JISYFDW2(76, wn2 + wg02) = wd.Substring(976, 13).TrimEnd()
                        ' The last field ends at character 1002 (989 + 13). A shorter padded line
                        ' throws in Substring, and the whole call fails.
                        Me.JISYFDW2(77, wn2 + wg02) = wd.Substring(989, 13).TrimEnd()
                End Select
            Next
            ' Stays False if no record was stored.
            If wn2 >= 0 Then DJIY0701F01 = True
        Catch ex As Exception
            ' Any exception returns False, including one from Substring on a short line, and the
            ' table is put back as it was before the call.
            If wKEEP = -1 Then
                ' The table did not exist before this call, so it is set back to Nothing.
                Me.JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' This drops every row added by this call, including rows filled before the
                ' failure. Example: wKEEP 3 gives bound 2, which is three rows.
                ReDim Preserve Me.JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0701F01 = False
        Finally

        End Try

    End Function

    ''' <summary>
    ''' ＣＳＶファイルを配列にセット
    ''' </summary>
    ''' <param name="gFILE">対象ファイルの完全パス</param>
    ''' <returns>True=正常,False=異常</returns>
    ''' <remarks></remarks>
    Public Function DJIY0701F02(ByVal gFILE As String) As Boolean

        DJIY0701F02 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If IO.File.Exists(gFILE) = False Then
                '対象ファイルがない場合
                DJIY0701F02 = False
                Exit Function
            End If

            '対象ファイルを配列に格納

            Dim wl() As String = Nothing
            Dim wd As String = ""
            ' The file is read as Shift-JIS, as in DJIY0701F01, and each kept line is realigned by
            ' PadNameField before any field is cut.
            Dim wenc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim wsr As New System.IO.StreamReader(gFILE, wenc)
            Dim w1 As String = wsr.ReadToEnd()
            Dim wg02 As Integer = 0
            Dim wn2 As Integer = -1
            Dim wcnt As Integer = 0

            wsr.Close()

            'レコード単位に分解
            wl = Strings.Split(w1, vbCrLf)

            'レコード数を求める
            For i = 0 To wl.Length - 1
                If wl(i) <> "" Then
                    ' Three process codes are accepted. The store pass below must test the same
                    ' set, or rows would be left unfilled or the row index would run past the
                    ' grown bound.
                    Dim w02 As String = wl(i).Substring(7, 2) '処理区分
                    Select Case w02
                        Case "02", "04", "05"
                            wcnt += 1
                    End Select
                End If
            Next
            ' With no "02", "04" or "05" record, the call succeeds without changing the table.
            If wcnt = 0 Then
                DJIY0701F02 = True
                Exit Function
            End If

            '配列にデータを格納
            If Me.JISYFDW2 Is Nothing Then
                Me.JISYFDW2 = New String(200, wcnt - 1) {}
                wKEEP = -1
                wg02 = 0
            Else
                wg02 = Me.JISYFDW2.GetLength(1)
                ' Rows are appended after any rows already present, for example rows added by an
                ' earlier DJIY0701F01 call.
                ReDim Preserve Me.JISYFDW2(200, Me.JISYFDW2.GetLength(1) - 1 + wcnt)
                wKEEP = wg02
            End If

            For i = 0 To wl.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If wl(i) = "" Then Continue For
                wd = wl(i)
                Dim w02 As String = wd.Substring(7, 2) '処理区分
                Select Case w02
                    ' This must match the counting pass above, so that exactly wcnt rows are
                    ' filled.
                    Case "02", "04", "05"
                        wn2 += 1
                        wd = PadNameField(wd, wenc)

                        For ii = 0 To Me.JISYFDW2.GetLength(0) - 1
                            Me.JISYFDW2(ii, wn2 + wg02) = ""
                        Next

                        Me.JISYFDW2(0, wn2 + wg02) = wd.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '交換区分
                        Me.JISYFDW2(1, wn2 + wg02) = wd.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '交換年月
                        Me.JISYFDW2(2, wn2 + wg02) = wd.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '交換報番号
                        ' Column 3 keeps the matched process code, so rows from "02", "04" and
                        ' "05" records can still be told apart in the table.
                        Me.JISYFDW2(3, wn2 + wg02) = wd.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '処理区分
                        Me.JISYFDW2(4, wn2 + wg02) = wd.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '事業所（一連）番号
                        Me.JISYFDW2(5, wn2 + wg02) = wd.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '特別徴収義務者区分
                        Me.JISYFDW2(6, wn2 + wg02) = wd.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '事業所の名称並びに所在地
                        ' This layout has no field at 100, so the first code starts at 100. Every
                        ' group sits 13 characters earlier than in DJIY0701F01, with codes at 100,
                        ' 227, 354, 481, 608, 735 and 862.
                        Me.JISYFDW2(8, wn2 + wg02) = wd.Substring(100, 10).TrimEnd() 'コード
                        Me.JISYFDW2(9, wn2 + wg02) = wd.Substring(110, 13).TrimEnd() '４月　市町村民税額及び都道府県民税額の総額
                        Me.JISYFDW2(10, wn2 + wg02) = wd.Substring(123, 13).TrimEnd() '４月　市町村民税
                        Me.JISYFDW2(11, wn2 + wg02) = wd.Substring(136, 13).TrimEnd() '４月　退職市町村民税額
                        Me.JISYFDW2(12, wn2 + wg02) = wd.Substring(149, 13).TrimEnd() '４月　都道府県民税額(譲与額を含む)
                        Me.JISYFDW2(13, wn2 + wg02) = wd.Substring(162, 13).TrimEnd() '４月　退職都道府県民税額(譲与額を含む)
                        Me.JISYFDW2(14, wn2 + wg02) = wd.Substring(175, 13).TrimEnd()
                        Me.JISYFDW2(15, wn2 + wg02) = wd.Substring(188, 13).TrimEnd()
                        Me.JISYFDW2(16, wn2 + wg02) = wd.Substring(201, 13).TrimEnd()
                        Me.JISYFDW2(17, wn2 + wg02) = wd.Substring(214, 13).TrimEnd()
                        Me.JISYFDW2(18, wn2 + wg02) = wd.Substring(227, 10).TrimEnd()
                        Me.JISYFDW2(19, wn2 + wg02) = wd.Substring(237, 13).TrimEnd()
                        Me.JISYFDW2(20, wn2 + wg02) = wd.Substring(250, 13).TrimEnd()
                        Me.JISYFDW2(21, wn2 + wg02) = wd.Substring(263, 13).TrimEnd()
                        Me.JISYFDW2(22, wn2 + wg02) = wd.Substring(276, 13).TrimEnd()
                        Me.JISYFDW2(23, wn2 + wg02) = wd.Substring(289, 13).TrimEnd()
                        Me.JISYFDW2(24, wn2 + wg02) = wd.Substring(302, 13).TrimEnd()
                        Me.JISYFDW2(25, wn2 + wg02) = wd.Substring(315, 13).TrimEnd()
                        Me.JISYFDW2(26, wn2 + wg02) = wd.Substring(328, 13).TrimEnd()
                        Me.JISYFDW2(27, wn2 + wg02) = wd.Substring(341, 13).TrimEnd()
                        Me.JISYFDW2(28, wn2 + wg02) = wd.Substring(354, 10).TrimEnd()
                        Me.JISYFDW2(29, wn2 + wg02) = wd.Substring(364, 13).TrimEnd()
                        Me.JISYFDW2(30, wn2 + wg02) = wd.Substring(377, 13).TrimEnd()
                        Me.JISYFDW2(31, wn2 + wg02) = wd.Substring(390, 13).TrimEnd()
                        Me.JISYFDW2(32, wn2 + wg02) = wd.Substring(403, 13).TrimEnd()
                        Me.JISYFDW2(33, wn2 + wg02) = wd.Substring(416, 13).TrimEnd()
                        Me.JISYFDW2(34, wn2 + wg02) = wd.Substring(429, 13).TrimEnd()
                        Me.JISYFDW2(35, wn2 + wg02) = wd.Substring(442, 13).TrimEnd()
                        Me.JISYFDW2(36, wn2 + wg02) = wd.Substring(455, 13).TrimEnd()
                        Me.JISYFDW2(37, wn2 + wg02) = wd.Substring(468, 13).TrimEnd()
                        Me.JISYFDW2(38, wn2 + wg02) = wd.Substring(481, 10).TrimEnd()
                        Me.JISYFDW2(39, wn2 + wg02) = wd.Substring(491, 13).TrimEnd()
                        Me.JISYFDW2(40, wn2 + wg02) = wd.Substring(504, 13).TrimEnd()
                        Me.JISYFDW2(41, wn2 + wg02) = wd.Substring(517, 13).TrimEnd()
                        Me.JISYFDW2(42, wn2 + wg02) = wd.Substring(530, 13).TrimEnd()
                        Me.JISYFDW2(43, wn2 + wg02) = wd.Substring(543, 13).TrimEnd()
                        Me.JISYFDW2(44, wn2 + wg02) = wd.Substring(556, 13).TrimEnd()
                        Me.JISYFDW2(45, wn2 + wg02) = wd.Substring(569, 13).TrimEnd()
                        Me.JISYFDW2(46, wn2 + wg02) = wd.Substring(582, 13).TrimEnd()
                        Me.JISYFDW2(47, wn2 + wg02) = wd.Substring(595, 13).TrimEnd()
                        Me.JISYFDW2(48, wn2 + wg02) = wd.Substring(608, 10).TrimEnd() 'コード
                        Me.JISYFDW2(49, wn2 + wg02) = wd.Substring(618, 13).TrimEnd()
                        Me.JISYFDW2(50, wn2 + wg02) = wd.Substring(631, 13).TrimEnd()
                        Me.JISYFDW2(51, wn2 + wg02) = wd.Substring(644, 13).TrimEnd()
                        Me.JISYFDW2(52, wn2 + wg02) = wd.Substring(657, 13).TrimEnd()
                        Me.JISYFDW2(53, wn2 + wg02) = wd.Substring(670, 13).TrimEnd()
                        Me.JISYFDW2(54, wn2 + wg02) = wd.Substring(683, 13).TrimEnd()
                        Me.JISYFDW2(55, wn2 + wg02) = wd.Substring(696, 13).TrimEnd()
                        Me.JISYFDW2(56, wn2 + wg02) = wd.Substring(709, 13).TrimEnd()
                        Me.JISYFDW2(57, wn2 + wg02) = wd.Substring(722, 13).TrimEnd()
                        Me.JISYFDW2(58, wn2 + wg02) = wd.Substring(735, 10).TrimEnd() 'コード
                        Me.JISYFDW2(59, wn2 + wg02) = wd.Substring(745, 13).TrimEnd()
                        Me.JISYFDW2(60, wn2 + wg02) = wd.Substring(758, 13).TrimEnd()
                        Me.JISYFDW2(61, wn2 + wg02) = wd.Substring(771, 13).TrimEnd()
                        Me.JISYFDW2(62, wn2 + wg02) = wd.Substring(784, 13).TrimEnd()
                        Me.JISYFDW2(63, wn2 + wg02) = wd.Substring(797, 13).TrimEnd()
                        Me.JISYFDW2(64, wn2 + wg02) = wd.Substring(810, 13).TrimEnd()
                        Me.JISYFDW2(65, wn2 + wg02) = wd.Substring(823, 13).TrimEnd()
                        Me.JISYFDW2(66, wn2 + wg02) = wd.Substring(836, 13).TrimEnd()
                        Me.JISYFDW2(67, wn2 + wg02) = wd.Substring(849, 13).TrimEnd()
                        Me.JISYFDW2(68, wn2 + wg02) = wd.Substring(862, 10).TrimEnd() 'コード
                        Me.JISYFDW2(69, wn2 + wg02) = wd.Substring(872, 13).TrimEnd()
                        Me.JISYFDW2(70, wn2 + wg02) = wd.Substring(885, 13).TrimEnd()
                        Me.JISYFDW2(71, wn2 + wg02) = wd.Substring(898, 13).TrimEnd()
                        Me.JISYFDW2(72, wn2 + wg02) = wd.Substring(911, 13).TrimEnd()
                        Me.JISYFDW2(73, wn2 + wg02) = wd.Substring(924, 13).TrimEnd()
                        Me.JISYFDW2(74, wn2 + wg02) = wd.Substring(937, 13).TrimEnd()
                        Me.JISYFDW2(75, wn2 + wg02) = wd.Substring(950, 13).TrimEnd()
                        Me.JISYFDW2(76, wn2 + wg02) = wd.Substring(963, 13).TrimEnd()
                        ' The last field ends at character 989 (976 + 13). Columns 7 and 78 stay
                        ' "" in this layout.
                        Me.JISYFDW2(77, wn2 + wg02) = wd.Substring(976, 13).TrimEnd()
                End Select
            Next
            ' Stays False if no record was stored.
            If wn2 >= 0 Then DJIY0701F02 = True
        Catch ex As Exception
            ' Any exception returns False, and the table is put back as it was before the call.
            If wKEEP = -1 Then
                ' The table did not exist before this call, so it is set back to Nothing.
                Me.JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Shrinks the table back to its row count before the call, so a partly stored file
                ' leaves no rows behind.
                ReDim Preserve Me.JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0701F02 = False
        Finally

        End Try

    End Function

    ' Rebuilds a record so that the 84-byte name field occupies exactly 84 characters.
    Private Function PadNameField(ByVal gLINE As String, ByVal gENC As System.Text.Encoding) As String
        ' The line is turned back into bytes with the same encoding used to read the file, so byte
        ' offsets match the fixed layout.
        Dim wb() As Byte = gENC.GetBytes(gLINE)
        ' Bytes 0 to 15 and bytes 100 to the end are decoded unchanged, while bytes 16 to 99 are
        ' decoded and padded with spaces to 84 characters. Example: 42 double-byte characters take
        ' 84 bytes but decode to 42 characters, so 42 spaces are added and byte 100 lands at
        ' character 100. A line of fewer than 100 bytes makes GetString throw, which the caller's
        ' Catch handles.
        Return gENC.GetString(wb, 0, 16) & gENC.GetString(wb, 16, 84).PadRight(84) & gENC.GetString(wb, 100, wb.Length - 100)
    End Function


End Class
