' Three parallel readers load fixed-width Shift-JIS text files into the shared two-dimensional
' string table JISYFDW2, one method per record number 01, 02 or 03 found at character positions 7
' and 8 of each CRLF-separated line. Each reader makes two passes over the lines: the first counts
' the matching records so the row dimension can be grown once, and the second clears each new row
' and slices the record into columns. Rows are appended after any rows already present, so calling
' the readers in turn builds one table that mixes record types, and column 3 holds the record
' number that tells which column layout a row uses. Columns 0 to 6 share one header layout in all
' three readers. On any exception the table is cut back to its size before the call.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Reads gFILE and appends one row per line whose record number is 01. Returns False when the
    ''' file is missing or any step throws. Returns True when the file holds no 01 records, leaving
    ''' JISYFDW2 as it was, and also after every such record is stored.
    ''' </summary>
    Public Function DJIY0603201(ByVal gFILE As String) As Boolean
        Dim JS_flg As Boolean = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file returns False before wKEEP changes, so the Catch block has nothing to
            ' undo.
            If System.IO.File.Exists(gFILE) = False Then
                Return False
            End If

            'ローカル変数宣言
            Dim vntRecord() As String = Nothing
            Dim strRecord As String = ""
            ' If code page 932 is unavailable on the runtime, GetEncoding throws and the Catch
            ' returns False with the table untouched, because wKEEP is still -2.
            Dim objSJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            'Shift-JIS
            Dim objFile As New System.IO.StreamReader(gFILE, objSJIS)
            ' The whole file is read into one string so the lines can be scanned twice without
            ' reopening the file.
            Dim datStr As String = objFile.ReadToEnd

            ' vlngFLG is the row where this call's first new row goes, and vlngLINE counts matched
            ' records from -1, so the first match lands at offset 0 from vlngFLG.
            Dim vlngFLG As Integer = 0
            Dim vlngLINE As Integer = -1
            Dim vntFNO As String

            objFile.Close()

            'CRLFで分割 
            vntRecord = Split(datStr, vbCrLf)

            'レコード数カウントして領域を増やす（１）
            Dim vntLEN01 As Integer = 0
            ' The first pass only counts. Split uses CRLF alone, so a line ended by a bare LF
            ' stays joined to the next one and is read as a single record.
            For iRecord = 0 To vntRecord.Length - 1
                If vntRecord(iRecord) <> "" Then
                    ' A non-empty line shorter than 9 characters
                    ' throws here, and the call returns False before the table has been touched.
                    vntFNO = vntRecord(iRecord).Substring(7, 2)
                    ' The comparison is exact, so a field such as " 1" or "1 " is not counted and
                    ' is also ignored by the second pass.
                    If vntFNO = "01" Then
                        vntLEN01 = vntLEN01 + 1
                    End If
                End If
            Next

            ' A file with no 01 records returns True without resizing JISYFDW2, so a caller sees
            ' success even though the file added zero rows.
            If vntLEN01 = 0 Then
                Return True
            Else
                If JISYFDW2 Is Nothing Then
                    ' On first use the table gets 201 columns (indices 0 to 200) and exactly
                    ' vntLEN01 rows. wKEEP = -1 tells the Catch to discard the whole table.
                    ReDim JISYFDW2(200, vntLEN01 - 1)
                    wKEEP = -1
                    vlngFLG = 0
                Else
                    vlngFLG = JISYFDW2.GetLength(1)
                    ' ReDim Preserve can change only the last dimension, which is why rows are the
                    ' second index. Example: 5 existing rows and 3 matching records give vlngFLG =
                    ' 5 and a new upper bound of 5 - 1 + 3 = 7, so the new rows are 5, 6 and 7.
                    ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + vntLEN01)
                    wKEEP = vlngFLG
                End If
            End If

            '順次レコードの読み込み
            For iRecord = 0 To vntRecord.Length - 1
                '空行は読み飛ばす
                If vntRecord(iRecord) = "" Then Continue For

                ' Empty lines are skipped, including the one a final CRLF leaves.
                strRecord = vntRecord(iRecord)
                'レコード№
                vntFNO = strRecord.Substring(7, 2)

                '■FDW-01
                If vntFNO = "01" Then
                    ' vlngLINE + vlngFLG is the target row. It stays in bounds because this pass
                    ' matches exactly the records counted in the first pass.
                    vlngLINE = vlngLINE + 1       '行をカウントアップ
                    ' Rows added by ReDim hold Nothing. Every column is set to "" first, so the
                    ' columns this layout never writes, such as 7, 10 and 11, read as empty
                    ' strings rather than Nothing.
                    For c = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(c, vlngLINE + vlngFLG) = ""
                    Next
                    ' The slice positions below apply to the string PadNameField returns, not to
                    ' the raw line, so a change in that helper's output length shifts every field
                    ' after the name.
                    strRecord = PadNameField(strRecord, objSJIS)
                    ' Header fields 0 to 6 are trimmed on the right and stripped of commas,
                    ' apostrophes, semicolons and double quotes. Their widths, 2+2+3+2+6+1+84, add
                    ' up to 100, which is where the first amount field begins.
                    JISYFDW2(0, vlngLINE + vlngFLG) = strRecord.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      'レコード種別
                    JISYFDW2(1, vlngLINE + vlngFLG) = strRecord.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      'システムコード
                    JISYFDW2(2, vlngLINE + vlngFLG) = strRecord.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      'データ区分
                    JISYFDW2(3, vlngLINE + vlngFLG) = strRecord.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      'レコード№
                    JISYFDW2(4, vlngLINE + vlngFLG) = strRecord.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      '証憑番号（昭和元号は／で返還
                    JISYFDW2(5, vlngLINE + vlngFLG) = strRecord.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '更新区分
                    JISYFDW2(6, vlngLINE + vlngFLG) = strRecord.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")    '漢字氏名
                    ' The slices below run back to back, and the last one ends at position 584. A
                    ' shorter 01 record makes Substring throw partway through, and the table is put
                    ' back as it was before the call.
                    JISYFDW2(8, vlngLINE + vlngFLG) = strRecord.Substring(100, 13).TrimEnd  '12131 現金支給額（年金）
                    ' Amount fields get only TrimEnd. Leading spaces and any commas or quotes stay
                    ' in the stored value.
                    JISYFDW2(9, vlngLINE + vlngFLG) = strRecord.Substring(113, 6).TrimEnd()  '支給月
                    JISYFDW2(12, vlngLINE + vlngFLG) = strRecord.Substring(119, 13).TrimEnd  '12132 現金支給額（一時）
                    JISYFDW2(13, vlngLINE + vlngFLG) = strRecord.Substring(132, 6).TrimEnd  '支給月

                    ' Columns 10, 11, 14 and 15 are skipped in this layout and keep the "" set by
                    ' the clearing loop. The same holds for 19, 20, 23 and 24 further on.
                    JISYFDW2(16, vlngLINE + vlngFLG) = strRecord.Substring(138, 2).TrimEnd  '61071 トレンド管理番号　1-1
                    JISYFDW2(17, vlngLINE + vlngFLG) = strRecord.Substring(140, 2).TrimEnd  '61072 トレンド管理番号　1-2
                    JISYFDW2(18, vlngLINE + vlngFLG) = strRecord.Substring(142, 6).TrimEnd()  '61072 トレンド管理番号　1-3
                    JISYFDW2(21, vlngLINE + vlngFLG) = strRecord.Substring(148, 13).TrimEnd  '12133 現金支給額（照合）
                    JISYFDW2(22, vlngLINE + vlngFLG) = strRecord.Substring(161, 6).TrimEnd  '支給月

                    JISYFDW2(25, vlngLINE + vlngFLG) = strRecord.Substring(167, 13).TrimEnd  '12134 現金支給額（遺族）
                    JISYFDW2(26, vlngLINE + vlngFLG) = strRecord.Substring(180, 13).TrimEnd  '12151 一括差引金額（年金）
                    JISYFDW2(27, vlngLINE + vlngFLG) = strRecord.Substring(193, 13).TrimEnd  '12152 一括差引金額（一時）
                    JISYFDW2(28, vlngLINE + vlngFLG) = strRecord.Substring(206, 13).TrimEnd  '12153 一括差引金額（照合）
                    JISYFDW2(29, vlngLINE + vlngFLG) = strRecord.Substring(219, 13).TrimEnd  '12154 一括差引金額（遺族）
                    ' This 10-character field is one of four in the 01 layout, at 232, 320, 408
                    ' and 496. All the others are 13 wide, so each next start is the previous
                    ' start plus 13 or 10.
                    JISYFDW2(30, vlngLINE + vlngFLG) = strRecord.Substring(232, 10).TrimEnd  '1220-6 一括差引支払区分

                    JISYFDW2(31, vlngLINE + vlngFLG) = strRecord.Substring(242, 13).TrimEnd  '12421 課税額調整額（年金）
                    JISYFDW2(32, vlngLINE + vlngFLG) = strRecord.Substring(255, 13).TrimEnd  '12422 課税額調整額（一時）
                    JISYFDW2(33, vlngLINE + vlngFLG) = strRecord.Substring(268, 13).TrimEnd  '12423 課税額調整額（照合）
                    JISYFDW2(34, vlngLINE + vlngFLG) = strRecord.Substring(281, 13).TrimEnd  '12424 課税額調整額（遺族）
                    JISYFDW2(35, vlngLINE + vlngFLG) = strRecord.Substring(294, 13).TrimEnd  '12521 一時払退職金・一時金（年金）
                    JISYFDW2(36, vlngLINE + vlngFLG) = strRecord.Substring(307, 13).TrimEnd  '12522 一時払退職金・一時金（一時）
                    JISYFDW2(37, vlngLINE + vlngFLG) = strRecord.Substring(320, 10).TrimEnd  '12523 一時払退職金・一時金（照合）

                    JISYFDW2(38, vlngLINE + vlngFLG) = strRecord.Substring(330, 13).TrimEnd  '12525 一時払退職金・一時金（遺族）
                    JISYFDW2(39, vlngLINE + vlngFLG) = strRecord.Substring(343, 13).TrimEnd  '12621 一時払退職金・一時金（年金）取消額
                    JISYFDW2(40, vlngLINE + vlngFLG) = strRecord.Substring(356, 13).TrimEnd  '12622 一時払退職金・一時金（一時）取消額
                    JISYFDW2(41, vlngLINE + vlngFLG) = strRecord.Substring(369, 13).TrimEnd  '12623 一時払退職金・一時金（照合）取消額
                    JISYFDW2(42, vlngLINE + vlngFLG) = strRecord.Substring(382, 13).TrimEnd  '12624 一時払退職金・一時金（遺族）取消額
                    JISYFDW2(43, vlngLINE + vlngFLG) = strRecord.Substring(395, 13).TrimEnd  '12721 一括差引支給額（年金）
                    JISYFDW2(44, vlngLINE + vlngFLG) = strRecord.Substring(408, 10).TrimEnd  '12722 一括差引支給額（一時）
                    JISYFDW2(45, vlngLINE + vlngFLG) = strRecord.Substring(418, 13).TrimEnd  '12723 一括差引支給額（照合）

                    JISYFDW2(46, vlngLINE + vlngFLG) = strRecord.Substring(431, 13).TrimEnd  '12724 一括差引支給額（遺族）
                    JISYFDW2(47, vlngLINE + vlngFLG) = strRecord.Substring(444, 13).TrimEnd  '12821 徴収額（年金）
                    JISYFDW2(48, vlngLINE + vlngFLG) = strRecord.Substring(457, 13).TrimEnd  '12822 徴収額（一時）
                    JISYFDW2(49, vlngLINE + vlngFLG) = strRecord.Substring(470, 13).TrimEnd  '12823 徴収額（照合）
                    JISYFDW2(50, vlngLINE + vlngFLG) = strRecord.Substring(483, 13).TrimEnd  '12824 徴収額（遺族）
                    JISYFDW2(51, vlngLINE + vlngFLG) = strRecord.Substring(496, 10).TrimEnd  '12922 戻し入れ（一時）
                    JISYFDW2(52, vlngLINE + vlngFLG) = strRecord.Substring(506, 13).TrimEnd  '12923 戻し入れ（照合）

                    ' Column 53 follows column 52 directly: 506 + 13 = 519. Columns 58 to 200 are
                    ' never written and stay "".
                    JISYFDW2(53, vlngLINE + vlngFLG) = strRecord.Substring(519, 13).TrimEnd
                    JISYFDW2(54, vlngLINE + vlngFLG) = strRecord.Substring(532, 13).TrimEnd  '12924 戻し入れ（遺族）
                    JISYFDW2(55, vlngLINE + vlngFLG) = strRecord.Substring(545, 13).TrimEnd  '還付
                    JISYFDW2(56, vlngLINE + vlngFLG) = strRecord.Substring(558, 13).TrimEnd  '還付加算金
                    JISYFDW2(57, vlngLINE + vlngFLG) = strRecord.Substring(571, 13).TrimEnd  '特例加算額

                End If
            Next

            ' Reached only after every matching record was stored. vlngLINE + 1 is the number of
            ' rows this call added.
            If vlngLINE >= 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception, such as a short record or an unreadable file, ends up here, and the
            ' table is put back as it was before the call.
            If wKEEP = -1 Then
                ' A table created by this call is dropped, so the next reader call builds a new
                ' one from its own count.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Example: with wKEEP = 5 the upper bound goes back to 4, keeping rows 0 to 4 and
                ' dropping any row this call had filled in part or in full.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally

        End Try
        Return JS_flg
    End Function

    ''' <summary>
    ''' Same two-pass reader as DJIY0603201, but for record number 02 and with its own column layout
    ''' after the shared header. It appends to the same JISYFDW2, so its rows follow any rows the
    ''' other readers left.
    ''' </summary>
    Public Function DJIY0603202(ByVal gFILE As String) As Boolean
        Dim JS_flg As Boolean = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file returns False with the table untouched, since wKEEP is still -2.
            If System.IO.File.Exists(gFILE) = False Then
                Return False
            End If

            'ローカル変数宣言
            Dim vntRecord() As String = Nothing
            Dim strRecord As String = ""
            Dim objSJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            'Shift-JIS
            Dim objFile As New System.IO.StreamReader(gFILE, objSJIS)
            Dim datStr As String = objFile.ReadToEnd

            Dim vlngFLG As Integer = 0
            ' vlngLINE again starts at -1, so the first 02 record goes to row vlngFLG.
            Dim vlngLINE As Integer = -1
            Dim vntFNO As String

            objFile.Close()

            'CRLFで分割 
            vntRecord = Split(datStr, vbCrLf)

            'レコード数カウントして領域を増やす（１）
            Dim vntLEN01 As Integer = 0
            For iRecord = 0 To vntRecord.Length - 1
                If vntRecord(iRecord) <> "" Then
                    vntFNO = vntRecord(iRecord).Substring(7, 2)
                    ' Every non-empty line of any type is tested, so a file may mix record
                    ' numbers, and only the 02 lines are counted here.
                    If vntFNO = "02" Then
                        vntLEN01 = vntLEN01 + 1
                    End If
                End If
            Next

            ' No 02 records means True with no change to the table, even if the file contains
            ' other record types.
            If vntLEN01 = 0 Then
                Return True
            Else
                If JISYFDW2 Is Nothing Then
                    ' A new table gets exactly one row per 02 record. Rows from other record types
                    ' exist only if another reader ran earlier.
                    ReDim JISYFDW2(200, vntLEN01 - 1)
                    wKEEP = -1
                    vlngFLG = 0
                Else
                    vlngFLG = JISYFDW2.GetLength(1)
                    ' Example: a table holding 3 rows from DJIY0603201 and a file with 2 records
                    ' of type 02 give vlngFLG = 3, an upper bound of 4, and new rows 3 and 4.
                    ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + vntLEN01)
                    wKEEP = vlngFLG
                End If
            End If

            '順次レコードの読み込み
            For iRecord = 0 To vntRecord.Length - 1
                '空行は読み飛ばす
                If vntRecord(iRecord) = "" Then Continue For

                strRecord = vntRecord(iRecord)
                'レコード№
                vntFNO = strRecord.Substring(7, 2)

                '■FDW-02
                If vntFNO = "02" Then
                    vlngLINE = vlngLINE + 1       '行をカウントアップ
                    ' Clearing matters here too, because this layout never writes column 7 or
                    ' columns 40 to 200.
                    For c = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(c, vlngLINE + vlngFLG) = ""
                    Next
                    ' Slicing below works on the PadNameField result, with the same 100-character
                    ' header as the other readers.
                    strRecord = PadNameField(strRecord, objSJIS)
                    JISYFDW2(0, vlngLINE + vlngFLG) = strRecord.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      'レコード種別
                    JISYFDW2(1, vlngLINE + vlngFLG) = strRecord.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      'システムコード
                    JISYFDW2(2, vlngLINE + vlngFLG) = strRecord.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      'データ区分
                    JISYFDW2(3, vlngLINE + vlngFLG) = strRecord.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      'レコード№
                    JISYFDW2(4, vlngLINE + vlngFLG) = strRecord.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      '証憑番号（昭和元号は／で返還
                    JISYFDW2(5, vlngLINE + vlngFLG) = strRecord.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '更新区分
                    JISYFDW2(6, vlngLINE + vlngFLG) = strRecord.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")    '漢字氏名
                    ' From position 100 the 02 layout runs back to back through columns 8 to 39.
                    ' Most fields are 13 wide, with 10-character fields at 100, 188 and 276. The
                    ' last field ends at 494 + 13 = 507, and a shorter record throws partway,
                    ' which the Catch undoes.
                    JISYFDW2(8, vlngLINE + vlngFLG) = strRecord.Substring(100, 10).TrimEnd  '61071 校正事由
                    JISYFDW2(9, vlngLINE + vlngFLG) = strRecord.Substring(110, 13).TrimEnd  '12131 現金支給額　年金－国民年金（本人分）
                    JISYFDW2(10, vlngLINE + vlngFLG) = strRecord.Substring(123, 13).TrimEnd  '12132 現金支給額　年金－国民年金（配偶者分）
                    JISYFDW2(11, vlngLINE + vlngFLG) = strRecord.Substring(136, 13).TrimEnd  '12133 現金支給額　年金－一般（本人分）

                    JISYFDW2(12, vlngLINE + vlngFLG) = strRecord.Substring(149, 13).TrimEnd
                    JISYFDW2(13, vlngLINE + vlngFLG) = strRecord.Substring(162, 13).TrimEnd
                    JISYFDW2(14, vlngLINE + vlngFLG) = strRecord.Substring(175, 13).TrimEnd
                    JISYFDW2(15, vlngLINE + vlngFLG) = strRecord.Substring(188, 10).TrimEnd
                    JISYFDW2(16, vlngLINE + vlngFLG) = strRecord.Substring(198, 13).TrimEnd
                    JISYFDW2(17, vlngLINE + vlngFLG) = strRecord.Substring(211, 13).TrimEnd  '12133 現金支給額（照合）
                    JISYFDW2(18, vlngLINE + vlngFLG) = strRecord.Substring(224, 13).TrimEnd
                    JISYFDW2(19, vlngLINE + vlngFLG) = strRecord.Substring(237, 13).TrimEnd

                    JISYFDW2(20, vlngLINE + vlngFLG) = strRecord.Substring(250, 13).TrimEnd  '12134 現金支給額（遺族）
                    JISYFDW2(21, vlngLINE + vlngFLG) = strRecord.Substring(263, 13).TrimEnd  '61071 現金支給額　過年度調整
                    ' Example of the running offsets: 276 + 10 = 286 for column 23, then 286 + 13
                    ' = 299 for column 24.
                    JISYFDW2(22, vlngLINE + vlngFLG) = strRecord.Substring(276, 10).TrimEnd  '12151 現金支給額　過年度調整（本人分）
                    JISYFDW2(23, vlngLINE + vlngFLG) = strRecord.Substring(286, 13).TrimEnd  '12152 現金支給額　過年度調整（配偶者分）
                    JISYFDW2(24, vlngLINE + vlngFLG) = strRecord.Substring(299, 13).TrimEnd  '12153 現金支給額　一般（本人分）
                    JISYFDW2(25, vlngLINE + vlngFLG) = strRecord.Substring(312, 13).TrimEnd
                    JISYFDW2(26, vlngLINE + vlngFLG) = strRecord.Substring(325, 13).TrimEnd
                    JISYFDW2(27, vlngLINE + vlngFLG) = strRecord.Substring(338, 13).TrimEnd

                    JISYFDW2(28, vlngLINE + vlngFLG) = strRecord.Substring(351, 13).TrimEnd
                    JISYFDW2(29, vlngLINE + vlngFLG) = strRecord.Substring(364, 13).TrimEnd
                    JISYFDW2(30, vlngLINE + vlngFLG) = strRecord.Substring(377, 13).TrimEnd
                    JISYFDW2(31, vlngLINE + vlngFLG) = strRecord.Substring(390, 13).TrimEnd
                    JISYFDW2(32, vlngLINE + vlngFLG) = strRecord.Substring(403, 13).TrimEnd
                    JISYFDW2(33, vlngLINE + vlngFLG) = strRecord.Substring(416, 13).TrimEnd
                    JISYFDW2(34, vlngLINE + vlngFLG) = strRecord.Substring(429, 13).TrimEnd  '12212 一括差引金額（年金）
                    JISYFDW2(35, vlngLINE + vlngFLG) = strRecord.Substring(442, 13).TrimEnd  '12213 一括差引金額（一時）
                    JISYFDW2(36, vlngLINE + vlngFLG) = strRecord.Substring(455, 13).TrimEnd  '12214 一括差引金額（照合）

                    JISYFDW2(37, vlngLINE + vlngFLG) = strRecord.Substring(468, 13).TrimEnd
                    JISYFDW2(38, vlngLINE + vlngFLG) = strRecord.Substring(481, 13).TrimEnd
                    JISYFDW2(39, vlngLINE + vlngFLG) = strRecord.Substring(494, 13).TrimEnd

                End If
            Next

            ' vlngLINE + 1 is the count of 02 rows added by this call.
            If vlngLINE >= 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            If wKEEP = -1 Then
                ' Only a table this call created is discarded, and wKEEP = -1 marks that case.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Cuts the rows back to the count from before this call, so rows stored earlier by
                ' any reader remain as they were.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally

        End Try
        Return JS_flg
    End Function

    ''' <summary>
    ''' Same two-pass reader for record number 03, appending rows to the shared JISYFDW2 after any
    ''' rows that are already there.
    ''' </summary>
    Public Function DJIY0603203(ByVal gFILE As String) As Boolean
        Dim JS_flg As Boolean = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file returns False before any table change.
            If System.IO.File.Exists(gFILE) = False Then
                Return False
            End If

            'ローカル変数宣言
            Dim vntRecord() As String = Nothing
            Dim strRecord As String = ""
            Dim objSJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            'Shift-JIS
            Dim objFile As New System.IO.StreamReader(gFILE, objSJIS)
            Dim datStr As String = objFile.ReadToEnd

            Dim vlngFLG As Integer = 0
            ' vlngLINE counts the 03 records stored so far, starting at -1.
            Dim vlngLINE As Integer = -1
            Dim vntFNO As String

            objFile.Close()

            'CRLFで分割 
            vntRecord = Split(datStr, vbCrLf)

            'レコード数カウントして領域を増やす（１）
            Dim vntLEN01 As Integer = 0
            For iRecord = 0 To vntRecord.Length - 1
                If vntRecord(iRecord) <> "" Then
                    vntFNO = vntRecord(iRecord).Substring(7, 2)
                    ' Only lines with 03 at positions 7 and 8 are counted. Lines of other types
                    ' are passed over, but they still need at least 9 characters.
                    If vntFNO = "03" Then
                        vntLEN01 = vntLEN01 + 1
                    End If
                End If
            Next

            ' A file with no 03 records returns True and leaves the table unchanged.
            If vntLEN01 = 0 Then
                Return True
            Else
                If JISYFDW2 Is Nothing Then
                    ' A new table is sized to exactly the 03 records, with 201 columns.
                    ReDim JISYFDW2(200, vntLEN01 - 1)
                    wKEEP = -1
                    vlngFLG = 0
                Else
                    vlngFLG = JISYFDW2.GetLength(1)
                    ' The old row count is saved in both vlngFLG, the first new row, and wKEEP,
                    ' the size to restore on failure.
                    ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + vntLEN01)
                    wKEEP = vlngFLG
                End If
            End If

            '順次レコードの読み込み
            For iRecord = 0 To vntRecord.Length - 1
                '空行は読み飛ばす
                If vntRecord(iRecord) = "" Then Continue For

                strRecord = vntRecord(iRecord)
                'レコード№
                vntFNO = strRecord.Substring(7, 2)

                '■FDW-03
                If vntFNO = "03" Then
                    vlngLINE = vlngLINE + 1       '行をカウントアップ
                    ' This layout never writes column 7 or columns 38 to 200, so they keep the ""
                    ' set here.
                    For c = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(c, vlngLINE + vlngFLG) = ""
                    Next
                    ' Field positions below apply to the PadNameField result.
                    strRecord = PadNameField(strRecord, objSJIS)
                    JISYFDW2(0, vlngLINE + vlngFLG) = strRecord.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      'レコード種別
                    JISYFDW2(1, vlngLINE + vlngFLG) = strRecord.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      'システムコード
                    JISYFDW2(2, vlngLINE + vlngFLG) = strRecord.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      'データ区分
                    JISYFDW2(3, vlngLINE + vlngFLG) = strRecord.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      'レコード№
                    JISYFDW2(4, vlngLINE + vlngFLG) = strRecord.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      '証憑番号（昭和元号は／で返還
                    JISYFDW2(5, vlngLINE + vlngFLG) = strRecord.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '更新区分
                    JISYFDW2(6, vlngLINE + vlngFLG) = strRecord.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")    '漢字氏名
                    ' The 03 layout fills columns 8 to 37 back to back from position 100 to 478
                    ' (465 + 13). It has 10-character fields at 126, 214, 302 and 390, and every
                    ' other field is 13 wide.
                    JISYFDW2(8, vlngLINE + vlngFLG) = strRecord.Substring(100, 13).TrimEnd  '12131 一般（配偶者分）
                    JISYFDW2(9, vlngLINE + vlngFLG) = strRecord.Substring(113, 13).TrimEnd  '12132 一般（子１分）
                    JISYFDW2(10, vlngLINE + vlngFLG) = strRecord.Substring(126, 10).TrimEnd  '12133 子２分
                    JISYFDW2(11, vlngLINE + vlngFLG) = strRecord.Substring(136, 13).TrimEnd  '換算
                    JISYFDW2(12, vlngLINE + vlngFLG) = strRecord.Substring(149, 13).TrimEnd  '12151 振替支庫額（本人分）
                    JISYFDW2(13, vlngLINE + vlngFLG) = strRecord.Substring(162, 13).TrimEnd  '12152 振替支庫額（加給分）
                    JISYFDW2(14, vlngLINE + vlngFLG) = strRecord.Substring(175, 13).TrimEnd
                    JISYFDW2(15, vlngLINE + vlngFLG) = strRecord.Substring(188, 13).TrimEnd
                    JISYFDW2(16, vlngLINE + vlngFLG) = strRecord.Substring(201, 13).TrimEnd
                    JISYFDW2(17, vlngLINE + vlngFLG) = strRecord.Substring(214, 10).TrimEnd  '12313 増加額　一般（本人分）

                    JISYFDW2(18, vlngLINE + vlngFLG) = strRecord.Substring(224, 13).TrimEnd
                    JISYFDW2(19, vlngLINE + vlngFLG) = strRecord.Substring(237, 13).TrimEnd
                    JISYFDW2(20, vlngLINE + vlngFLG) = strRecord.Substring(250, 13).TrimEnd  '61071 増加額　一般（子１分）
                    JISYFDW2(21, vlngLINE + vlngFLG) = strRecord.Substring(263, 13).TrimEnd  '61071 変動額　年金　国民年金（本人分）
                    JISYFDW2(22, vlngLINE + vlngFLG) = strRecord.Substring(276, 13).TrimEnd  '61071 変動額　年金　国民年金（配偶者分）
                    JISYFDW2(23, vlngLINE + vlngFLG) = strRecord.Substring(289, 13).TrimEnd  '61071 変動額　年金　一般（本人分）
                    JISYFDW2(24, vlngLINE + vlngFLG) = strRecord.Substring(302, 10).TrimEnd  '61071 変動額　年金　一時

                    JISYFDW2(25, vlngLINE + vlngFLG) = strRecord.Substring(312, 13).TrimEnd  '12133 現金支給額（照合）
                    JISYFDW2(26, vlngLINE + vlngFLG) = strRecord.Substring(325, 13).TrimEnd
                    JISYFDW2(27, vlngLINE + vlngFLG) = strRecord.Substring(338, 13).TrimEnd
                    JISYFDW2(28, vlngLINE + vlngFLG) = strRecord.Substring(351, 13).TrimEnd
                    JISYFDW2(29, vlngLINE + vlngFLG) = strRecord.Substring(364, 13).TrimEnd
                    JISYFDW2(30, vlngLINE + vlngFLG) = strRecord.Substring(377, 13).TrimEnd
                    ' Example: 390 + 10 = 400, so column 32 starts at 400 and column 33 starts at
                    ' 413.
                    JISYFDW2(31, vlngLINE + vlngFLG) = strRecord.Substring(390, 10).TrimEnd  '12212 一括差引金額（年金）
                    JISYFDW2(32, vlngLINE + vlngFLG) = strRecord.Substring(400, 13).TrimEnd  '12213 一括差引金額（一時）
                    JISYFDW2(33, vlngLINE + vlngFLG) = strRecord.Substring(413, 13).TrimEnd  '12214 一括差引金額（照合）
                    JISYFDW2(34, vlngLINE + vlngFLG) = strRecord.Substring(426, 13).TrimEnd
                    JISYFDW2(35, vlngLINE + vlngFLG) = strRecord.Substring(439, 13).TrimEnd
                    JISYFDW2(36, vlngLINE + vlngFLG) = strRecord.Substring(452, 13).TrimEnd
                    JISYFDW2(37, vlngLINE + vlngFLG) = strRecord.Substring(465, 13).TrimEnd  '12321 課税額調整　由役（年金）

                End If
            Next

            ' vlngLINE + 1 is the count of 03 rows added by this call.
            If vlngLINE >= 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            If wKEEP = -1 Then
                ' The table this call created is dropped, so a later reader starts a new one.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Rows go back to the saved count wKEEP, and the columns stay at 201.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally

        End Try
        Return JS_flg
    End Function


End Class
