' Loads a Shift-JIS fixed-width text file into the shared two-dimensional string table JISYFDW2,
' with one function per record kind. DJIY0603101, DJIY0603102 and DJIY0603103 keep only lines
' whose characters at offsets 7–8 are "01", "02" or "03", and each cuts its lines with its own
' column layout. Each function reads the whole file, counts its matching lines, grows the table's
' second dimension by that count, then fills one column per record. Rows are field slots 0 to 200
' and columns are records. Calls append to what earlier calls left, in any order, and a failure
' restores the table's size from before that call.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False when the file is absent or anything throws. Returns True when the file has no
    ''' "01" lines or at least one was stored. With no "01" lines the table is not touched.
    ''' </summary>
    Public Function DJIY0603101(ByVal gFILE As String) As Boolean
        Dim RtnVal As Boolean = False '返却値

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file returns False before any read, so JISYFDW2 keeps exactly the shape
            ' and contents it had.
            If System.IO.File.Exists(gFILE) = False Then
                RtnVal = False
                Exit Try
            End If

            Dim ReadRecord() As String = Nothing
            Dim ReadLine As String = ""
            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim br As New System.IO.StreamReader(gFILE, enc)
            ' The whole file is decoded into one string and the reader is closed before parsing,
            ' so everything below works only on buff.
            Dim buff As String = br.ReadToEnd()
            ' data_idx is the first column this call writes. rec_idx counts matching records
            ' starting at -1, so rec_idx + data_idx is the target column and the first match lands
            ' at data_idx.
            Dim data_idx As Integer = 0
            Dim rec_idx As Integer = -1
            ' Records must be separated by CRLF. With bare LF endings the whole file becomes a
            ' single record, and only its offsets 7–8 decide whether anything loads.
            br.Close()
            '改行で分割
            ReadRecord = Split(buff, vbCrLf)
            'レコード数分ループ
            Dim ListMax As Integer = 0
            ' This first pass only counts, so the table is resized once before filling. It must
            ' test the same condition as the fill loop below, or rec_idx + data_idx would run past
            ' the new bounds.
            For rec = 0 To ReadRecord.Length - 1
                'ブランクスキップ
                If ReadRecord(rec) <> "" Then
                    ' A non-empty line shorter than 9 characters throws here, before the table
                    ' changes, so the Catch finds wKEEP still at -2 and leaves JISYFDW2 alone.
                    Dim F As String = ReadRecord(rec).Substring(7, 2)
                    '01
                    If F = "01" Then
                        ListMax = ListMax + 1
                    End If
                End If
            Next
            ' Having no "01" records counts as success. The method returns True without creating
            ' or growing JISYFDW2.
            If ListMax = 0 Then
                RtnVal = True
                Exit Try
            End If

            If JISYFDW2 Is Nothing Then
                ' With no table yet, it is created with 201 field slots (0 to 200) and exactly
                ' ListMax columns; for ListMax = 3 that is JISYFDW2(200, 2).
                ReDim JISYFDW2(200, ListMax - 1)
                wKEEP = -1
                data_idx = 0
            Else
                data_idx = JISYFDW2.GetLength(1)
                ' Records are the second dimension because ReDim Preserve can only change the last
                ' one. Example: 5 existing columns and 3 new records give data_idx = 5 and an
                ' upper bound of 5 - 1 + 3 = 7, so this call fills columns 5, 6 and 7.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + ListMax)
                ' wKEEP is set only after the ReDim succeeds, so the Catch shrinks the table only
                ' if it was actually grown.
                wKEEP = data_idx
            End If

            'レコード数分ループ
            For rec = 0 To ReadRecord.Length - 1

                'ブランクスキップ
                If ReadRecord(rec) = "" Then
                    ' Empty lines are skipped, including the one a final CRLF leaves.
                    Continue For
                Else
                    ReadLine = ReadRecord(rec)

                    ' The kind is read from the raw line before padding, at the same offset the
                    ' counting pass used, so both passes agree on which lines match.
                    Dim KBN As String = ReadLine.Substring(7, 2)

                    If KBN = "01" Then
                        ' rec_idx rises only for matching lines, so "01" records fill consecutive
                        ' columns even when other kinds or blank lines sit between them.
                        rec_idx = rec_idx + 1
                        ' All 201 slots of the new column are set to "" first, so indices never
                        ' assigned below (7 and 83 to 200 for this kind) hold "" rather than
                        ' Nothing.
                        For i As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(i, rec_idx + data_idx) = ""
                        Next

                        ' Every Substring offset below applies to the string returned here, not to
                        ' the raw line tested above.
                        ReadLine = PadNameField(ReadLine, enc)
                        ' Indices 0 to 6 are header text: trailing spaces are trimmed and commas,
                        ' apostrophes, semicolons and double quotes (Chr(34)) are removed. The
                        ' fields from offset 100 on are only trimmed.
                        JISYFDW2(0, rec_idx + data_idx) = ReadLine.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '1:資金調達
                        JISYFDW2(1, rec_idx + data_idx) = ReadLine.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '2:手形等の資金化
                        JISYFDW2(2, rec_idx + data_idx) = ReadLine.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '3:決算期
                        ' Index 3 keeps the kind code itself, so "01", "02" and "03" columns can
                        ' still be told apart when all three functions fill the same table.
                        JISYFDW2(3, rec_idx + data_idx) = ReadLine.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '4:区分
                        JISYFDW2(4, rec_idx + data_idx) = ReadLine.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '5:データ基準日
                        JISYFDW2(5, rec_idx + data_idx) = ReadLine.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '6:企業規模
                        ' Index 6 takes the 84-character block at offsets 16 to 99. Index 7 is
                        ' never assigned, so the later fields start at index 8 and offset 100.
                        JISYFDW2(6, rec_idx + data_idx) = ReadLine.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '7:未使用
                        ' Each offset is the previous offset plus its width, for example 100 + 13
                        ' = 113 and 113 + 6 = 119. Changing one width shifts every field after it.
                        JISYFDW2(8, rec_idx + data_idx) = ReadLine.Substring(100, 13).TrimEnd() '9:食料品製造
                        JISYFDW2(9, rec_idx + data_idx) = ReadLine.Substring(113, 6).TrimEnd() '10:企業数
                        JISYFDW2(10, rec_idx + data_idx) = ReadLine.Substring(119, 13).TrimEnd() '11:建築工事業
                        JISYFDW2(11, rec_idx + data_idx) = ReadLine.Substring(132, 6).TrimEnd() '12:企業数
                        ' Two 2-character fields at 138 and 140 break the 13/6/10 widths used
                        ' elsewhere in this layout.
                        JISYFDW2(12, rec_idx + data_idx) = ReadLine.Substring(138, 2).TrimEnd() '13:建設設備工事業
                        JISYFDW2(13, rec_idx + data_idx) = ReadLine.Substring(140, 2).TrimEnd() '14:繊維工業
                        JISYFDW2(14, rec_idx + data_idx) = ReadLine.Substring(142, 6).TrimEnd() '15:企業数
                        JISYFDW2(15, rec_idx + data_idx) = ReadLine.Substring(148, 13).TrimEnd() '16:パルプ，紙，紙加工品製造
                        JISYFDW2(16, rec_idx + data_idx) = ReadLine.Substring(161, 6).TrimEnd() '17:企業数
                        JISYFDW2(17, rec_idx + data_idx) = ReadLine.Substring(167, 13).TrimEnd() '18:化学，医薬品，石油石炭製品
                        JISYFDW2(18, rec_idx + data_idx) = ReadLine.Substring(180, 13).TrimEnd() '19:窯業・土石製品製造業
                        JISYFDW2(19, rec_idx + data_idx) = ReadLine.Substring(193, 10).TrimEnd() '20:企業数
                        JISYFDW2(20, rec_idx + data_idx) = ReadLine.Substring(203, 13).TrimEnd() '21:鉄鋼業
                        JISYFDW2(21, rec_idx + data_idx) = ReadLine.Substring(216, 13).TrimEnd() '22:非鉄金属製造業
                        JISYFDW2(22, rec_idx + data_idx) = ReadLine.Substring(229, 13).TrimEnd() '23:金属製品製造業
                        JISYFDW2(23, rec_idx + data_idx) = ReadLine.Substring(242, 13).TrimEnd() '24:一般機械器具製造業
                        JISYFDW2(24, rec_idx + data_idx) = ReadLine.Substring(255, 13).TrimEnd() '25:電気機械器具製造業
                        JISYFDW2(25, rec_idx + data_idx) = ReadLine.Substring(268, 13).TrimEnd() '26:輸送用機械器具製造業
                        ' Count fields here are 10 characters wide, while the earlier ones at 113,
                        ' 132, 142 and 161 are 6.
                        JISYFDW2(26, rec_idx + data_idx) = ReadLine.Substring(281, 10).TrimEnd() '27:企業数
                        JISYFDW2(27, rec_idx + data_idx) = ReadLine.Substring(291, 13).TrimEnd() '28:その他の製造業
                        JISYFDW2(28, rec_idx + data_idx) = ReadLine.Substring(304, 13).TrimEnd() '29:電気，ガス，熱供給，水道業
                        JISYFDW2(29, rec_idx + data_idx) = ReadLine.Substring(317, 13).TrimEnd() '30:情報通信業
                        JISYFDW2(30, rec_idx + data_idx) = ReadLine.Substring(330, 13).TrimEnd() '31:運輸業
                        JISYFDW2(31, rec_idx + data_idx) = ReadLine.Substring(343, 13).TrimEnd() '32:卸売業
                        JISYFDW2(32, rec_idx + data_idx) = ReadLine.Substring(356, 13).TrimEnd() '33:小売業
                        JISYFDW2(33, rec_idx + data_idx) = ReadLine.Substring(369, 10).TrimEnd() '34:企業数
                        JISYFDW2(34, rec_idx + data_idx) = ReadLine.Substring(379, 13).TrimEnd() '35:金融，保険業
                        JISYFDW2(35, rec_idx + data_idx) = ReadLine.Substring(392, 13).TrimEnd() '36:不動産業
                        JISYFDW2(36, rec_idx + data_idx) = ReadLine.Substring(405, 13).TrimEnd() '37:物品賃貸・その他の店舗サービス
                        JISYFDW2(37, rec_idx + data_idx) = ReadLine.Substring(418, 13).TrimEnd() '38:医療，福祉
                        JISYFDW2(38, rec_idx + data_idx) = ReadLine.Substring(431, 13).TrimEnd() '39:教育，学習支援業
                        JISYFDW2(39, rec_idx + data_idx) = ReadLine.Substring(444, 13).TrimEnd() '40:その他のサービス業
                        JISYFDW2(40, rec_idx + data_idx) = ReadLine.Substring(457, 10).TrimEnd() '41:企業数
                        JISYFDW2(41, rec_idx + data_idx) = ReadLine.Substring(467, 13).TrimEnd() '42:輸送用機械器具（大）
                        JISYFDW2(42, rec_idx + data_idx) = ReadLine.Substring(480, 13).TrimEnd() '43:電子部品・デバイス・電子回路製造業(大)
                        JISYFDW2(43, rec_idx + data_idx) = ReadLine.Substring(493, 13).TrimEnd() '44:電気機械器具（大）
                        JISYFDW2(44, rec_idx + data_idx) = ReadLine.Substring(506, 13).TrimEnd() '45:総合工事業（大）
                        JISYFDW2(45, rec_idx + data_idx) = ReadLine.Substring(519, 13).TrimEnd() '46:職別工事業（大）
                        JISYFDW2(46, rec_idx + data_idx) = ReadLine.Substring(532, 13).TrimEnd() '47:情報サービス業（大）
                        JISYFDW2(47, rec_idx + data_idx) = ReadLine.Substring(545, 10).TrimEnd() '48:企業数
                        JISYFDW2(48, rec_idx + data_idx) = ReadLine.Substring(555, 13).TrimEnd() '49:設備工事業（大）
                        JISYFDW2(49, rec_idx + data_idx) = ReadLine.Substring(568, 13).TrimEnd() '50:総合設備工事業（大）
                        JISYFDW2(50, rec_idx + data_idx) = ReadLine.Substring(581, 13).TrimEnd() '51:窯業・土石（大）
                        JISYFDW2(51, rec_idx + data_idx) = ReadLine.Substring(594, 13).TrimEnd() '52:金属製品（大）
                        JISYFDW2(52, rec_idx + data_idx) = ReadLine.Substring(607, 13).TrimEnd() '53:食料品（大）
                        JISYFDW2(53, rec_idx + data_idx) = ReadLine.Substring(620, 13).TrimEnd() '54:その他の製造業（大）
                        JISYFDW2(54, rec_idx + data_idx) = ReadLine.Substring(633, 10).TrimEnd() '55:企業数
                        JISYFDW2(55, rec_idx + data_idx) = ReadLine.Substring(643, 13).TrimEnd() '56:農・林・漁・鉱業（大）
                        JISYFDW2(56, rec_idx + data_idx) = ReadLine.Substring(656, 13).TrimEnd() '57:家具・装飾品（大）
                        JISYFDW2(57, rec_idx + data_idx) = ReadLine.Substring(669, 13).TrimEnd() '58:医薬品（大）
                        JISYFDW2(58, rec_idx + data_idx) = ReadLine.Substring(682, 13).TrimEnd() '59:護下・銘板・看板等製作業（大）
                        JISYFDW2(59, rec_idx + data_idx) = ReadLine.Substring(695, 13).TrimEnd() '60:「出版・印刷・同関連業
                        JISYFDW2(60, rec_idx + data_idx) = ReadLine.Substring(708, 13).TrimEnd() '61:衣服，その他衣服製品製造業（大）
                        JISYFDW2(61, rec_idx + data_idx) = ReadLine.Substring(721, 10).TrimEnd() '62:企業数
                        JISYFDW2(62, rec_idx + data_idx) = ReadLine.Substring(731, 13).TrimEnd() '63:石油・石炭製品（大）
                        JISYFDW2(63, rec_idx + data_idx) = ReadLine.Substring(744, 13).TrimEnd() '64:化学工業（大）
                        JISYFDW2(64, rec_idx + data_idx) = ReadLine.Substring(757, 13).TrimEnd() '65:非鉄金属製造業（大）
                        JISYFDW2(65, rec_idx + data_idx) = ReadLine.Substring(770, 13).TrimEnd() '66:石油卸売業（大）
                        JISYFDW2(66, rec_idx + data_idx) = ReadLine.Substring(783, 13).TrimEnd() '67:一般機械器具製造業（大）
                        JISYFDW2(67, rec_idx + data_idx) = ReadLine.Substring(796, 13).TrimEnd() '68:窯業・土石製品（大）
                        JISYFDW2(68, rec_idx + data_idx) = ReadLine.Substring(809, 10).TrimEnd() '69:企業数
                        JISYFDW2(69, rec_idx + data_idx) = ReadLine.Substring(819, 13).TrimEnd() '70:木材・木製品（大）
                        JISYFDW2(70, rec_idx + data_idx) = ReadLine.Substring(832, 13).TrimEnd() '71:木材・木製品
                        JISYFDW2(71, rec_idx + data_idx) = ReadLine.Substring(845, 13).TrimEnd() '72:棚卸ガス・熱供給・水道業（大）
                        JISYFDW2(72, rec_idx + data_idx) = ReadLine.Substring(858, 13).TrimEnd() '73:輸送機械器具製造業（大）
                        JISYFDW2(73, rec_idx + data_idx) = ReadLine.Substring(871, 13).TrimEnd() '74:塗料・電気用機械器具製造業（大）
                        JISYFDW2(74, rec_idx + data_idx) = ReadLine.Substring(884, 13).TrimEnd() '75:電子部品・デバイス・電子回路製造業（大）
                        JISYFDW2(75, rec_idx + data_idx) = ReadLine.Substring(897, 10).TrimEnd() '76:企業数
                        JISYFDW2(76, rec_idx + data_idx) = ReadLine.Substring(907, 13).TrimEnd() '77:情報通信機械器具製造業
                        JISYFDW2(77, rec_idx + data_idx) = ReadLine.Substring(920, 13).TrimEnd() '78:情報通信業（大）
                        JISYFDW2(78, rec_idx + data_idx) = ReadLine.Substring(933, 13).TrimEnd() '79:不動産業（大）
                        JISYFDW2(79, rec_idx + data_idx) = ReadLine.Substring(946, 13).TrimEnd() '80:その他の店舗業（大）
                        JISYFDW2(80, rec_idx + data_idx) = ReadLine.Substring(959, 13).TrimEnd() '81:物品賃貸・その他の業務サービス（大）
                        JISYFDW2(81, rec_idx + data_idx) = ReadLine.Substring(972, 13).TrimEnd() '82:教育，学習支援業（大）
                        ' This last field ends at 985 + 13 = 998. A padded line shorter than 998
                        ' characters throws ArgumentOutOfRangeException, and the whole call is
                        ' rolled back.
                        JISYFDW2(82, rec_idx + data_idx) = ReadLine.Substring(985, 13).TrimEnd() '83:その他のサービス業（大）

                    End If

                End If

            Next

            ' True only when at least one matching record was filled. Otherwise the result is
            ' False, and the columns added above stay in the table.
            If rec_idx >= 0 Then
                RtnVal = True
            End If

        Catch ex As Exception
            ' Any exception, whether from the read, a short line or an index, gives False, and the
            ' table is put back as it was before the call.
            If wKEEP = -1 Then
                ' A table created by this call is dropped entirely, so JISYFDW2 returns to
                ' Nothing.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' A grown table keeps its first wKEEP columns. This also drops any of this call's
                ' columns already filled before the exception.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            RtnVal = False
        Finally
        End Try

        ' The Finally block is empty; callers learn of a failure only through False, since the
        ' exception is not rethrown.
        Return RtnVal
    End Function

    ''' <summary>
    ''' Same two-pass load as DJIY0603101, but for kind "02" lines, whose layout after offset 100
    ''' differs. The return rules and rollback behave the same way.
    ''' </summary>
    Public Function DJIY0603102(ByVal gFILE As String) As Boolean
        Dim RtnVal As Boolean = False '返却値

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            If System.IO.File.Exists(gFILE) = False Then
                RtnVal = False
                Exit Try
            End If

            Dim ReadRecord() As String = Nothing
            Dim ReadLine As String = ""
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim br As New System.IO.StreamReader(gFILE, enc)
            Dim buff As String = br.ReadToEnd()
            Dim data_idx As Integer = 0
            Dim rec_idx As Integer = -1
            br.Close()
            '改行で分割
            ReadRecord = Split(buff, vbCrLf)
            'レコード数分ループ
            Dim ListMax As Integer = 0
            ' Counting uses code "02"; it has to match the test in the fill loop below, or the
            ' column indices would leave the resized range.
            For rec = 0 To ReadRecord.Length - 1
                'ブランクスキップ
                If ReadRecord(rec) <> "" Then
                    Dim F As String = ReadRecord(rec).Substring(7, 2)
                    '02
                    If F = "02" Then
                        ListMax = ListMax + 1
                    End If
                End If
            Next
            ' A file holding only other kinds returns True without touching the table, so calling
            ' all three functions on one mixed file is harmless for absent kinds.
            If ListMax = 0 Then
                RtnVal = True
                Exit Try
            End If

            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, ListMax - 1)
                wKEEP = -1
                data_idx = 0
            Else
                data_idx = JISYFDW2.GetLength(1)
                ' New columns follow those from earlier calls. If DJIY0603101 ran first on the
                ' same file, its "01" columns come first and these "02" columns after them.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + ListMax)
                wKEEP = data_idx
            End If

            'レコード数分ループ
            For rec = 0 To ReadRecord.Length - 1

                'ブランクスキップ
                If ReadRecord(rec) = "" Then
                    ' Empty lines are skipped, including the one a final CRLF leaves.
                    Continue For
                Else
                    ReadLine = ReadRecord(rec)

                    ' As in the first pass, the test uses the raw line, so padding cannot change
                    ' which lines are stored.
                    Dim KBN As String = ReadLine.Substring(7, 2)

                    If KBN = "02" Then
                        rec_idx = rec_idx + 1
                        ' For kind "02" the last index written is 75, so indices 7 and 76 to 200
                        ' stay "".
                        For i As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(i, rec_idx + data_idx) = ""
                        Next

                        ReadLine = PadNameField(ReadLine, enc)
                        JISYFDW2(0, rec_idx + data_idx) = ReadLine.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '1:資金調達
                        JISYFDW2(1, rec_idx + data_idx) = ReadLine.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '2:手形等の資金化
                        JISYFDW2(2, rec_idx + data_idx) = ReadLine.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '3:決算期
                        JISYFDW2(3, rec_idx + data_idx) = ReadLine.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '4:区分
                        JISYFDW2(4, rec_idx + data_idx) = ReadLine.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '5:データ基準日
                        JISYFDW2(5, rec_idx + data_idx) = ReadLine.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '6:企業規模
                        JISYFDW2(6, rec_idx + data_idx) = ReadLine.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '7:未使用
                        ' The layout diverges from "01" here: index 9 is 13 characters at 113,
                        ' where "01" has 6, so offsets from one kind can't be reused for another.
                        JISYFDW2(8, rec_idx + data_idx) = ReadLine.Substring(100, 13).TrimEnd() '9:総資本額
                        JISYFDW2(9, rec_idx + data_idx) = ReadLine.Substring(113, 13).TrimEnd() '10:棚卸資産
                        JISYFDW2(10, rec_idx + data_idx) = ReadLine.Substring(126, 13).TrimEnd() '11:有形固定資産
                        JISYFDW2(11, rec_idx + data_idx) = ReadLine.Substring(139, 13).TrimEnd() '12:短期金融資産額
                        JISYFDW2(12, rec_idx + data_idx) = ReadLine.Substring(152, 13).TrimEnd() '13:売上債権額
                        JISYFDW2(13, rec_idx + data_idx) = ReadLine.Substring(165, 13).TrimEnd() '14:受取手形
                        JISYFDW2(14, rec_idx + data_idx) = ReadLine.Substring(178, 13).TrimEnd() '15:支払手形
                        JISYFDW2(15, rec_idx + data_idx) = ReadLine.Substring(191, 13).TrimEnd() '16:流動負債
                        JISYFDW2(16, rec_idx + data_idx) = ReadLine.Substring(204, 13).TrimEnd() '17:固定負債額
                        JISYFDW2(17, rec_idx + data_idx) = ReadLine.Substring(217, 13).TrimEnd() '18:剰余金額
                        JISYFDW2(18, rec_idx + data_idx) = ReadLine.Substring(230, 13).TrimEnd() '19:売上額
                        JISYFDW2(19, rec_idx + data_idx) = ReadLine.Substring(243, 13).TrimEnd() '20:売上総利益額
                        ' After this first 10-character count at 256, the layout repeats six
                        ' 13-character fields followed by one 10-character count, for example 266
                        ' to 331, then 344.
                        JISYFDW2(20, rec_idx + data_idx) = ReadLine.Substring(256, 10).TrimEnd() '21:企業数
                        JISYFDW2(21, rec_idx + data_idx) = ReadLine.Substring(266, 13).TrimEnd() '22:食料品製造業
                        JISYFDW2(22, rec_idx + data_idx) = ReadLine.Substring(279, 13).TrimEnd() '23:建築工事業
                        JISYFDW2(23, rec_idx + data_idx) = ReadLine.Substring(292, 13).TrimEnd() '24:建設設備工事及び解体工事業
                        JISYFDW2(24, rec_idx + data_idx) = ReadLine.Substring(305, 13).TrimEnd() '25:繊維工業
                        JISYFDW2(25, rec_idx + data_idx) = ReadLine.Substring(318, 13).TrimEnd() '26:パルプ、紙、紙加工品製造業
                        JISYFDW2(26, rec_idx + data_idx) = ReadLine.Substring(331, 13).TrimEnd() '27:化学工業
                        JISYFDW2(27, rec_idx + data_idx) = ReadLine.Substring(344, 10).TrimEnd() '28:企業数
                        JISYFDW2(28, rec_idx + data_idx) = ReadLine.Substring(354, 13).TrimEnd() '29:窯業・土石製品製造業
                        JISYFDW2(29, rec_idx + data_idx) = ReadLine.Substring(367, 13).TrimEnd() '30:鉄鋼業
                        JISYFDW2(30, rec_idx + data_idx) = ReadLine.Substring(380, 13).TrimEnd() '31:非鉄金属製造業
                        JISYFDW2(31, rec_idx + data_idx) = ReadLine.Substring(393, 13).TrimEnd() '32:金属製品製造業
                        JISYFDW2(32, rec_idx + data_idx) = ReadLine.Substring(406, 13).TrimEnd() '33:一般機械器具製造業
                        JISYFDW2(33, rec_idx + data_idx) = ReadLine.Substring(419, 13).TrimEnd() '34:電気機械器具製造業
                        JISYFDW2(34, rec_idx + data_idx) = ReadLine.Substring(432, 10).TrimEnd() '35:企業数
                        JISYFDW2(35, rec_idx + data_idx) = ReadLine.Substring(442, 13).TrimEnd() '36:輸送用機械器具製造業
                        JISYFDW2(36, rec_idx + data_idx) = ReadLine.Substring(455, 13).TrimEnd() '37:その他の製造業
                        JISYFDW2(37, rec_idx + data_idx) = ReadLine.Substring(468, 13).TrimEnd() '38:電気、ガス、熱供給、水道業
                        JISYFDW2(38, rec_idx + data_idx) = ReadLine.Substring(481, 13).TrimEnd() '39:情報通信業
                        JISYFDW2(39, rec_idx + data_idx) = ReadLine.Substring(494, 13).TrimEnd() '40:運輸業
                        JISYFDW2(40, rec_idx + data_idx) = ReadLine.Substring(507, 13).TrimEnd() '41:卸売業
                        JISYFDW2(41, rec_idx + data_idx) = ReadLine.Substring(520, 10).TrimEnd() '42:企業数
                        JISYFDW2(42, rec_idx + data_idx) = ReadLine.Substring(530, 13).TrimEnd() '43:小売業
                        JISYFDW2(43, rec_idx + data_idx) = ReadLine.Substring(543, 13).TrimEnd() '44:金融、保険業
                        JISYFDW2(44, rec_idx + data_idx) = ReadLine.Substring(556, 13).TrimEnd() '45:不動産業
                        JISYFDW2(45, rec_idx + data_idx) = ReadLine.Substring(569, 13).TrimEnd() '46:物品賃貸・その他の商店サービス
                        JISYFDW2(46, rec_idx + data_idx) = ReadLine.Substring(582, 13).TrimEnd() '47:物品、教育支援業
                        JISYFDW2(47, rec_idx + data_idx) = ReadLine.Substring(595, 13).TrimEnd() '48:その他のサービス業
                        JISYFDW2(48, rec_idx + data_idx) = ReadLine.Substring(608, 10).TrimEnd() '49:企業数
                        JISYFDW2(49, rec_idx + data_idx) = ReadLine.Substring(618, 13).TrimEnd() '50:輸送用機械器具（大）
                        JISYFDW2(50, rec_idx + data_idx) = ReadLine.Substring(631, 13).TrimEnd() '51:電子部品・デバイス・電子回路（大）
                        JISYFDW2(51, rec_idx + data_idx) = ReadLine.Substring(644, 13).TrimEnd() '52:電気機械器具産業（大）
                        JISYFDW2(52, rec_idx + data_idx) = ReadLine.Substring(657, 13).TrimEnd() '53:総合工事業（大）
                        JISYFDW2(53, rec_idx + data_idx) = ReadLine.Substring(670, 13).TrimEnd() '54:職別工事業（大）
                        JISYFDW2(54, rec_idx + data_idx) = ReadLine.Substring(683, 13).TrimEnd() '55:設備工事業
                        JISYFDW2(55, rec_idx + data_idx) = ReadLine.Substring(696, 10).TrimEnd() '56:総合設備工事業（大）
                        JISYFDW2(56, rec_idx + data_idx) = ReadLine.Substring(706, 13).TrimEnd() '57:窯業・土石製品（大）
                        JISYFDW2(57, rec_idx + data_idx) = ReadLine.Substring(719, 13).TrimEnd() '58:金属製品（大）
                        JISYFDW2(58, rec_idx + data_idx) = ReadLine.Substring(732, 13).TrimEnd() '59:食料品（大）
                        JISYFDW2(59, rec_idx + data_idx) = ReadLine.Substring(745, 13).TrimEnd() '60:たの他の製造業（大）
                        JISYFDW2(60, rec_idx + data_idx) = ReadLine.Substring(758, 13).TrimEnd() '61:農・林・漁・鉱業（大）
                        JISYFDW2(61, rec_idx + data_idx) = ReadLine.Substring(771, 13).TrimEnd() '62:家具・装飾品製造業
                        JISYFDW2(62, rec_idx + data_idx) = ReadLine.Substring(784, 10).TrimEnd() '63:企業数
                        JISYFDW2(63, rec_idx + data_idx) = ReadLine.Substring(794, 13).TrimEnd() '64:医薬品（大）
                        JISYFDW2(64, rec_idx + data_idx) = ReadLine.Substring(807, 13).TrimEnd() '65:看板・標識機器等製造業（大）
                        JISYFDW2(65, rec_idx + data_idx) = ReadLine.Substring(820, 13).TrimEnd() '66:「出版・印刷・同関連業（大）
                        JISYFDW2(66, rec_idx + data_idx) = ReadLine.Substring(833, 13).TrimEnd() '67:衣服・その他のセンイ製品製造業（大）
                        JISYFDW2(67, rec_idx + data_idx) = ReadLine.Substring(846, 13).TrimEnd() '68:石油・石炭製品（大）
                        JISYFDW2(68, rec_idx + data_idx) = ReadLine.Substring(859, 13).TrimEnd() '69:化学工業（大）
                        JISYFDW2(69, rec_idx + data_idx) = ReadLine.Substring(872, 10).TrimEnd() '70:企業数
                        JISYFDW2(70, rec_idx + data_idx) = ReadLine.Substring(882, 13).TrimEnd() '71:非鉄金属製造業（大）
                        JISYFDW2(71, rec_idx + data_idx) = ReadLine.Substring(895, 13).TrimEnd() '72:精密機械器具製造業（大）
                        JISYFDW2(72, rec_idx + data_idx) = ReadLine.Substring(908, 13).TrimEnd() '73:一般機械器具製造業（大）
                        JISYFDW2(73, rec_idx + data_idx) = ReadLine.Substring(921, 13).TrimEnd() '74:窯業・土石製品（大）
                        JISYFDW2(74, rec_idx + data_idx) = ReadLine.Substring(934, 13).TrimEnd() '75:木材・木製品（大）
                        ' The last field ends at 947 + 13 = 960, the minimum padded length for a
                        ' "02" line; shorter lines throw and roll back the call.
                        JISYFDW2(75, rec_idx + data_idx) = ReadLine.Substring(947, 13).TrimEnd() '76:ゴム製品製造業（大）

                    End If

                End If

            Next

            ' Reached only when the fill loop finished without an exception. That loop matches the
            ' same lines the first pass counted, so with ListMax above 0, rec_idx is at least 0
            ' here.
            If rec_idx >= 0 Then
                RtnVal = True
            End If

        Catch ex As Exception
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Shrinking to wKEEP - 1 keeps the columns from earlier calls, including other
                ' kinds, and removes every "02" column added here.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            RtnVal = False
        Finally
        End Try

        Return RtnVal

    End Function

    ''' <summary>
    ''' Same load for kind "03" lines, with the shortest layout. After the header fields it holds
    ''' one 10-character field at offset 100 followed by seven 13-character fields ending at 201.
    ''' </summary>
    Public Function DJIY0603103(ByVal gFILE As String) As Boolean
        Dim RtnVal As Boolean = False '返却値

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            If System.IO.File.Exists(gFILE) = False Then
                RtnVal = False
                Exit Try
            End If

            Dim ReadRecord() As String = Nothing
            Dim ReadLine As String = ""
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim br As New System.IO.StreamReader(gFILE, enc)
            Dim buff As String = br.ReadToEnd()
            Dim data_idx As Integer = 0
            Dim rec_idx As Integer = -1
            br.Close()
            '改行で分割
            ReadRecord = Split(buff, vbCrLf)
            'レコード数分ループ
            Dim ListMax As Integer = 0
            For rec = 0 To ReadRecord.Length - 1
                'ブランクスキップ
                If ReadRecord(rec) <> "" Then
                    ' Codes are compared as exact two-character strings, so " 3" or "3 " at
                    ' offsets 7–8 does not count as "03".
                    Dim F As String = ReadRecord(rec).Substring(7, 2)
                    '03
                    If F = "03" Then
                        ListMax = ListMax + 1
                    End If
                End If
            Next
            If ListMax = 0 Then
                RtnVal = True
                Exit Try
            End If

            If JISYFDW2 Is Nothing Then
                ' The table is created here only if no earlier call did. Its size then reflects
                ' just the "03" records, and later calls grow it.
                ReDim JISYFDW2(200, ListMax - 1)
                wKEEP = -1
                data_idx = 0
            Else
                data_idx = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + ListMax)
                ' If the ReDim itself threw, wKEEP would still be -2 and the Catch would leave the
                ' table at its earlier size.
                wKEEP = data_idx
            End If

            'レコード数分ループ
            For rec = 0 To ReadRecord.Length - 1

                'ブランクスキップ
                If ReadRecord(rec) = "" Then
                    ' Empty lines are skipped, including the one a final CRLF leaves.
                    Continue For
                Else
                    ReadLine = ReadRecord(rec)

                    Dim KBN As String = ReadLine.Substring(7, 2)

                    If KBN = "03" Then
                        rec_idx = rec_idx + 1
                        ' Blanking leaves indices 7 and 16 to 200 as "" for "03" records, so most
                        ' of each such column stays empty.
                        For i As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(i, rec_idx + data_idx) = ""
                        Next

                        ReadLine = PadNameField(ReadLine, enc)
                        JISYFDW2(0, rec_idx + data_idx) = ReadLine.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '1:資金調達
                        JISYFDW2(1, rec_idx + data_idx) = ReadLine.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '2:手形等の資金化
                        JISYFDW2(2, rec_idx + data_idx) = ReadLine.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '3:決算期
                        JISYFDW2(3, rec_idx + data_idx) = ReadLine.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '4:区分
                        JISYFDW2(4, rec_idx + data_idx) = ReadLine.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '5:データ基準日
                        JISYFDW2(5, rec_idx + data_idx) = ReadLine.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '6:企業規模
                        JISYFDW2(6, rec_idx + data_idx) = ReadLine.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '7:未使用
                        ' Unlike the other two kinds, the first slot at index 8 is a 10-character
                        ' field, so the following offsets step from 110.
                        JISYFDW2(8, rec_idx + data_idx) = ReadLine.Substring(100, 10).TrimEnd() '9:中小企業数
                        JISYFDW2(9, rec_idx + data_idx) = ReadLine.Substring(110, 13).TrimEnd() '10:大企業倒産
                        JISYFDW2(10, rec_idx + data_idx) = ReadLine.Substring(123, 13).TrimEnd() '11:中堅企業倒産
                        JISYFDW2(11, rec_idx + data_idx) = ReadLine.Substring(136, 13).TrimEnd() '12:中小企業1000万円以上
                        JISYFDW2(12, rec_idx + data_idx) = ReadLine.Substring(149, 13).TrimEnd() '13:中小企業3000万円未満
                        JISYFDW2(13, rec_idx + data_idx) = ReadLine.Substring(162, 13).TrimEnd() '14:中小企業5000万円未満
                        JISYFDW2(14, rec_idx + data_idx) = ReadLine.Substring(175, 13).TrimEnd() '15:中小企業3億円未満
                        ' The final field ends at 188 + 13 = 201, so a padded "03" line needs at
                        ' least 201 characters or the call is rolled back.
                        JISYFDW2(15, rec_idx + data_idx) = ReadLine.Substring(188, 13).TrimEnd() '16:中小企業3億円未満

                    End If

                End If

            Next

            If rec_idx >= 0 Then
                RtnVal = True
            End If

        Catch ex As Exception
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' For example, with wKEEP = 5 the table returns to upper bound 4, that is 5
                ' columns, dropping all "03" columns this call added.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            RtnVal = False
        Finally
        End Try

        ' Same meaning as the other two functions: True for no matching lines or a full load,
        ' False for a missing file or any exception.
        Return RtnVal
    End Function

End Class
