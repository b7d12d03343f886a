' Loads fixed-width Shift-JIS text records into the two-dimensional string table JISYFDW2, which
' both functions write: DJIY0600105 takes lines whose type code at zero-based positions 7 and 8 is
' "05", and DJIY0600106 takes lines with "06", each with its own field layout. Each function reads
' the whole file and counts its matching lines in a first pass. It then grows the table's second
' dimension once by that count and fills one new record column per matching line in a second pass,
' so records from successive calls pile up in call order. The first dimension holds fields 0 to
' 200 of a record, and the record index is last because ReDim Preserve can only resize the last
' dimension. On any exception a function returns False and shrinks the table back to its size
' before the call.
Imports System.IO

Partial Public Class FPDCLASSjH30

#Region "データ読み込み"
    ''' <summary>
    ''' Returns True after appending every "05" line of gFILE as a record column, or when the file
    ''' has no "05" line. Returns False if the file is missing or any step throws.
    ''' </summary>
    Function DJIY0600105(ByVal gFILE As String) As Boolean
        Dim JD As Boolean = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns False before anything is read or resized, so the table is
            ' unchanged.
            If Not File.Exists(gFILE) Then
                JD = False
                Return JD
            End If
            Dim CD() As String = Nothing
            Dim STR As String = ""

            ' Code page 932 is Shift-JIS. Every Substring offset below counts decoded characters,
            ' not bytes. PadNameField first makes the 84-byte name field 84 characters, so the
            ' offsets after it match the byte layout.
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' The whole file is read into memory at once. If opening or reading throws, the Catch
            ' runs with wKEEP still -2, so the table is left as it was.
            Dim br As New StreamReader(gFILE, sjis)
            Dim TEXTCON As String = br.ReadToEnd
            ' MAX becomes the first record column this call writes: 0 for a new table, else the
            ' existing record count.
            Dim MAX As Integer = 0
            ' MINS is incremented before each write, so the n-th matching line lands at column MAX
            ' + n - 1.
            Dim MINS As Integer = -1
            br.Close()

            ''行単位分割
            CD = Split(TEXTCON, vbCrLf)


            ' Records must be separated by CRLF. This pass only counts "05" lines so the table can
            ' be grown once. Any non-empty line shorter than 9 characters makes Substring throw,
            ' and the call returns False before the table is touched.
            Dim MAXCNT As Integer = 0
            For j As Integer = 0 To CD.Length - 1
                If CD(j) = "" Then
                Else
                    ' The type code is read from the raw, unpadded line in both passes, so this
                    ' count always equals the number of records the second pass writes and MINS +
                    ' MAX never passes the new upper bound.
                    Select Case CD(j).Substring(7, 2)
                        Case "05"
                            MAXCNT += 1
                    End Select
                End If
            Next
            ' Having no matching line counts as success: True is returned and the table is neither
            ' created nor resized.
            If MAXCNT = 0 Then
                JD = True
                Return JD
            End If

            If JISYFDW2 Is Nothing Then
                ' A new table gets exactly MAXCNT record columns. wKEEP = -1 tells the Catch to
                ' discard it on failure.
                ReDim JISYFDW2(0 To 200, 0 To MAXCNT - 1)
                wKEEP = -1
                MAX = 0
            Else
                MAX = JISYFDW2.GetLength(1)
                ' Example: 3 existing records and 2 "05" lines give MAX = 3 and bounds 0 To 4. The
                ' new records go to columns 3 and 4, and wKEEP = 3, so a failure trims back to 0
                ' To 2.
                ReDim Preserve JISYFDW2(0 To 200, 0 To JISYFDW2.GetLength(1) - 1 + MAXCNT)
                wKEEP = MAX
            End If
            ' From here on, an exception returns False and puts the table back as it was before
            ' the call.
            For j As Integer = 0 To CD.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If CD(j) = "" Then Continue For
                STR = CD(j)
                Select Case STR.Substring(7, 2)
                    Case "05"
                        MINS += 1
                        ' ReDim Preserve leaves the new cells as Nothing. All 201 fields are first
                        ' set to "", so fields this layout never fills (7, and 77 to 200) read as
                        ' empty strings.
                        For jj As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(jj, MINS + MAX) = ""
                        Next
                        ' Padding is applied per record, only after the type check. The type code
                        ' at 7 lies before the 84-character field at 16, so the check reads the
                        ' same either way.
                        STR = PadNameField(STR, sjis)
                        ' Fields 0 to 6 are text. Trailing blanks are trimmed first, then commas,
                        ' single quotes, semicolons and double quotes (Chr(34)) are removed.
                        ' Because trimming comes first, a value ending in a blank then a comma
                        ' keeps that blank.
                        JISYFDW2(00, MINS + MAX) = STR.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '月集計コード
                        JISYFDW2(01, MINS + MAX) = STR.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") 'レセプト種別コード
                        JISYFDW2(02, MINS + MAX) = STR.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '診療年月
                        JISYFDW2(03, MINS + MAX) = STR.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") 'レコード種別コード
                        JISYFDW2(04, MINS + MAX) = STR.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '公費負担番号
                        JISYFDW2(05, MINS + MAX) = STR.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '資格確認結果
                        ' Field 6 spans positions 16 to 99. Field 7 is never filled and stays "",
                        ' so the numeric part starts at position 100 in field 8.
                        JISYFDW2(06, MINS + MAX) = STR.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '返戻事由コメント
                        ' Numeric fields are kept as right-trimmed text, with no parsing and no
                        ' character removal, so an all-blank field becomes "".
                        JISYFDW2(08, MINS + MAX) = STR.Substring(100, 13).TrimEnd '件数（件数）
                        JISYFDW2(09, MINS + MAX) = STR.Substring(113, 13).TrimEnd '実日数
                        JISYFDW2(10, MINS + MAX) = STR.Substring(126, 13).TrimEnd '診療点数
                        JISYFDW2(11, MINS + MAX) = STR.Substring(139, 13).TrimEnd '請求点数
                        JISYFDW2(12, MINS + MAX) = STR.Substring(152, 13).TrimEnd '負担金額
                        JISYFDW2(13, MINS + MAX) = STR.Substring(165, 13).TrimEnd '一部負担金額
                        JISYFDW2(14, MINS + MAX) = STR.Substring(178, 13).TrimEnd '入院日数
                        JISYFDW2(15, MINS + MAX) = STR.Substring(191, 13).TrimEnd '入院点数
                        JISYFDW2(16, MINS + MAX) = STR.Substring(204, 13).TrimEnd '入院食事負担金額
                        JISYFDW2(17, MINS + MAX) = STR.Substring(217, 13).TrimEnd '入院食事負担金額（機関按分後）
                        JISYFDW2(18, MINS + MAX) = STR.Substring(230, 13).TrimEnd '内）入院食事療養費（件数）
                        JISYFDW2(19, MINS + MAX) = STR.Substring(243, 13).TrimEnd '内）入院食事療養費負担額
                        JISYFDW2(20, MINS + MAX) = STR.Substring(256, 13).TrimEnd '患者負担点数
                        ' Widths are not uniform. The fields at 269, 357, 445, 533, 621, 709, 797
                        ' and 885 are 10 characters wide and the rest are 13, and each offset is
                        ' the previous offset plus its width (256 + 13 = 269, 269 + 10 = 279).
                        JISYFDW2(21, MINS + MAX) = STR.Substring(269, 10).TrimEnd '内）高額療養費負担額
                        JISYFDW2(22, MINS + MAX) = STR.Substring(279, 13).TrimEnd '内）長期特例高額療養費負担額
                        JISYFDW2(23, MINS + MAX) = STR.Substring(292, 13).TrimEnd '内）一部負担還付金１
                        JISYFDW2(24, MINS + MAX) = STR.Substring(305, 13).TrimEnd '内）一部負担還付金２
                        JISYFDW2(25, MINS + MAX) = STR.Substring(318, 13).TrimEnd '内）老人一部負担還付金３（高額総合）
                        JISYFDW2(26, MINS + MAX) = STR.Substring(331, 13).TrimEnd '内）老人一部負担還付金３（高額療養）
                        JISYFDW2(27, MINS + MAX) = STR.Substring(344, 13).TrimEnd '内）老人一部負担還付金４
                        JISYFDW2(28, MINS + MAX) = STR.Substring(357, 10).TrimEnd '内）続柄一部負担還付金
                        JISYFDW2(29, MINS + MAX) = STR.Substring(367, 13).TrimEnd '内）入院患者負担点数
                        JISYFDW2(30, MINS + MAX) = STR.Substring(380, 13).TrimEnd '一部負担金相殺額
                        JISYFDW2(31, MINS + MAX) = STR.Substring(393, 13).TrimEnd '請求額（総数）
                        JISYFDW2(32, MINS + MAX) = STR.Substring(406, 13).TrimEnd '請求額  （本人）公費対象
                        JISYFDW2(33, MINS + MAX) = STR.Substring(419, 13).TrimEnd '請求額  （本人）  〃  以外
                        JISYFDW2(34, MINS + MAX) = STR.Substring(432, 13).TrimEnd '請求額  （家族）公費対象
                        JISYFDW2(35, MINS + MAX) = STR.Substring(445, 10).TrimEnd '請求額  （家族）  〃  以外
                        JISYFDW2(36, MINS + MAX) = STR.Substring(455, 13).TrimEnd '被保険者自己負担額
                        JISYFDW2(37, MINS + MAX) = STR.Substring(468, 13).TrimEnd '請求額（食事）（本人）
                        JISYFDW2(38, MINS + MAX) = STR.Substring(481, 13).TrimEnd '請求額（食事）（家族）
                        JISYFDW2(39, MINS + MAX) = STR.Substring(494, 13).TrimEnd '総数/72」請求額（総数）
                        JISYFDW2(40, MINS + MAX) = STR.Substring(507, 13).TrimEnd '総数/72」請求額  （本人）公費対象
                        JISYFDW2(41, MINS + MAX) = STR.Substring(520, 13).TrimEnd '総数/72」請求額  （本人）  〃  以外
                        JISYFDW2(42, MINS + MAX) = STR.Substring(533, 10).TrimEnd '総数/72」請求額  （家族）
                        JISYFDW2(43, MINS + MAX) = STR.Substring(543, 13).TrimEnd '総数/72」被保険者自己負担額
                        JISYFDW2(44, MINS + MAX) = STR.Substring(556, 13).TrimEnd '高額医療/70」請求額（総数）
                        JISYFDW2(45, MINS + MAX) = STR.Substring(569, 13).TrimEnd '高額医療/70」請求額  （本人）  公費対象
                        JISYFDW2(46, MINS + MAX) = STR.Substring(582, 13).TrimEnd '高額医療/70」請求額  （本人）〃  以外
                        JISYFDW2(47, MINS + MAX) = STR.Substring(595, 13).TrimEnd '高額医療/70」請求額  （家族）
                        JISYFDW2(48, MINS + MAX) = STR.Substring(608, 13).TrimEnd '高額医療/70」被保険者自己負担額
                        JISYFDW2(49, MINS + MAX) = STR.Substring(621, 10).TrimEnd '食事1」請求額（総数）
                        JISYFDW2(50, MINS + MAX) = STR.Substring(631, 13).TrimEnd '食事1」請求額  （本人）  公費対象
                        JISYFDW2(51, MINS + MAX) = STR.Substring(644, 13).TrimEnd '食事1」請求額  （本人）  〃  以外
                        JISYFDW2(52, MINS + MAX) = STR.Substring(657, 13).TrimEnd '食事1」請求額  （家族）
                        JISYFDW2(53, MINS + MAX) = STR.Substring(670, 13).TrimEnd '食事1」被保険者自己負担額
                        JISYFDW2(54, MINS + MAX) = STR.Substring(683, 13).TrimEnd '食事2」請求額（総数）
                        JISYFDW2(55, MINS + MAX) = STR.Substring(696, 13).TrimEnd '食事2」請求額  （本人）  公費対象
                        JISYFDW2(56, MINS + MAX) = STR.Substring(709, 10).TrimEnd '食事2」請求額  （本人）  〃  以外        食事は含まない
                        JISYFDW2(57, MINS + MAX) = STR.Substring(719, 13).TrimEnd '食事2」請求額  （家族）
                        JISYFDW2(58, MINS + MAX) = STR.Substring(732, 13).TrimEnd '食事2」被保険者自己負担額
                        JISYFDW2(59, MINS + MAX) = STR.Substring(745, 13).TrimEnd '長期高額/1」請求額（総数）
                        JISYFDW2(60, MINS + MAX) = STR.Substring(758, 13).TrimEnd '長期高額/1」請求額  （本人）  公費対象
                        JISYFDW2(61, MINS + MAX) = STR.Substring(771, 13).TrimEnd '長期高額/1」請求額  （本人）  〃  以外   食事は含まない
                        JISYFDW2(62, MINS + MAX) = STR.Substring(784, 13).TrimEnd '長期高額/1」請求額  （家族）
                        JISYFDW2(63, MINS + MAX) = STR.Substring(797, 10).TrimEnd '長期高額/1」被保険者自己負担額
                        JISYFDW2(64, MINS + MAX) = STR.Substring(807, 13).TrimEnd '長期高額/1」請求額（総数）
                        JISYFDW2(65, MINS + MAX) = STR.Substring(820, 13).TrimEnd '長期高額/1」請求額  （本人）  公費対象
                        JISYFDW2(66, MINS + MAX) = STR.Substring(833, 13).TrimEnd '長期高額/1」請求額  （本人）  〃  以外
                        JISYFDW2(67, MINS + MAX) = STR.Substring(846, 13).TrimEnd '長期高額/1」請求額  （家族）
                        JISYFDW2(68, MINS + MAX) = STR.Substring(859, 13).TrimEnd '長期高額/1」被保険者自己負担額
                        JISYFDW2(69, MINS + MAX) = STR.Substring(872, 13).TrimEnd '長期高額/1」請求額（総数）      食事は含まない
                        JISYFDW2(70, MINS + MAX) = STR.Substring(885, 10).TrimEnd '長期高額/1」請求額  （本人）  公費対象
                        JISYFDW2(71, MINS + MAX) = STR.Substring(895, 13).TrimEnd '長期高額/1」請求額  （本人）  〃  以外
                        JISYFDW2(72, MINS + MAX) = STR.Substring(908, 13).TrimEnd '長期高額/1」請求額  （家族）
                        JISYFDW2(73, MINS + MAX) = STR.Substring(921, 13).TrimEnd '長期高額/1」被保険者自己負担額  '五併　食事分
                        JISYFDW2(74, MINS + MAX) = STR.Substring(934, 13).TrimEnd '入院基本料
                        JISYFDW2(75, MINS + MAX) = STR.Substring(947, 13).TrimEnd '食事基本額
                        ' The last field ends at 960 + 13 = 973. A padded "05" line shorter than
                        ' 973 characters throws here, and the whole call rolls back, including
                        ' records already written from earlier lines.
                        JISYFDW2(76, MINS + MAX) = STR.Substring(960, 13).TrimEnd '食事(内)基本額
                End Select

            Next
            ' MINS is at least 0 here, since at least one "05" record was counted and written.
            If MINS >= 0 Then JD = True
        Catch ex As Exception
            ' Any exception is swallowed here, including Substring past the end of a short line.
            ' The table is put back as it was before the call.
            If wKEEP = -1 Then
                ' The table was created by this call, so it is discarded entirely.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' The table is trimmed back to the wKEEP record columns that existed before the
                ' call. Records from earlier calls keep their values, and every record written by
                ' this call is dropped.
                ReDim Preserve JISYFDW2(0 To 200, 0 To wKEEP - 1)
            End If
            ' The exception itself is not kept or passed on. False is the only sign of failure,
            ' the same result a missing file gives.
            JD = False
        Finally

        End Try
        ' This is the single exit for both the normal and the failure path; the early returns
        ' above bypass it.
        Return JD
    End Function
    ''' <summary>
    ''' Works the same way as DJIY0600105 (counting pass, one resize, fill pass, rollback) but
    ''' selects "06" lines and uses the "06" layout, which fills fields 0 to 6 and 8 to 77.
    ''' </summary>
    Function DJIY0600106(ByVal gFILE As String) As Boolean
        Dim JD As Boolean = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If Not File.Exists(gFILE) Then
                JD = False
                Return JD
            End If
            Dim CD() As String = Nothing
            Dim STR As String = ""

            ' Offsets count decoded characters, as in DJIY0600105, and each record is padded
            ' before its fields are cut.
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim br As New StreamReader(gFILE, sjis)
            Dim TEXTCON As String = br.ReadToEnd
            Dim MAX As Integer = 0
            Dim MINS As Integer = -1
            br.Close()

            ''行単位分割
            CD = Split(TEXTCON, vbCrLf)


            ' Only "06" lines are counted. A non-empty line shorter than 9 characters throws here,
            ' before the table is resized.
            Dim MAXCNT As Integer = 0
            For j As Integer = 0 To CD.Length - 1
                If CD(j) = "" Then
                Else
                    Select Case CD(j).Substring(7, 2)
                        Case "06"
                            MAXCNT += 1
                    End Select
                End If
            Next
            ' With no "06" line, True is returned and the table is left exactly as it was.
            If MAXCNT = 0 Then
                JD = True
                Return JD
            End If

            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(0 To 200, 0 To MAXCNT - 1)
                wKEEP = -1
                MAX = 0
            Else
                MAX = JISYFDW2.GetLength(1)
                ' New columns are appended after whatever the table already holds, including "05"
                ' records from an earlier DJIY0600105 call. A caller using both functions gets
                ' records of both layouts in one table, told apart by field 3.
                ReDim Preserve JISYFDW2(0 To 200, 0 To JISYFDW2.GetLength(1) - 1 + MAXCNT)
                wKEEP = MAX
            End If
            For j As Integer = 0 To CD.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If CD(j) = "" Then Continue For
                STR = CD(j)
                ' This second pass checks the same raw type code as the counting pass, so both
                ' passes select the same lines.
                Select Case STR.Substring(7, 2)
                    Case "06"
                        MINS += 1
                        For jj As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(jj, MINS + MAX) = ""
                        Next
                        ' STR now holds the padded copy. CD(j) keeps the raw line, which both
                        ' passes use only for the type check.
                        STR = PadNameField(STR, sjis)
                        JISYFDW2(00, MINS + MAX) = STR.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '月集計コード
                        JISYFDW2(01, MINS + MAX) = STR.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") 'レセプト種別コード
                        JISYFDW2(02, MINS + MAX) = STR.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '診療年月
                        JISYFDW2(03, MINS + MAX) = STR.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") 'レコード種別コード
                        JISYFDW2(04, MINS + MAX) = STR.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '公費負担番号
                        JISYFDW2(05, MINS + MAX) = STR.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '資格確認結果
                        JISYFDW2(06, MINS + MAX) = STR.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '返戻事由コメント
                        ' Unlike the "05" layout, the first numeric field here is 10 characters
                        ' wide, so most later offsets differ. The 10-wide fields are at 100, 370,
                        ' 458, 546, 634, 722, 810 and 898, and each offset is the previous offset
                        ' plus its width (100 + 10 = 110).
                        JISYFDW2(08, MINS + MAX) = STR.Substring(100, 10).TrimEnd '件数（件数）
                        JISYFDW2(09, MINS + MAX) = STR.Substring(110, 13).TrimEnd '実日数
                        JISYFDW2(10, MINS + MAX) = STR.Substring(123, 13).TrimEnd '診療点数
                        JISYFDW2(11, MINS + MAX) = STR.Substring(136, 13).TrimEnd '請求点数
                        JISYFDW2(12, MINS + MAX) = STR.Substring(149, 13).TrimEnd '患者負担額
                        JISYFDW2(13, MINS + MAX) = STR.Substring(162, 13).TrimEnd '負担金額
                        JISYFDW2(14, MINS + MAX) = STR.Substring(175, 13).TrimEnd '一部負担金額
                        JISYFDW2(15, MINS + MAX) = STR.Substring(188, 13).TrimEnd '再審査減点点数
                        JISYFDW2(16, MINS + MAX) = STR.Substring(201, 13).TrimEnd '再審査減点日数
                        JISYFDW2(17, MINS + MAX) = STR.Substring(214, 13).TrimEnd '内）調整額
                        JISYFDW2(18, MINS + MAX) = STR.Substring(227, 13).TrimEnd '内）調整日数
                        JISYFDW2(19, MINS + MAX) = STR.Substring(240, 13).TrimEnd '再審査査定点数
                        JISYFDW2(20, MINS + MAX) = STR.Substring(253, 13).TrimEnd '再審査査定日数
                        JISYFDW2(21, MINS + MAX) = STR.Substring(266, 13).TrimEnd '請求額（総数）
                        JISYFDW2(22, MINS + MAX) = STR.Substring(279, 13).TrimEnd '請求額（本人）  公費対象
                        JISYFDW2(23, MINS + MAX) = STR.Substring(292, 13).TrimEnd '請求額（本人） 〃  以外
                        JISYFDW2(24, MINS + MAX) = STR.Substring(305, 13).TrimEnd '請求額（家族）
                        JISYFDW2(25, MINS + MAX) = STR.Substring(318, 13).TrimEnd '決定額（総数）
                        JISYFDW2(26, MINS + MAX) = STR.Substring(331, 13).TrimEnd '決定額（本人） 公費対象
                        JISYFDW2(27, MINS + MAX) = STR.Substring(344, 13).TrimEnd '決定額（本人）  〃  以外
                        JISYFDW2(28, MINS + MAX) = STR.Substring(357, 13).TrimEnd '決定額（家族）
                        ' Fields 25 to 28 carry amounts that the "05" layout does not have. Column
                        ' numbers mean different things in the two layouts, so readers of the
                        ' table must check field 3 before reading a column.
                        JISYFDW2(29, MINS + MAX) = STR.Substring(370, 10).TrimEnd '内）一部負担金相殺額
                        JISYFDW2(30, MINS + MAX) = STR.Substring(380, 13).TrimEnd '総数/72」請求額（総数）
                        JISYFDW2(31, MINS + MAX) = STR.Substring(393, 13).TrimEnd '総数/72」請求額  （本人）  公費対象
                        JISYFDW2(32, MINS + MAX) = STR.Substring(406, 13).TrimEnd '総数/72」請求額  （本人）  〃  以外
                        JISYFDW2(33, MINS + MAX) = STR.Substring(419, 13).TrimEnd '総数/72」請求額  （家族）
                        JISYFDW2(34, MINS + MAX) = STR.Substring(432, 13).TrimEnd '高額医療/70」請求額（総数）
                        JISYFDW2(35, MINS + MAX) = STR.Substring(445, 13).TrimEnd '高額医療/70」請求額  （本人）  公費対象
                        JISYFDW2(36, MINS + MAX) = STR.Substring(458, 10).TrimEnd '高額医療/70」請求額  （本人）  〃  以外
                        JISYFDW2(37, MINS + MAX) = STR.Substring(468, 13).TrimEnd '高額医療/70」請求額  （家族）
                        JISYFDW2(38, MINS + MAX) = STR.Substring(481, 13).TrimEnd '食事1」請求額（総数)
                        JISYFDW2(39, MINS + MAX) = STR.Substring(494, 13).TrimEnd '食事1」請求額  （本人）  公費対象
                        JISYFDW2(40, MINS + MAX) = STR.Substring(507, 13).TrimEnd '食事1」請求額  （本人）  〃  以外
                        JISYFDW2(41, MINS + MAX) = STR.Substring(520, 13).TrimEnd '食事1」請求額  （家族）
                        JISYFDW2(42, MINS + MAX) = STR.Substring(533, 13).TrimEnd '食事2」請求額（総数)
                        JISYFDW2(43, MINS + MAX) = STR.Substring(546, 10).TrimEnd '食事2」請求額  （本人）  公費対象
                        JISYFDW2(44, MINS + MAX) = STR.Substring(556, 13).TrimEnd '食事2」請求額  （本人）  〃  以外
                        JISYFDW2(45, MINS + MAX) = STR.Substring(569, 13).TrimEnd '食事2」請求額  （家族）
                        JISYFDW2(46, MINS + MAX) = STR.Substring(582, 13).TrimEnd '長期高額/1」請求額（総数)
                        JISYFDW2(47, MINS + MAX) = STR.Substring(595, 13).TrimEnd '長期高額/1」請求額  （本人）  公費対象
                        JISYFDW2(48, MINS + MAX) = STR.Substring(608, 13).TrimEnd '長期高額/1」請求額  （本人）  〃  以外
                        JISYFDW2(49, MINS + MAX) = STR.Substring(621, 13).TrimEnd '長期高額/1」請求額  （家族）
                        JISYFDW2(50, MINS + MAX) = STR.Substring(634, 10).TrimEnd '長期高額/1」請求額（総数)
                        JISYFDW2(51, MINS + MAX) = STR.Substring(644, 13).TrimEnd '長期高額/1」請求額  （本人）  公費対象
                        JISYFDW2(52, MINS + MAX) = STR.Substring(657, 13).TrimEnd '長期高額/1」請求額  （本人）  〃  以外
                        JISYFDW2(53, MINS + MAX) = STR.Substring(670, 13).TrimEnd '長期高額/1」請求額  （家族）
                        JISYFDW2(54, MINS + MAX) = STR.Substring(683, 13).TrimEnd '療養費（返還金）
                        JISYFDW2(55, MINS + MAX) = STR.Substring(696, 13).TrimEnd '内）一部負担還付金1
                        JISYFDW2(56, MINS + MAX) = STR.Substring(709, 13).TrimEnd '内）一部負担還付金2
                        JISYFDW2(57, MINS + MAX) = STR.Substring(722, 10).TrimEnd '内）一部負担還付金3(老健高額総合)
                        JISYFDW2(58, MINS + MAX) = STR.Substring(732, 13).TrimEnd '内）一部負担還付金3(老健高額療養)
                        JISYFDW2(59, MINS + MAX) = STR.Substring(745, 13).TrimEnd '内）一部負担還付金4
                        JISYFDW2(60, MINS + MAX) = STR.Substring(758, 13).TrimEnd '内）続柄一部負担還付金
                        JISYFDW2(61, MINS + MAX) = STR.Substring(771, 13).TrimEnd '内）返還一部負担金相殺額(処</t
                        JISYFDW2(62, MINS + MAX) = STR.Substring(784, 13).TrimEnd '内訳_内訳_一部負担還付金1</t
                        JISYFDW2(63, MINS + MAX) = STR.Substring(797, 13).TrimEnd '内訳_内訳_一部負担還付金2</t
                        JISYFDW2(64, MINS + MAX) = STR.Substring(810, 10).TrimEnd '内訳_内訳_一部負担還付金3(老健高額総合)</t
                        JISYFDW2(65, MINS + MAX) = STR.Substring(820, 13).TrimEnd '内訳_内訳_一部負担還付金3(老健高額療養)</t
                        JISYFDW2(66, MINS + MAX) = STR.Substring(833, 13).TrimEnd '内訳_内訳_一部負担還付金4</t
                        JISYFDW2(67, MINS + MAX) = STR.Substring(846, 13).TrimEnd '内訳_内訳_続柄一部負担還付額</t
                        JISYFDW2(68, MINS + MAX) = STR.Substring(859, 13).TrimEnd '内訳_内訳_一部負担金相殺額(処分</t
                        JISYFDW2(69, MINS + MAX) = STR.Substring(872, 13).TrimEnd '内訳_食事療養費請求書作成金額</t
                        JISYFDW2(70, MINS + MAX) = STR.Substring(885, 13).TrimEnd '1.総数</t
                        JISYFDW2(71, MINS + MAX) = STR.Substring(898, 10).TrimEnd '2.本人</t
                        JISYFDW2(72, MINS + MAX) = STR.Substring(908, 13).TrimEnd '3.家族</t
                        JISYFDW2(73, MINS + MAX) = STR.Substring(921, 13).TrimEnd '4.過誤（件数・再掲）</t
                        JISYFDW2(74, MINS + MAX) = STR.Substring(934, 13).TrimEnd '５．総数（内訳）</t
                        JISYFDW2(75, MINS + MAX) = STR.Substring(947, 13).TrimEnd '６．再審査分
                        JISYFDW2(76, MINS + MAX) = STR.Substring(960, 13).TrimEnd '入院基本料等
                        ' Field 77 is filled only for "06" records. It ends at 973 + 13 = 986, the
                        ' minimum padded length of an "06" line; a shorter line throws here and
                        ' the call rolls back.
                        JISYFDW2(77, MINS + MAX) = STR.Substring(973, 13).TrimEnd '入院食事療養費等
                End Select

            Next
            ' MINS is at least 0 here, since at least one "06" record was counted and written.
            If MINS >= 0 Then JD = True
        Catch ex As Exception
            ' The rollback follows the same rules as in DJIY0600105: a table created here is
            ' discarded, and an extended one is trimmed back to its wKEEP record columns.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(0 To 200, 0 To wKEEP - 1)
            End If
            JD = False
        Finally

        End Try
        ' On success JD is True only because at least one "06" record was written; on failure it
        ' is False after the rollback.
        Return JD
    End Function
#End Region

End Class
