' Reads fixed-layout text records from a file and appends them as rows to the shared
' two-dimensional string table JISYFDW2. Each method handles one record kind, picked by the two
' characters at offset 7: "01", "02", or either "03" or "04". A method reads the whole file and
' counts the matching lines. It then grows the table's second dimension by that count in one ReDim
' and fills the new rows in file order, so rows from earlier calls keep their indices and
' contents. Calls may come in any order and may repeat, and each appends after the rows already
' there. If anything throws after the table has grown, it is cut back to its earlier row count, or
' reset to Nothing if the call created it, and the method returns False.
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' DJIY0601101_付加的な診療行為データ（KLJC_TERM) 
    ''' </summary>
    ''' <param name="gFILE">パス名付きファイル名</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DJIY0601101(ByVal gFILE As String) As Boolean

        ' The function's return variable starts False, so any exit below that does not set it to
        ' True reports failure.
        DJIY0601101 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file returns False before anything is read or resized, so JISYFDW2 stays
            ' exactly as the caller left it.
            If File.Exists(gFILE) = False Then
                DJIY0601101 = False

                Exit Function
            End If
            Dim ix As Integer
            Dim ij As Integer
            Dim strS() As String = Nothing
            Dim strRec As String = ""
            ' Code page 932 is Japanese Shift_JIS. After decoding, a double-byte character takes
            ' one character of the string, so a field holding such characters is shorter in
            ' characters than in bytes. The same encoding is handed to PadNameField below.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            Dim objReader As StreamReader = New StreamReader(gFILE, enc)

            '読み込み
            Dim StData As String = objReader.ReadToEnd()
            Dim sRow As Integer = 0
            Dim SEQESREK As Integer = -1

            ' The reader is closed once the whole text is in memory, and both passes below work on
            ' that one string.
            objReader.Close()

            ' Split breaks only on CR LF pairs. A file ending in CR LF leaves a trailing empty
            ' element. A file with bare LF line ends would come through as one long element.
            strS = Split(StData, vbCrLf)  'データを改行で単純に分割

            'データ件数の取得
            Dim RWCNT As Integer = 0

            ' First pass: count the lines whose kind at characters 7–8 is "01", so the table can
            ' be grown once. A non-empty line shorter than 9 characters makes Substring throw
            ' here, before wKEEP changes. The catch then leaves the table alone and the call
            ' returns False.
            For ix = 0 To strS.Length - 1

                If strS(ix) <> "" Then

                    Dim KBN As String = strS(ix).Substring(7, 2)
                    If KBN = "01" Then
                        RWCNT = RWCNT + 1
                    End If

                End If

            Next

            ' A file with no "01" lines counts as success: True is returned and the table is not
            ' touched. For example, a file holding only "02" records returns True and adds no
            ' rows.
            If RWCNT = 0 Then
                DJIY0601101 = True

                Exit Function
            End If

            ' The first dimension has 201 slots (0–200) per row, and the second dimension is the
            ' row index. ReDim Preserve may only change the last dimension of a multi-dimensional
            ' array, which is why rows run along it.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, RWCNT - 1)
                wKEEP = -1
                sRow = 0
            Else
                ' Appending, for example: with 5 existing rows and RWCNT = 3, sRow becomes 5 and
                ' the table is resized to rows 0–7. The new records land in rows 5, 6 and 7, and
                ' wKEEP keeps 5 so the catch can cut back to rows 0–4.
                sRow = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, (JISYFDW2.GetLength(1) - 1) + RWCNT)
                wKEEP = sRow
            End If

            'データの格納
            For ix = 0 To strS.Length - 1

                ' Empty lines are skipped, including the one a final CRLF leaves.
                If strS(ix) = "" Then ' データの終わり
                    Continue For
                End If

                strRec = strS(ix)

                ' The second pass uses the same test as the count, so exactly RWCNT rows are
                ' filled. SEQESREK runs from 0 to RWCNT − 1 and ends on the last new row.
                If strRec.Substring(7, 2) = "01" Then
                    SEQESREK = SEQESREK + 1

                    ' Each new row is blanked over all 201 slots first. Slot 7 and slots 51–200
                    ' are never written by this method, so they hold empty strings rather than
                    ' Nothing.
                    For ij = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(ij, SEQESREK + sRow) = ""
                    Next

                    ' Every field below, including those before the name, is cut from the string
                    ' PadNameField returns, not from the raw line.
                    strRec = PadNameField(strRec, enc)
                    ' Slots 0–6 are trimmed at the end and have every comma, apostrophe, semicolon
                    ' and double quote removed. The numeric slots from 8 on are only trimmed at
                    ' the end. Slots 0–5 come from positions 0–15, with widths 2, 2, 3, 2, 6 and
                    ' 1.
                    JISYFDW2(0, SEQESREK + sRow) = strRec.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レコード種別
                    JISYFDW2(1, SEQESREK + sRow) = strRec.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レセプト番号
                    JISYFDW2(2, SEQESREK + sRow) = strRec.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レコード番号
                    JISYFDW2(3, SEQESREK + sRow) = strRec.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '情報区分
                    JISYFDW2(4, SEQESREK + sRow) = strRec.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '検査・手術枝番
                    JISYFDW2(5, SEQESREK + sRow) = strRec.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '行為数量レコード数
                    ' PadNameField has padded this 84-byte name to 84 characters, so the offsets
                    ' after it match the byte layout.
                    JISYFDW2(6, SEQESREK + sRow) = strRec.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '行為名称
                    ' From offset 100 the record holds numeric fields. After two 13-character
                    ' fields at 100 and 113, a group of one 10-character field and three
                    ' 13-character fields repeats every 49 characters. The groups start at 126,
                    ' 175, 224 and so on up to 518, and each group fills four consecutive slots
                    ' (126 goes to slot 10, 518 to slot 42).
                    JISYFDW2(8, SEQESREK + sRow) = strRec.Substring(100, 13).TrimEnd() 'No.39 変更
                    JISYFDW2(9, SEQESREK + sRow) = strRec.Substring(113, 13).TrimEnd() '数量
                    JISYFDW2(10, SEQESREK + sRow) = strRec.Substring(126, 10).TrimEnd() '単位コード
                    JISYFDW2(11, SEQESREK + sRow) = strRec.Substring(136, 13).TrimEnd() '回数
                    JISYFDW2(12, SEQESREK + sRow) = strRec.Substring(149, 13).TrimEnd() '点数
                    JISYFDW2(13, SEQESREK + sRow) = strRec.Substring(162, 13).TrimEnd() '単位数
                    JISYFDW2(14, SEQESREK + sRow) = strRec.Substring(175, 10).TrimEnd() '単位コード
                    JISYFDW2(15, SEQESREK + sRow) = strRec.Substring(185, 13).TrimEnd() '回数
                    JISYFDW2(16, SEQESREK + sRow) = strRec.Substring(198, 13).TrimEnd() '点数
                    JISYFDW2(17, SEQESREK + sRow) = strRec.Substring(211, 13).TrimEnd() '単位数
                    JISYFDW2(18, SEQESREK + sRow) = strRec.Substring(224, 10).TrimEnd() '単位コード
                    JISYFDW2(19, SEQESREK + sRow) = strRec.Substring(234, 13).TrimEnd() '回数
                    JISYFDW2(20, SEQESREK + sRow) = strRec.Substring(247, 13).TrimEnd() '点数
                    JISYFDW2(21, SEQESREK + sRow) = strRec.Substring(260, 13).TrimEnd() '単位数
                    JISYFDW2(22, SEQESREK + sRow) = strRec.Substring(273, 10).TrimEnd() '単位コード
                    JISYFDW2(23, SEQESREK + sRow) = strRec.Substring(283, 13).TrimEnd() '回数
                    JISYFDW2(24, SEQESREK + sRow) = strRec.Substring(296, 13).TrimEnd() '点数
                    JISYFDW2(25, SEQESREK + sRow) = strRec.Substring(309, 13).TrimEnd() '単位数
                    JISYFDW2(26, SEQESREK + sRow) = strRec.Substring(322, 10).TrimEnd() '単位コード
                    JISYFDW2(27, SEQESREK + sRow) = strRec.Substring(332, 13).TrimEnd() '回数
                    JISYFDW2(28, SEQESREK + sRow) = strRec.Substring(345, 13).TrimEnd() '点数
                    JISYFDW2(29, SEQESREK + sRow) = strRec.Substring(358, 13).TrimEnd() '単位数
                    JISYFDW2(30, SEQESREK + sRow) = strRec.Substring(371, 10).TrimEnd() '単位コード
                    JISYFDW2(31, SEQESREK + sRow) = strRec.Substring(381, 13).TrimEnd() '回数
                    JISYFDW2(32, SEQESREK + sRow) = strRec.Substring(394, 13).TrimEnd() '点数
                    JISYFDW2(33, SEQESREK + sRow) = strRec.Substring(407, 13).TrimEnd() '単位数
                    JISYFDW2(34, SEQESREK + sRow) = strRec.Substring(420, 10).TrimEnd() '単位コード
                    JISYFDW2(35, SEQESREK + sRow) = strRec.Substring(430, 13).TrimEnd() '回数
                    JISYFDW2(36, SEQESREK + sRow) = strRec.Substring(443, 13).TrimEnd() '点数
                    JISYFDW2(37, SEQESREK + sRow) = strRec.Substring(456, 13).TrimEnd() '単位数
                    JISYFDW2(38, SEQESREK + sRow) = strRec.Substring(469, 10).TrimEnd() '単位コード
                    JISYFDW2(39, SEQESREK + sRow) = strRec.Substring(479, 13).TrimEnd() '回数
                    JISYFDW2(40, SEQESREK + sRow) = strRec.Substring(492, 13).TrimEnd() '点数
                    JISYFDW2(41, SEQESREK + sRow) = strRec.Substring(505, 13).TrimEnd() '単位数
                    JISYFDW2(42, SEQESREK + sRow) = strRec.Substring(518, 10).TrimEnd() '単位コード
                    JISYFDW2(43, SEQESREK + sRow) = strRec.Substring(528, 13).TrimEnd() '回数
                    JISYFDW2(44, SEQESREK + sRow) = strRec.Substring(541, 13).TrimEnd() '点数
                    JISYFDW2(45, SEQESREK + sRow) = strRec.Substring(554, 13).TrimEnd() '単位数
                    ' From offset 567 the layout becomes plain 13-character fields at 567, 580,
                    ' 593, 606 and 619, which fill slots 46–50.
                    JISYFDW2(46, SEQESREK + sRow) = strRec.Substring(567, 13).TrimEnd() '単位コード
                    JISYFDW2(47, SEQESREK + sRow) = strRec.Substring(580, 13).TrimEnd() '回数
                    JISYFDW2(48, SEQESREK + sRow) = strRec.Substring(593, 13).TrimEnd() '点
                    JISYFDW2(49, SEQESREK + sRow) = strRec.Substring(606, 13).TrimEnd() '単位数
                    ' A matching record must be at least 632 characters (619 + 13) long. A shorter
                    ' one throws, the call returns False, and the table is put back as it was
                    ' before the call.
                    JISYFDW2(50, SEQESREK + sRow) = strRec.Substring(619, 13).TrimEnd()

                End If

            Next

            ' Returns True only if at least one row was stored. When no line holds a record, the
            ' table has already grown but the call returns False.
            If SEQESREK >= 0 Then
                DJIY0601101 = True
            End If

            ' Success leaves here, so the rollback in the catch runs only when an exception is
            ' thrown.
            Exit Function

        Catch ex As Exception
            ' Rollback: a table this call created is discarded, and a table that already existed
            ' is cut back to its earlier row count, keeping those rows' contents. If wKEEP is
            ' still −2, the failure came before any resize and nothing is undone.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0601101 = False
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Same flow as DJIY0601101, but for records whose characters 7–8 are "02". The offsets, widths
    ''' and slot numbers match DJIY0601101 field for field, so rows from both methods fill the same
    ''' 51 slots of JISYFDW2.
    ''' </summary>
    Public Function DJIY0601102(ByVal gFILE As String) As Boolean

        DJIY0601102 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' Nothing is resized for a missing path, and the False returned here looks the same to
            ' a caller as a parse failure.
            If File.Exists(gFILE) = False Then
                DJIY0601102 = False

                Exit Function
            End If
            Dim ix As Integer
            Dim ij As Integer
            Dim strS() As String = Nothing
            Dim strRec As String = ""
            Dim enc As Encoding = Encoding.GetEncoding(932)
            Dim objReader As StreamReader = New StreamReader(gFILE, enc)

            '読み込み
            Dim StData As String = objReader.ReadToEnd()
            Dim sRow As Integer = 0
            Dim SEQESREK As Integer = -1

            objReader.Close()

            strS = Split(StData, vbCrLf)  'データを改行で単純に分割

            'データ件数の取得
            Dim RWCNT As Integer = 0

            ' Blank elements are skipped by the <> "" test, so the trailing element left by a
            ' final CR LF never reaches Substring.
            For ix = 0 To strS.Length - 1

                If strS(ix) <> "" Then

                    Dim KBN As String = strS(ix).Substring(7, 2)
                    If KBN = "02" Then
                        RWCNT = RWCNT + 1
                    End If

                End If

            Next

            ' Zero "02" lines still returns True, so True does not mean that any row was added.
            If RWCNT = 0 Then
                DJIY0601102 = True

                Exit Function
            End If

            ' Each call appends after GetLength(1). Running DJIY0601101 and then this method on
            ' the same file therefore puts every "01" row before every "02" row, not in file
            ' order.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, RWCNT - 1)
                wKEEP = -1
                sRow = 0
            Else
                sRow = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, (JISYFDW2.GetLength(1) - 1) + RWCNT)
                wKEEP = sRow
            End If

            'データの格納
            For ix = 0 To strS.Length - 1

                If strS(ix) = "" Then ' データの終わり
                    Continue For
                End If

                strRec = strS(ix)

                If strRec.Substring(7, 2) = "02" Then
                    SEQESREK = SEQESREK + 1

                    ' The row is blanked before PadNameField and the field cuts run. If a cut then
                    ' throws, the catch removes this row together with every other row this call
                    ' added.
                    For ij = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(ij, SEQESREK + sRow) = ""
                    Next

                    strRec = PadNameField(strRec, enc)
                    JISYFDW2(0, SEQESREK + sRow) = strRec.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レコード種別
                    JISYFDW2(1, SEQESREK + sRow) = strRec.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レセプト番号
                    JISYFDW2(2, SEQESREK + sRow) = strRec.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レコード番号
                    JISYFDW2(3, SEQESREK + sRow) = strRec.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '情報区分
                    JISYFDW2(4, SEQESREK + sRow) = strRec.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '検査・手術枝番
                    JISYFDW2(5, SEQESREK + sRow) = strRec.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '行為数量レコード数
                    JISYFDW2(6, SEQESREK + sRow) = strRec.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '行為名称
                    JISYFDW2(8, SEQESREK + sRow) = strRec.Substring(100, 13).TrimEnd() '用法'数量
                    JISYFDW2(9, SEQESREK + sRow) = strRec.Substring(113, 13).TrimEnd() '数量'回数
                    JISYFDW2(10, SEQESREK + sRow) = strRec.Substring(126, 10).TrimEnd() '単位コード
                    JISYFDW2(11, SEQESREK + sRow) = strRec.Substring(136, 13).TrimEnd() '回数
                    JISYFDW2(12, SEQESREK + sRow) = strRec.Substring(149, 13).TrimEnd() '点数
                    JISYFDW2(13, SEQESREK + sRow) = strRec.Substring(162, 13).TrimEnd() '単位数
                    JISYFDW2(14, SEQESREK + sRow) = strRec.Substring(175, 10).TrimEnd() '単位コード
                    JISYFDW2(15, SEQESREK + sRow) = strRec.Substring(185, 13).TrimEnd() '回数
                    JISYFDW2(16, SEQESREK + sRow) = strRec.Substring(198, 13).TrimEnd() '点数
                    JISYFDW2(17, SEQESREK + sRow) = strRec.Substring(211, 13).TrimEnd() '単位数
                    JISYFDW2(18, SEQESREK + sRow) = strRec.Substring(224, 10).TrimEnd() '単位コード
                    JISYFDW2(19, SEQESREK + sRow) = strRec.Substring(234, 13).TrimEnd() '回数
                    JISYFDW2(20, SEQESREK + sRow) = strRec.Substring(247, 13).TrimEnd() '点数
                    JISYFDW2(21, SEQESREK + sRow) = strRec.Substring(260, 13).TrimEnd() '単位数
                    JISYFDW2(22, SEQESREK + sRow) = strRec.Substring(273, 10).TrimEnd() '単位コード
                    JISYFDW2(23, SEQESREK + sRow) = strRec.Substring(283, 13).TrimEnd() '回数
                    JISYFDW2(24, SEQESREK + sRow) = strRec.Substring(296, 13).TrimEnd() '点数
                    JISYFDW2(25, SEQESREK + sRow) = strRec.Substring(309, 13).TrimEnd() '単位数
                    JISYFDW2(26, SEQESREK + sRow) = strRec.Substring(322, 10).TrimEnd() '単位コード
                    JISYFDW2(27, SEQESREK + sRow) = strRec.Substring(332, 13).TrimEnd() '回数
                    JISYFDW2(28, SEQESREK + sRow) = strRec.Substring(345, 13).TrimEnd() '点数
                    JISYFDW2(29, SEQESREK + sRow) = strRec.Substring(358, 13).TrimEnd() '単位数
                    JISYFDW2(30, SEQESREK + sRow) = strRec.Substring(371, 10).TrimEnd() '単位コード
                    JISYFDW2(31, SEQESREK + sRow) = strRec.Substring(381, 13).TrimEnd() '回数
                    JISYFDW2(32, SEQESREK + sRow) = strRec.Substring(394, 13).TrimEnd() '点数
                    JISYFDW2(33, SEQESREK + sRow) = strRec.Substring(407, 13).TrimEnd() '単位数
                    JISYFDW2(34, SEQESREK + sRow) = strRec.Substring(420, 10).TrimEnd() '単位コード
                    JISYFDW2(35, SEQESREK + sRow) = strRec.Substring(430, 13).TrimEnd() '回数
                    JISYFDW2(36, SEQESREK + sRow) = strRec.Substring(443, 13).TrimEnd() '点数
                    JISYFDW2(37, SEQESREK + sRow) = strRec.Substring(456, 13).TrimEnd() '単位数
                    JISYFDW2(38, SEQESREK + sRow) = strRec.Substring(469, 10).TrimEnd() '単位コード
                    JISYFDW2(39, SEQESREK + sRow) = strRec.Substring(479, 13).TrimEnd() '回数
                    JISYFDW2(40, SEQESREK + sRow) = strRec.Substring(492, 13).TrimEnd() '点数
                    JISYFDW2(41, SEQESREK + sRow) = strRec.Substring(505, 13).TrimEnd() '単位数
                    JISYFDW2(42, SEQESREK + sRow) = strRec.Substring(518, 10).TrimEnd() '単位コード
                    JISYFDW2(43, SEQESREK + sRow) = strRec.Substring(528, 13).TrimEnd() '回数
                    JISYFDW2(44, SEQESREK + sRow) = strRec.Substring(541, 13).TrimEnd() '点数
                    JISYFDW2(45, SEQESREK + sRow) = strRec.Substring(554, 13).TrimEnd() '単位数
                    JISYFDW2(46, SEQESREK + sRow) = strRec.Substring(567, 13).TrimEnd() '単位コード
                    JISYFDW2(47, SEQESREK + sRow) = strRec.Substring(580, 13).TrimEnd() '回数
                    JISYFDW2(48, SEQESREK + sRow) = strRec.Substring(593, 13).TrimEnd() '点
                    JISYFDW2(49, SEQESREK + sRow) = strRec.Substring(606, 13).TrimEnd() '単位数
                    ' This last cut needs a record of at least 632 characters (619 + 13) after
                    ' padding. A shorter matching line throws and sends the whole call to the
                    ' catch, which drops every row added by this call, not only the bad one.
                    JISYFDW2(50, SEQESREK + sRow) = strRec.Substring(619, 13).TrimEnd()

                End If

            Next

            ' The second pass matches the same lines that were counted, so by here SEQESREK equals
            ' RWCNT − 1.
            If SEQESREK >= 0 Then
                DJIY0601102 = True
            End If

            Exit Function

        Catch ex As Exception
            ' Any exception, including a record too short for the offsets above, ends the call
            ' with False, and the table is put back as it was before the call.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0601102 = False

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Same flow for records whose characters 7–8 are "03" or "04". Both kinds share one row layout
    ''' and are stored interleaved in file order. From offset 469 the layout differs from the other
    ''' two methods, and only slots 0–6 and 8–45 are filled.
    ''' </summary>
    Public Function DJIY0601103(ByVal gFILE As String) As Boolean

        DJIY0601103 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            If File.Exists(gFILE) = False Then
                DJIY0601103 = False

                Exit Function
            End If
            Dim ix As Integer
            Dim ij As Integer
            Dim strS() As String = Nothing
            Dim strRec As String = ""
            Dim enc As Encoding = Encoding.GetEncoding(932)
            Dim objReader As StreamReader = New StreamReader(gFILE, enc)

            '読み込み
            Dim StData As String = objReader.ReadToEnd()
            Dim sRow As Integer = 0
            Dim SEQESREK As Integer = -1

            objReader.Close()

            strS = Split(StData, vbCrLf)  'データを改行で単純に分割

            'データ件数の取得
            Dim RWCNT As Integer = 0

            For ix = 0 To strS.Length - 1

                If strS(ix) <> "" Then

                    Dim KBN As String = strS(ix).Substring(7, 2)
                    ' The count must accept exactly the kinds the Select Case below accepts. If
                    ' the two lists differ, RWCNT no longer matches the rows filled. That leaves
                    ' blank rows at the end, or throws when a row index runs past the grown area,
                    ' which rolls the call back.
                    If KBN = "03" OrElse KBN = "04" Then
                        RWCNT = RWCNT + 1
                    End If

                End If

            Next

            If RWCNT = 0 Then
                DJIY0601103 = True

                Exit Function
            End If
            ' For example, a file with two "03" lines and one "04" line gives RWCNT = 3, and an
            ' empty table is created with rows 0–2.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, RWCNT - 1)
                wKEEP = -1
                sRow = 0
            Else
                sRow = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, (JISYFDW2.GetLength(1) - 1) + RWCNT)
                wKEEP = sRow
            End If

            'データの格納
            For ix = 0 To strS.Length - 1

                If strS(ix) = "" Then ' データの終わり
                    Continue For
                End If

                strRec = strS(ix)

                ' Any other kind, including "01" and "02", falls through the Select Case and
                ' writes no row.
                Select Case strRec.Substring(7, 2)
                    Case "03", "04"
                        SEQESREK = SEQESREK + 1

                        For ij = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(ij, SEQESREK + sRow) = ""
                        Next


                        ' The slot 0–6 cuts below have the same offsets and widths as in the other
                        ' two methods, so those slots line up across all record kinds in the
                        ' table.
                        strRec = PadNameField(strRec, enc)
                        JISYFDW2(0, SEQESREK + sRow) = strRec.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レコード種別
                        JISYFDW2(1, SEQESREK + sRow) = strRec.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レセプト番号
                        JISYFDW2(2, SEQESREK + sRow) = strRec.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レコード番号
                        JISYFDW2(3, SEQESREK + sRow) = strRec.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '情報区分
                        JISYFDW2(4, SEQESREK + sRow) = strRec.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '検査・手術枝番
                        JISYFDW2(5, SEQESREK + sRow) = strRec.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '行為数量レコード数
                        JISYFDW2(6, SEQESREK + sRow) = strRec.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '行為名称
                        JISYFDW2(8, SEQESREK + sRow) = strRec.Substring(100, 13).TrimEnd() '数量'回数
                        JISYFDW2(9, SEQESREK + sRow) = strRec.Substring(113, 13).TrimEnd() '数量'回数
                        JISYFDW2(10, SEQESREK + sRow) = strRec.Substring(126, 10).TrimEnd() '単位コード
                        JISYFDW2(11, SEQESREK + sRow) = strRec.Substring(136, 13).TrimEnd() '回数
                        JISYFDW2(12, SEQESREK + sRow) = strRec.Substring(149, 13).TrimEnd() '点数
                        JISYFDW2(13, SEQESREK + sRow) = strRec.Substring(162, 13).TrimEnd() '単位数
                        JISYFDW2(14, SEQESREK + sRow) = strRec.Substring(175, 10).TrimEnd() '単位コード
                        JISYFDW2(15, SEQESREK + sRow) = strRec.Substring(185, 13).TrimEnd() '回数
                        JISYFDW2(16, SEQESREK + sRow) = strRec.Substring(198, 13).TrimEnd() '点数
                        JISYFDW2(17, SEQESREK + sRow) = strRec.Substring(211, 13).TrimEnd() '単位数
                        JISYFDW2(18, SEQESREK + sRow) = strRec.Substring(224, 10).TrimEnd() '単位コード
                        JISYFDW2(19, SEQESREK + sRow) = strRec.Substring(234, 13).TrimEnd() '回数
                        JISYFDW2(20, SEQESREK + sRow) = strRec.Substring(247, 13).TrimEnd() '点数
                        JISYFDW2(21, SEQESREK + sRow) = strRec.Substring(260, 13).TrimEnd() '単位数
                        JISYFDW2(22, SEQESREK + sRow) = strRec.Substring(273, 10).TrimEnd() '単位コード
                        JISYFDW2(23, SEQESREK + sRow) = strRec.Substring(283, 13).TrimEnd() '回数
                        JISYFDW2(24, SEQESREK + sRow) = strRec.Substring(296, 13).TrimEnd() '点数
                        JISYFDW2(25, SEQESREK + sRow) = strRec.Substring(309, 13).TrimEnd() '単位数
                        JISYFDW2(26, SEQESREK + sRow) = strRec.Substring(322, 10).TrimEnd() '単位コード
                        JISYFDW2(27, SEQESREK + sRow) = strRec.Substring(332, 13).TrimEnd() '回数
                        JISYFDW2(28, SEQESREK + sRow) = strRec.Substring(345, 13).TrimEnd() '点数
                        JISYFDW2(29, SEQESREK + sRow) = strRec.Substring(358, 13).TrimEnd() '単位数
                        JISYFDW2(30, SEQESREK + sRow) = strRec.Substring(371, 10).TrimEnd() '単位コード
                        JISYFDW2(31, SEQESREK + sRow) = strRec.Substring(381, 13).TrimEnd() '回数
                        JISYFDW2(32, SEQESREK + sRow) = strRec.Substring(394, 13).TrimEnd() '点数
                        JISYFDW2(33, SEQESREK + sRow) = strRec.Substring(407, 13).TrimEnd() '単位数
                        JISYFDW2(34, SEQESREK + sRow) = strRec.Substring(420, 10).TrimEnd() '単位コード
                        JISYFDW2(35, SEQESREK + sRow) = strRec.Substring(430, 13).TrimEnd() '回数
                        JISYFDW2(36, SEQESREK + sRow) = strRec.Substring(443, 13).TrimEnd() '点数
                        JISYFDW2(37, SEQESREK + sRow) = strRec.Substring(456, 13).TrimEnd() '単位数
                        ' Here offset 469 starts a run of 13-character fields (469, 482, … 560),
                        ' where the other two methods have a 10-character field at 469. So from
                        ' slot 38 on, the same slot number maps to a different offset than for
                        ' "01" or "02" rows.
                        JISYFDW2(38, SEQESREK + sRow) = strRec.Substring(469, 13).TrimEnd() '単位コード
                        JISYFDW2(39, SEQESREK + sRow) = strRec.Substring(482, 13).TrimEnd() '回数
                        JISYFDW2(40, SEQESREK + sRow) = strRec.Substring(495, 13).TrimEnd() '点数
                        JISYFDW2(41, SEQESREK + sRow) = strRec.Substring(508, 13).TrimEnd() '単位数
                        JISYFDW2(42, SEQESREK + sRow) = strRec.Substring(521, 13).TrimEnd() '単位コード
                        JISYFDW2(43, SEQESREK + sRow) = strRec.Substring(534, 13).TrimEnd() '回数
                        JISYFDW2(44, SEQESREK + sRow) = strRec.Substring(547, 13).TrimEnd() '点数
                        ' The last cut ends at character 573, so a matching record needs at least
                        ' 573 characters after padding. Slots 46–50 stay empty strings for these
                        ' rows.
                        JISYFDW2(45, SEQESREK + sRow) = strRec.Substring(560, 13).TrimEnd() '単位数


                End Select

            Next

            If SEQESREK >= 0 Then
                DJIY0601103 = True
            End If

            Exit Function

        Catch ex As Exception
            ' As in the other two methods, a failure after the resize removes every row this call
            ' added, and a table this call created is discarded.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0601103 = False

        Finally
        End Try

    End Function

End Class
