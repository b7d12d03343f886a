' Three loaders read a fixed-width text file in code page 932 and append its records to the
' class-level two-dimensional string array JISYFDW2, one row per record and 201 string slots per
' row. Each loader picks records by the two characters at offset 7: DJIY0801F03 takes "03",
' DJIY0801F04 takes "05" and "07", and DJIY0801F05 takes "06" and "08". A first pass counts the
' matching records, the array then grows once, and a second pass slices each record into slots.
' All three write the same array after its existing rows, so calling them in sequence stacks their
' records in call order. Any exception puts the array back to its row count before that call and
' returns False.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Text


Partial Public Class FPDCLASSjH30

    '10. JIS2000 (MF)
    Public Function DJIY0801F03(ByVal gFILE As String) As Boolean

        ' Reads gFILE and appends one JISYFDW2 row for each record coded "03". It returns True
        ' when rows were added or when the file holds no such record. It returns False when the
        ' file is missing or any step throws. The result starts as False so that every early exit
        ' reports failure unless it is set otherwise.
        DJIY0801F03 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ''対象ファイルがない場合
            If System.IO.File.Exists(gFILE) = False Then
                ' A missing file gives False, while an existing file with no matching record gives
                ' True further down, so callers can tell the two cases apart. The array is
                ' untouched on both paths.
                DJIY0801F03 = False
                Exit Function
            End If

            Dim F As String() = Nothing
            Dim LINE As String = ""
            ' f_org becomes the first row index this call writes. f_now is the index of the
            ' current record among this call's records and stays -1 until the first match, so
            ' f_now + f_org is always the target row.
            Dim f_org As Integer = 0
            Dim f_now As Integer = -1

            ' Code page 932 is the Japanese Shift_JIS encoding. The file is decoded with it, so
            ' every offset below counts decoded characters, not bytes.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            Dim objReader As New System.IO.StreamReader(gFILE, enc)
            Dim csvData As String
            ' The whole file is read into memory at once, and the reader is closed before parsing
            ' begins.
            csvData = objReader.ReadToEnd
            objReader.Close()
            ' Records are split only on CRLF pairs. A file with bare LF line ends stays one
            ' element, and a final CRLF leaves a trailing empty element.
            F = Split(csvData, vbCrLf)

            ''データ数
            Dim rCNT As Integer = 0
            ' This pass only counts matching records, so the array can be grown in one step
            ' instead of once per record.
            For r = 0 To F.Length - 1 Step 1
                If F(r) <> "" Then
                    ' Any non-empty line shorter than nine characters throws here. Because wKEEP
                    ' is still -2, the Catch returns False without touching the array.
                    Dim codex As String = F(r).Substring(7, 2)
                    If codex = "03" Then
                        rCNT = rCNT + 1
                    End If
                End If
            Next
            ''データがない場合
            If rCNT = 0 Then
                ' Nothing is appended, the array stays as it was, and the call still counts as
                ' success.
                DJIY0801F03 = True
                Exit Function
            End If

            ''配列の確保
            If JISYFDW2 Is Nothing Then
                ' A new array gets 201 slots (0 to 200) by rCNT rows. Rows run along the second
                ' dimension because ReDim Preserve can resize only the last dimension of a
                ' multidimensional array.
                ReDim JISYFDW2(200, rCNT - 1)
                wKEEP = -1
                f_org = 0
            Else
                ' An existing array gets the new rows after its current ones. Example: with 5 rows
                ' present and 3 matching records, f_org = 5, the array is resized to (200, 7), and
                ' this call fills rows 5, 6 and 7.
                f_org = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + rCNT)
                ' Keeping the old row count lets the Catch shrink the array back to exactly those
                ' rows.
                wKEEP = f_org
            End If

            ' This pass repeats the same test as the count, so it fills exactly rCNT rows in file
            ' order.
            For r = 0 To F.Length - 1 Step 1

                ' Empty lines are skipped, including the one a final CRLF leaves.
                If F(r) = "" Then Continue For
                LINE = F(r)
                Select Case LINE.Substring(7, 2)

                    '03
                    Case "03"
                        f_now = f_now + 1
                        ' All 201 slots of the new row are cleared first. ReDim leaves new
                        ' elements as Nothing, and this clearing makes the slots this layout never
                        ' writes (7 and 78 to 200) read as empty strings.
                        For r2 = 0 To JISYFDW2.GetLength(0) - 1 Step 1
                            JISYFDW2(r2, f_now + f_org) = ""
                        Next

                        ' Slicing works on the string PadNameField returns, not on the raw line,
                        ' so every offset below refers to that result.
                        LINE = PadNameField(LINE, enc)
                        ' Slots 0 to 6 are trimmed at the end and have commas, apostrophes,
                        ' semicolons and double quotes removed. Slot 7 is never assigned and stays
                        ' empty.
                        JISYFDW2(0, f_now + f_org) = LINE.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//帳票
                        JISYFDW2(1, f_now + f_org) = LINE.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//レコード
                        JISYFDW2(2, f_now + f_org) = LINE.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//行番号
                        JISYFDW2(3, f_now + f_org) = LINE.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//作成区分
                        JISYFDW2(4, f_now + f_org) = LINE.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//ログオン環境
                        JISYFDW2(5, f_now + f_org) = LINE.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//改行区分
                        JISYFDW2(6, f_now + f_org) = LINE.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//管理コメント
                        ' From offset 100 the body repeats a block seven times: one 10-character
                        ' field followed by nine 13-character fields, 127 characters per block,
                        ' filling slots 8 to 77. These slots are only trimmed at the end, with no
                        ' characters removed. Example: the second block starts at 100 + 127 = 227.
                        JISYFDW2(8, f_now + f_org) = LINE.Substring(100, 10).TrimEnd() '//調停調書番号
                        JISYFDW2(9, f_now + f_org) = LINE.Substring(110, 13).TrimEnd() '//紛争の要点
                        JISYFDW2(10, f_now + f_org) = LINE.Substring(123, 13).TrimEnd() '//解決の経過
                        JISYFDW2(11, f_now + f_org) = LINE.Substring(136, 13).TrimEnd() '//備考
                        JISYFDW2(12, f_now + f_org) = LINE.Substring(149, 13).TrimEnd() '//散逸の事情
                        JISYFDW2(13, f_now + f_org) = LINE.Substring(162, 13).TrimEnd() '//平成１９年の状況
                        JISYFDW2(14, f_now + f_org) = LINE.Substring(175, 13).TrimEnd() '//２０年保存簿冊
                        JISYFDW2(15, f_now + f_org) = LINE.Substring(188, 13).TrimEnd() '//２１年保存簿冊
                        JISYFDW2(16, f_now + f_org) = LINE.Substring(201, 13).TrimEnd() '//２２年保存簿冊
                        JISYFDW2(17, f_now + f_org) = LINE.Substring(214, 13).TrimEnd() '//２３年保存簿冊
                        JISYFDW2(18, f_now + f_org) = LINE.Substring(227, 10).TrimEnd() '//調停調書番号
                        JISYFDW2(19, f_now + f_org) = LINE.Substring(237, 13).TrimEnd() '//調停事件名
                        JISYFDW2(20, f_now + f_org) = LINE.Substring(250, 13).TrimEnd() '//解決の経過
                        JISYFDW2(21, f_now + f_org) = LINE.Substring(263, 13).TrimEnd() '//備考
                        JISYFDW2(22, f_now + f_org) = LINE.Substring(276, 13).TrimEnd() '//散逸の事情
                        JISYFDW2(23, f_now + f_org) = LINE.Substring(289, 13).TrimEnd() '//平成１９年の状況
                        JISYFDW2(24, f_now + f_org) = LINE.Substring(302, 13).TrimEnd() '//２０年保存簿冊
                        JISYFDW2(25, f_now + f_org) = LINE.Substring(315, 13).TrimEnd() '//２１年保存簿冊
                        JISYFDW2(26, f_now + f_org) = LINE.Substring(328, 13).TrimEnd() '//２２年保存簿冊
                        JISYFDW2(27, f_now + f_org) = LINE.Substring(341, 13).TrimEnd() '//２３年保存簿冊
                        JISYFDW2(28, f_now + f_org) = LINE.Substring(354, 10).TrimEnd() '//調停調書番号
                        JISYFDW2(29, f_now + f_org) = LINE.Substring(364, 13).TrimEnd() '//調停事件名
                        JISYFDW2(30, f_now + f_org) = LINE.Substring(377, 13).TrimEnd() '//解決の経過
                        JISYFDW2(31, f_now + f_org) = LINE.Substring(390, 13).TrimEnd() '//備考
                        JISYFDW2(32, f_now + f_org) = LINE.Substring(403, 13).TrimEnd() '//散逸の事情
                        JISYFDW2(33, f_now + f_org) = LINE.Substring(416, 13).TrimEnd() '//平成１９年の状況
                        JISYFDW2(34, f_now + f_org) = LINE.Substring(429, 13).TrimEnd() '//２０年保存簿冊
                        JISYFDW2(35, f_now + f_org) = LINE.Substring(442, 13).TrimEnd() '//２１年保存簿冊
                        JISYFDW2(36, f_now + f_org) = LINE.Substring(455, 13).TrimEnd() '//２２年保存簿冊
                        JISYFDW2(37, f_now + f_org) = LINE.Substring(468, 13).TrimEnd() '//２３年保存簿冊
                        JISYFDW2(38, f_now + f_org) = LINE.Substring(481, 10).TrimEnd() '//調停調書番号
                        JISYFDW2(39, f_now + f_org) = LINE.Substring(491, 13).TrimEnd() '//調停事件名
                        JISYFDW2(40, f_now + f_org) = LINE.Substring(504, 13).TrimEnd() '//解決の経過
                        JISYFDW2(41, f_now + f_org) = LINE.Substring(517, 13).TrimEnd() '//備考
                        JISYFDW2(42, f_now + f_org) = LINE.Substring(530, 13).TrimEnd() '//散逸の事情
                        JISYFDW2(43, f_now + f_org) = LINE.Substring(543, 13).TrimEnd() '//平成１９年の状況
                        JISYFDW2(44, f_now + f_org) = LINE.Substring(556, 13).TrimEnd() '//２０年保存簿冊
                        JISYFDW2(45, f_now + f_org) = LINE.Substring(569, 13).TrimEnd() '//２１年保存簿冊
                        JISYFDW2(46, f_now + f_org) = LINE.Substring(582, 13).TrimEnd() '//２２年保存簿冊
                        JISYFDW2(47, f_now + f_org) = LINE.Substring(595, 13).TrimEnd() '//２３年保存簿冊
                        JISYFDW2(48, f_now + f_org) = LINE.Substring(608, 10).TrimEnd() '//調停調書番号
                        JISYFDW2(49, f_now + f_org) = LINE.Substring(618, 13).TrimEnd() '//調停事件名
                        JISYFDW2(50, f_now + f_org) = LINE.Substring(631, 13).TrimEnd() '//解決の経過
                        JISYFDW2(51, f_now + f_org) = LINE.Substring(644, 13).TrimEnd() '//備考
                        JISYFDW2(52, f_now + f_org) = LINE.Substring(657, 13).TrimEnd() '//散逸の事情
                        JISYFDW2(53, f_now + f_org) = LINE.Substring(670, 13).TrimEnd() '//平成１９年の状況
                        JISYFDW2(54, f_now + f_org) = LINE.Substring(683, 13).TrimEnd() '//２０年保存簿冊
                        JISYFDW2(55, f_now + f_org) = LINE.Substring(696, 13).TrimEnd() '//２１年保存簿冊
                        JISYFDW2(56, f_now + f_org) = LINE.Substring(709, 13).TrimEnd() '//２２年保存簿冊
                        JISYFDW2(57, f_now + f_org) = LINE.Substring(722, 13).TrimEnd() '//２３年保存簿冊
                        JISYFDW2(58, f_now + f_org) = LINE.Substring(735, 10).TrimEnd() '//調停調書番号
                        JISYFDW2(59, f_now + f_org) = LINE.Substring(745, 13).TrimEnd() '//調停事件名
                        JISYFDW2(60, f_now + f_org) = LINE.Substring(758, 13).TrimEnd() '//解決の経過
                        JISYFDW2(61, f_now + f_org) = LINE.Substring(771, 13).TrimEnd() '//備考
                        JISYFDW2(62, f_now + f_org) = LINE.Substring(784, 13).TrimEnd() '//散逸の事情
                        JISYFDW2(63, f_now + f_org) = LINE.Substring(797, 13).TrimEnd() '//平成１９年の状況
                        JISYFDW2(64, f_now + f_org) = LINE.Substring(810, 13).TrimEnd() '//２０年保存簿冊
                        JISYFDW2(65, f_now + f_org) = LINE.Substring(823, 13).TrimEnd() '//２１年保存簿冊
                        JISYFDW2(66, f_now + f_org) = LINE.Substring(836, 13).TrimEnd() '//２２年保存簿冊
                        JISYFDW2(67, f_now + f_org) = LINE.Substring(849, 13).TrimEnd() '//２３年保存簿冊
                        JISYFDW2(68, f_now + f_org) = LINE.Substring(862, 10).TrimEnd() '//調停調書番号
                        JISYFDW2(69, f_now + f_org) = LINE.Substring(872, 13).TrimEnd() '//調停事件名
                        JISYFDW2(70, f_now + f_org) = LINE.Substring(885, 13).TrimEnd() '//解決の経過
                        JISYFDW2(71, f_now + f_org) = LINE.Substring(898, 13).TrimEnd() '//備考
                        JISYFDW2(72, f_now + f_org) = LINE.Substring(911, 13).TrimEnd() '//散逸の事情
                        JISYFDW2(73, f_now + f_org) = LINE.Substring(924, 13).TrimEnd() '//平成１９年の状況
                        JISYFDW2(74, f_now + f_org) = LINE.Substring(937, 13).TrimEnd() '//２０年保存簿冊
                        JISYFDW2(75, f_now + f_org) = LINE.Substring(950, 13).TrimEnd() '//２１年保存簿冊
                        JISYFDW2(76, f_now + f_org) = LINE.Substring(963, 13).TrimEnd() '//２２年保存簿冊
                        ' The last field ends at 976 + 13 = 989, so a matching record needs at
                        ' least 989 characters after PadNameField. A shorter one throws
                        ' ArgumentOutOfRangeException and triggers the rollback.
                        JISYFDW2(77, f_now + f_org) = LINE.Substring(976, 13).TrimEnd() '//２３年保存簿冊


                End Select

            Next

            ' Returns True only if at least one row was filled.
            If f_now >= 0 Then
                ' rCNT is above zero and both passes use the same test, so whenever the loop
                ' completes f_now equals rCNT - 1 and this branch is taken.
                DJIY0801F03 = True
            End If

        Catch ex As System.Exception
            ' Any failure ends up here, including a matching record shorter than its last field.
            ' The array is put back as it was before the call.
            If wKEEP = -1 Then
                ' The array did not exist before this call, so it is dropped entirely, including
                ' any rows already filled.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' The array shrinks back to the wKEEP rows that existed before, and rows 0 to
                ' wKEEP - 1 keep their contents. Example: wKEEP = 5 resizes it to (200, 4). With
                ' wKEEP = 0 the upper bound is -1, which leaves an array with no rows.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' The exception itself is discarded, so callers see only False.
            DJIY0801F03 = False
        Finally

        End Try
    End Function
    'JIS2000 (相続税)
    Public Function DJIY0801F04(ByVal gFILE As String) As Boolean

        ' This runs the same two-pass load as DJIY0801F03 but takes records coded "05" or "07" and
        ' maps them to a shorter layout ending at slot 70. A missing file gives False, no matching
        ' record gives True with the array unchanged, and any exception restores the array and
        ' gives False.
        DJIY0801F04 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ''対象ファイルがない場合
            If System.IO.File.Exists(gFILE) = False Then
                DJIY0801F04 = False
                Exit Function
            End If

            Dim F As String() = Nothing
            Dim LINE As String = ""
            Dim f_org As Integer = 0
            Dim f_now As Integer = -1

            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            Dim objReader As New System.IO.StreamReader(gFILE, enc)
            Dim csvData As String
            csvData = objReader.ReadToEnd
            objReader.Close()
            ' Splitting is on CRLF only, so an empty trailing element is skipped by both passes.
            F = Split(csvData, vbCrLf)

            ''データ数
            Dim rCNT As Integer = 0
            For r = 0 To F.Length - 1 Step 1
                If F(r) <> "" Then
                    ' A non-empty line under nine characters throws here, before the array is
                    ' touched.
                    Dim codex As String = F(r).Substring(7, 2)
                    ' Both codes count toward one total, so the array grows once for the two
                    ' record kinds together.
                    If codex = "05" OrElse codex = "07" Then
                        rCNT = rCNT + 1
                    End If
                End If
            Next
            ''データがない場合
            If rCNT = 0 Then
                DJIY0801F04 = True
                Exit Function
            End If

            ''配列の確保
            If JISYFDW2 Is Nothing Then
                ' The rows lie along the second dimension so that later calls can extend them with
                ' ReDim Preserve.
                ReDim JISYFDW2(200, rCNT - 1)
                wKEEP = -1
                f_org = 0
            Else
                ' The new rows go after the existing ones, and the old count is kept in wKEEP for
                ' rollback.
                f_org = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + rCNT)
                wKEEP = f_org
            End If

            For r = 0 To F.Length - 1 Step 1

                If F(r) = "" Then Continue For
                LINE = F(r)
                Select Case LINE.Substring(7, 2)
                    ' Records coded "05" and "07" share this layout and take rows in file order,
                    ' mixed as they appear.
                    Case "05", "07"
                        f_now = f_now + 1
                        ' Clearing makes slot 7 and slots 71 to 200, which this layout never
                        ' writes, hold empty strings instead of Nothing.
                        For r2 = 0 To JISYFDW2.GetLength(0) - 1 Step 1
                            JISYFDW2(r2, f_now + f_org) = ""
                        Next

                        ' The offsets below apply to the string PadNameField returns.
                        LINE = PadNameField(LINE, enc)
                        JISYFDW2(0, f_now + f_org) = LINE.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//帳票
                        JISYFDW2(1, f_now + f_org) = LINE.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//レコード
                        JISYFDW2(2, f_now + f_org) = LINE.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//行番号
                        JISYFDW2(3, f_now + f_org) = LINE.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//作成区分
                        JISYFDW2(4, f_now + f_org) = LINE.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//ログオン環境
                        JISYFDW2(5, f_now + f_org) = LINE.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//改行区分
                        JISYFDW2(6, f_now + f_org) = LINE.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//管理コメント
                        ' After the header, the body repeats a block seven times: one 10-character
                        ' field followed by eight 13-character fields, 114 characters per block,
                        ' filling slots 8 to 70. Example: the second block's 10-character field is
                        ' slot 17 at 100 + 114 = 214.
                        JISYFDW2(8, f_now + f_org) = LINE.Substring(100, 10).TrimEnd() '//調停調書番号
                        JISYFDW2(9, f_now + f_org) = LINE.Substring(110, 13).TrimEnd() '//紛争の要点
                        JISYFDW2(10, f_now + f_org) = LINE.Substring(123, 13).TrimEnd() '//解決の経過
                        JISYFDW2(11, f_now + f_org) = LINE.Substring(136, 13).TrimEnd() '//備考
                        JISYFDW2(12, f_now + f_org) = LINE.Substring(149, 13).TrimEnd() '//散逸の事情
                        JISYFDW2(13, f_now + f_org) = LINE.Substring(162, 13).TrimEnd() '//平成１９年の状況
                        JISYFDW2(14, f_now + f_org) = LINE.Substring(175, 13).TrimEnd() '//調停調書番号
                        JISYFDW2(15, f_now + f_org) = LINE.Substring(188, 13).TrimEnd() '//紛争の要点
                        JISYFDW2(16, f_now + f_org) = LINE.Substring(201, 13).TrimEnd() '//解決の経過
                        JISYFDW2(17, f_now + f_org) = LINE.Substring(214, 10).TrimEnd() '//備考
                        JISYFDW2(18, f_now + f_org) = LINE.Substring(224, 13).TrimEnd() '//散逸の事情
                        JISYFDW2(19, f_now + f_org) = LINE.Substring(237, 13).TrimEnd() '//平成１９年の状況
                        JISYFDW2(20, f_now + f_org) = LINE.Substring(250, 13).TrimEnd() '//２０年保存簿冊
                        JISYFDW2(21, f_now + f_org) = LINE.Substring(263, 13).TrimEnd() '//２１年保存簿冊
                        JISYFDW2(22, f_now + f_org) = LINE.Substring(276, 13).TrimEnd() '//２２年保存簿冊
                        JISYFDW2(23, f_now + f_org) = LINE.Substring(289, 13).TrimEnd() '//２３年保存簿冊
                        JISYFDW2(24, f_now + f_org) = LINE.Substring(302, 13).TrimEnd() '//２４年保存簿冊
                        JISYFDW2(25, f_now + f_org) = LINE.Substring(315, 13).TrimEnd() '//紛争の要点
                        JISYFDW2(26, f_now + f_org) = LINE.Substring(328, 10).TrimEnd() '//解決の経過
                        JISYFDW2(27, f_now + f_org) = LINE.Substring(338, 13).TrimEnd() '//備考
                        JISYFDW2(28, f_now + f_org) = LINE.Substring(351, 13).TrimEnd() '//散逸の事情
                        JISYFDW2(29, f_now + f_org) = LINE.Substring(364, 13).TrimEnd() '//平成１９年の状況
                        JISYFDW2(30, f_now + f_org) = LINE.Substring(377, 13).TrimEnd() '//２０年保存簿冊
                        JISYFDW2(31, f_now + f_org) = LINE.Substring(390, 13).TrimEnd() '//２１年保存簿冊
                        JISYFDW2(32, f_now + f_org) = LINE.Substring(403, 13).TrimEnd() '//２２年保存簿冊
                        JISYFDW2(33, f_now + f_org) = LINE.Substring(416, 13).TrimEnd() '//２３年保存簿冊
                        JISYFDW2(34, f_now + f_org) = LINE.Substring(429, 13).TrimEnd() '//２４年保存簿冊
                        JISYFDW2(35, f_now + f_org) = LINE.Substring(442, 10).TrimEnd() '//紛争の要点
                        JISYFDW2(36, f_now + f_org) = LINE.Substring(452, 13).TrimEnd() '//解決の経過
                        JISYFDW2(37, f_now + f_org) = LINE.Substring(465, 13).TrimEnd() '//備考
                        JISYFDW2(38, f_now + f_org) = LINE.Substring(478, 13).TrimEnd() '//散逸の事情
                        JISYFDW2(39, f_now + f_org) = LINE.Substring(491, 13).TrimEnd() '//平成１９年の状況
                        JISYFDW2(40, f_now + f_org) = LINE.Substring(504, 13).TrimEnd() '//２０年保存簿冊
                        JISYFDW2(41, f_now + f_org) = LINE.Substring(517, 13).TrimEnd() '//２１年保存簿冊
                        JISYFDW2(42, f_now + f_org) = LINE.Substring(530, 13).TrimEnd() '//２２年保存簿冊
                        JISYFDW2(43, f_now + f_org) = LINE.Substring(543, 13).TrimEnd() '//平成２３年の受件数
                        JISYFDW2(44, f_now + f_org) = LINE.Substring(556, 10).TrimEnd() '//受付の方法
                        JISYFDW2(45, f_now + f_org) = LINE.Substring(566, 13).TrimEnd() '//平成２２年受付数計
                        JISYFDW2(46, f_now + f_org) = LINE.Substring(579, 13).TrimEnd() '//平成２３年受付数計
                        JISYFDW2(47, f_now + f_org) = LINE.Substring(592, 13).TrimEnd() '//平成１７年事件数計
                        JISYFDW2(48, f_now + f_org) = LINE.Substring(605, 13).TrimEnd() '//平成１８年事件数計
                        JISYFDW2(49, f_now + f_org) = LINE.Substring(618, 13).TrimEnd() '//平成１９年事件数計
                        JISYFDW2(50, f_now + f_org) = LINE.Substring(631, 13).TrimEnd() '//平成２０年事件数計
                        JISYFDW2(51, f_now + f_org) = LINE.Substring(644, 13).TrimEnd() '//平成２１年事件数計
                        JISYFDW2(52, f_now + f_org) = LINE.Substring(657, 13).TrimEnd() '//平成２２年事件数計
                        JISYFDW2(53, f_now + f_org) = LINE.Substring(670, 10).TrimEnd() '//平成２３年事件数計
                        JISYFDW2(54, f_now + f_org) = LINE.Substring(680, 13).TrimEnd() '//平成１７年事件数（間）
                        JISYFDW2(55, f_now + f_org) = LINE.Substring(693, 13).TrimEnd() '//平成１８年事件数（間）
                        JISYFDW2(56, f_now + f_org) = LINE.Substring(706, 13).TrimEnd() '//平成１９年事件数（間）
                        JISYFDW2(57, f_now + f_org) = LINE.Substring(719, 13).TrimEnd() '//平成２０年事件数（間）
                        JISYFDW2(58, f_now + f_org) = LINE.Substring(732, 13).TrimEnd() '//平成２１年事件数（間）
                        JISYFDW2(59, f_now + f_org) = LINE.Substring(745, 13).TrimEnd() '//平成２２年事件数（間）
                        JISYFDW2(60, f_now + f_org) = LINE.Substring(758, 13).TrimEnd() '//平成２３年事件数（間）
                        JISYFDW2(61, f_now + f_org) = LINE.Substring(771, 13).TrimEnd() '//平成１７年事件数（通常）
                        JISYFDW2(62, f_now + f_org) = LINE.Substring(784, 10).TrimEnd() '//平成１８年事件数（通常）
                        JISYFDW2(63, f_now + f_org) = LINE.Substring(794, 13).TrimEnd() '//平成１９年事件数（通常）
                        JISYFDW2(64, f_now + f_org) = LINE.Substring(807, 13).TrimEnd() '//平成２０年事件数（通常）
                        JISYFDW2(65, f_now + f_org) = LINE.Substring(820, 13).TrimEnd() '//平成２１年事件数（通常）
                        JISYFDW2(66, f_now + f_org) = LINE.Substring(833, 13).TrimEnd() '//平成２２年事件数（通常）
                        JISYFDW2(67, f_now + f_org) = LINE.Substring(846, 13).TrimEnd() '//平成２３年事件数（通常）
                        JISYFDW2(68, f_now + f_org) = LINE.Substring(859, 13).TrimEnd() '//平成１７年事件数（間）
                        JISYFDW2(69, f_now + f_org) = LINE.Substring(872, 13).TrimEnd() '//平成１８年事件数（間）
                        ' The last field ends at 885 + 13 = 898. A matching record shorter than
                        ' that after PadNameField throws and rolls the array back.
                        JISYFDW2(70, f_now + f_org) = LINE.Substring(885, 13).TrimEnd() '//平成１９年事件数（間）

                End Select

            Next

            ' This is True whenever the parse loop completes, because both passes count the same
            ' records.
            If f_now >= 0 Then
                DJIY0801F04 = True
            End If

        Catch ex As System.Exception
            ' The rollback matches DJIY0801F03: an array created here is discarded, and an
            ' extended one is cut back to its wKEEP original rows.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0801F04 = False
        Finally

        End Try
    End Function

    'JIS2000 (その他)
    Public Function DJIY0801F05(ByVal gFILE As String) As Boolean

        ' This runs the same two-pass load for records coded "06" or "08" with the shortest
        ' layout, ending at slot 32. Return values and rollback behave as in the other two
        ' loaders.
        DJIY0801F05 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ''対象ファイルがない場合
            If System.IO.File.Exists(gFILE) = False Then
                DJIY0801F05 = False
                Exit Function
            End If

            Dim F As String() = Nothing
            Dim LINE As String = ""
            Dim f_org As Integer = 0
            Dim f_now As Integer = -1

            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            Dim objReader As New System.IO.StreamReader(gFILE, enc)
            Dim csvData As String
            csvData = objReader.ReadToEnd
            objReader.Close()
            F = Split(csvData, vbCrLf)

            ''データ数
            Dim rCNT As Integer = 0
            For r = 0 To F.Length - 1 Step 1
                If F(r) <> "" Then
                    ' A non-empty line shorter than nine characters throws here while wKEEP is -2,
                    ' so the array stays as it was.
                    Dim codex As String = F(r).Substring(7, 2)
                    ' Both codes are counted together so the array is resized once for the whole
                    ' file.
                    If codex = "06" OrElse codex = "08" Then
                        rCNT = rCNT + 1
                    End If
                End If
            Next
            ''データがない場合
            If rCNT = 0 Then
                DJIY0801F05 = True
                Exit Function
            End If

            ''配列の確保
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, rCNT - 1)
                wKEEP = -1
                f_org = 0
            Else
                f_org = JISYFDW2.GetLength(1)
                ' The new rows follow the existing ones. Example: 2 existing rows and 4 matches
                ' give f_org = 2 and a resize to (200, 5).
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + rCNT)
                wKEEP = f_org
            End If

            For r = 0 To F.Length - 1 Step 1

                If F(r) = "" Then Continue For
                LINE = F(r)
                Select Case LINE.Substring(7, 2)
                    ' Records coded "06" and "08" share one layout and take rows in file order.
                    Case "06", "08"
                        f_now = f_now + 1
                        ' Clearing leaves slot 7 and slots 33 to 200 as empty strings, since this
                        ' layout never writes them.
                        For r2 = 0 To JISYFDW2.GetLength(0) - 1 Step 1
                            JISYFDW2(r2, f_now + f_org) = ""
                        Next

                        ' The offsets below refer to the string PadNameField returns.
                        LINE = PadNameField(LINE, enc)
                        JISYFDW2(0, f_now + f_org) = LINE.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//帳票
                        JISYFDW2(1, f_now + f_org) = LINE.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//レコード
                        JISYFDW2(2, f_now + f_org) = LINE.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//行番号
                        JISYFDW2(3, f_now + f_org) = LINE.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//作成区分
                        JISYFDW2(4, f_now + f_org) = LINE.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//ログオン環境
                        JISYFDW2(5, f_now + f_org) = LINE.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//改行区分
                        JISYFDW2(6, f_now + f_org) = LINE.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '//管理コメント
                        ' The body layout differs from the other loaders. Slot 8 is 10 characters,
                        ' slots 9 to 16 are 13 each, slot 17 at offset 214 is 10, and slots 18 to
                        ' 32 are fifteen 13-character fields starting at offset 224.
                        JISYFDW2(8, f_now + f_org) = LINE.Substring(100, 10).TrimEnd() '//調停調書番号
                        JISYFDW2(9, f_now + f_org) = LINE.Substring(110, 13).TrimEnd() '//紛争の要点
                        JISYFDW2(10, f_now + f_org) = LINE.Substring(123, 13).TrimEnd() '//解決の経過
                        JISYFDW2(11, f_now + f_org) = LINE.Substring(136, 13).TrimEnd() '//備考
                        JISYFDW2(12, f_now + f_org) = LINE.Substring(149, 13).TrimEnd() '//散逸の事情
                        JISYFDW2(13, f_now + f_org) = LINE.Substring(162, 13).TrimEnd() '//平成１９年の状況
                        JISYFDW2(14, f_now + f_org) = LINE.Substring(175, 13).TrimEnd() '//２０年保存簿冊
                        JISYFDW2(15, f_now + f_org) = LINE.Substring(188, 13).TrimEnd() '//２１年保存簿冊
                        JISYFDW2(16, f_now + f_org) = LINE.Substring(201, 13).TrimEnd() '//２２年保存簿冊
                        JISYFDW2(17, f_now + f_org) = LINE.Substring(214, 10).TrimEnd() '//平成23年の受件数
                        JISYFDW2(18, f_now + f_org) = LINE.Substring(224, 13).TrimEnd() '//受付の方法
                        JISYFDW2(19, f_now + f_org) = LINE.Substring(237, 13).TrimEnd() '//平成22年受付数計
                        JISYFDW2(20, f_now + f_org) = LINE.Substring(250, 13).TrimEnd() '//平成23年受付数計
                        JISYFDW2(21, f_now + f_org) = LINE.Substring(263, 13).TrimEnd() '//平成17年事件数計
                        JISYFDW2(22, f_now + f_org) = LINE.Substring(276, 13).TrimEnd() '//平成18年事件数計
                        JISYFDW2(23, f_now + f_org) = LINE.Substring(289, 13).TrimEnd() '//平成19年事件数計
                        JISYFDW2(24, f_now + f_org) = LINE.Substring(302, 13).TrimEnd() '//平成20年事件数計
                        JISYFDW2(25, f_now + f_org) = LINE.Substring(315, 13).TrimEnd() '//平成21年事件数計
                        JISYFDW2(26, f_now + f_org) = LINE.Substring(328, 13).TrimEnd() '//平成22年事件数計
                        JISYFDW2(27, f_now + f_org) = LINE.Substring(341, 13).TrimEnd() '//平成23年事件数計
                        JISYFDW2(28, f_now + f_org) = LINE.Substring(354, 13).TrimEnd() '//平成17年事件数（間）
                        JISYFDW2(29, f_now + f_org) = LINE.Substring(367, 13).TrimEnd() '//平成18年事件数（間）
                        JISYFDW2(30, f_now + f_org) = LINE.Substring(380, 13).TrimEnd() '//平成19年事件数（間）
                        JISYFDW2(31, f_now + f_org) = LINE.Substring(393, 13).TrimEnd() '//平成20年事件数（間）
                        ' The last field ends at 406 + 13 = 419, the shortest length a matching
                        ' record can have after PadNameField without throwing.
                        JISYFDW2(32, f_now + f_org) = LINE.Substring(406, 13).TrimEnd() '//平成21年事件数（間）

                End Select

            Next

            ' When the parse loop completes, f_now is rCNT - 1, so this returns True.
            If f_now >= 0 Then
                DJIY0801F05 = True
            End If

        Catch ex As System.Exception
            ' The same rollback applies: an array created by this call is discarded, and an
            ' extended one keeps only its wKEEP original rows.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0801F05 = False
        Finally

        End Try
    End Function
End Class
