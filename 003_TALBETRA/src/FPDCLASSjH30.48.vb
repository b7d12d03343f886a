' Loads fixed-width Shift-JIS records into the shared two-dimensional string table JISYFDW2. Each
' reader handles its own record kinds: "01", "02", or "03" and "04" together, where the kind is
' the two characters at offset 7 of each line. Each reader makes two passes over the CRLF-split
' file. The first pass counts matching lines so the table can be resized once, and the second
' slices each matching line into fields and writes it as a new row. Rows are the second index and
' fields the first, so successive calls append after the rows earlier calls left, in call order
' and then file order. If anything throws, the reader shrinks the table back to its earlier row
' count, or clears it if this call created it, and returns False.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' JISYFDW2_試験所得・得失差修正金額(収支内訳書農法)の読込
    ''' </summary>
    ''' <param name="gFILE">ファイル名（パス付き）</param>
    ''' <returns> True:ＯＫ，False:エラー</returns>
    ''' <remarks></remarks>
    Public Function DJIY06011101(ByVal gFILE As String) As Boolean

        ' Stays False unless the fill pass stores at least one row; the early exits return
        ' directly and bypass it.
        Dim rtncd As Boolean = False

        ' The catch block reads this to choose how to roll back. It is set only after the ReDim
        ' succeeds, so an exception while counting leaves it at -2 and the table untouched.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        ' Every failure inside, including a line too short for a Substring, ends in the catch
        ' block; a missing file returns False before the table is touched.
        Try
            ' ファイルチェック
            If System.IO.File.Exists(gFILE) = False Then
                '見つからない
                Return False
            End If

            'データ格納用配列
            Dim workSTR() As String = Nothing      '読込文字列格納用
            ' Each matching line is replaced by its padded form before slicing, so the offsets
            ' below apply to the padded text, not to the raw line.
            Dim strREC As String = ""              '読込レコードデータ
            'ファイル読込用にストリーム作成
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim br As New System.IO.StreamReader(gFILE, enc)

            'ファイル内容をすべて読込み
            Dim SSS As String = br.ReadToEnd()
            ' The first free row index in JISYFDW2, which equals the row count before this call;
            ' it stays 0 when the table is created here.
            Dim lngCOL As Integer = 0
            ' Counts matched records starting from -1, so lngROW + lngCOL is the target row and
            ' the first match lands at lngCOL.
            Dim lngROW As Integer = -1

            ' The whole file is already in SSS, so the reader is closed before any parsing.
            br.Close()

            '読込データを改行で分割して配列にセットする
            workSTR = Split(SSS, vbCrLf)

            '定義データ行数の取得
            Dim cnt As Integer = 0
            '読込文字列数分繰り返し処理
            For i As Integer = 0 To workSTR.Length - 1
                '読込行データが空白でなければ
                If workSTR(i) <> "" Then
                    ' A trailing CRLF leaves an empty last element, which the test above skips.
                    ' Any other line must be at least 9 characters long; a shorter one throws here
                    ' and returns False with the table unchanged, since wKEEP is still -2.
                    Dim sKEY As String = workSTR(i).Substring(7, 2)
                    ' Other kinds in the same file are ignored here and in the fill pass, so cnt
                    ' equals the number of rows written below.
                    If sKEY = "01" Then
                        cnt += 1
                    End If
                End If
            Next
            '該当データなしの場合
            If cnt = 0 Then
                ' Finding no matching records is success with nothing added: the table is neither
                ' created nor resized, unlike a missing file, which returns False.
                Return True
            End If

            '配列を件数分に設定
            If JISYFDW2 Is Nothing Then
                'JISYFDW2が設定されていない場合は新規で設定
                ReDim JISYFDW2(200, cnt - 1)
                ' Marks the table as created by this call, so a failure sets it back to Nothing.
                wKEEP = -1
                lngCOL = 0
            Else
                'JISYFDW2が設定されている場合はサイズ変更
                lngCOL = JISYFDW2.GetLength(1)
                ' ReDim Preserve can only change the last dimension, which is why rows are the
                ' second index and the 201 fields stay fixed. Example: with 5 existing rows and
                ' cnt = 3, the columns run 0 to 7, lngCOL is 5, and the new rows land at 5, 6 and
                ' 7.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + cnt)
                ' Keeping the old row count lets the catch block cut the table back to exactly the
                ' rows that were there before.
                wKEEP = lngCOL
            End If

            '読込文字列数分繰り返し処理
            For i As Integer = 0 To workSTR.Length - 1
                '読込行データが空白なら
                If workSTR(i) = "" Then
                    Continue For
                End If

                '読み込んだ列データを取得
                strREC = workSTR(i)

                ' This is the same kind test as the counting pass, so the rows filled match the
                ' cnt rows just added.
                If strREC.Substring(7, 2) = "01" Then
                    lngROW += 1
                    Dim ii As Integer
                    ' All 201 fields start empty, so those this kind never fills (index 7 and
                    ' everything above 50) hold an empty string rather than Nothing.
                    For ii = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(ii, lngROW + lngCOL) = ""
                    Next
                    ' The kind test above read the raw line; from here on every offset refers to
                    ' the padded record.
                    strREC = PadNameField(strREC, enc)
                    ' The seven text fields at offsets 0 to 99 are trimmed on the right and have
                    ' commas, apostrophes, semicolons and double quotes removed; the amount fields
                    ' from offset 100 on are only trimmed.
                    JISYFDW2(0, lngROW + lngCOL) = strREC.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, lngROW + lngCOL) = strREC.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, lngROW + lngCOL) = strREC.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Field 3 holds the kind code itself, so rows appended by different readers
                    ' can still be told apart in the shared table.
                    JISYFDW2(3, lngROW + lngCOL) = strREC.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, lngROW + lngCOL) = strREC.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, lngROW + lngCOL) = strREC.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' This 84-character field covers offsets 16 to 99 and ends just before the
                    ' first amount field.
                    JISYFDW2(6, lngROW + lngCOL) = strREC.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    '金額項目

                    JISYFDW2(8, lngROW + lngCOL) = strREC.Substring(100, 13).TrimEnd()
                    ' The amount fields sit back to back from offset 100. Indices 10, 14, 18 and
                    ' so on up to 42 are 10 wide and the rest are 13, so field 9 starts at 100 +
                    ' 13 = 113 and field 10 starts at 126.
                    JISYFDW2(9, lngROW + lngCOL) = strREC.Substring(113, 13).TrimEnd()
                    JISYFDW2(10, lngROW + lngCOL) = strREC.Substring(126, 10).TrimEnd()
                    JISYFDW2(11, lngROW + lngCOL) = strREC.Substring(136, 13).TrimEnd()
                    JISYFDW2(12, lngROW + lngCOL) = strREC.Substring(149, 13).TrimEnd()
                    JISYFDW2(13, lngROW + lngCOL) = strREC.Substring(162, 13).TrimEnd()
                    JISYFDW2(14, lngROW + lngCOL) = strREC.Substring(175, 10).TrimEnd()
                    JISYFDW2(15, lngROW + lngCOL) = strREC.Substring(185, 13).TrimEnd()
                    JISYFDW2(16, lngROW + lngCOL) = strREC.Substring(198, 13).TrimEnd()
                    JISYFDW2(17, lngROW + lngCOL) = strREC.Substring(211, 13).TrimEnd()
                    JISYFDW2(18, lngROW + lngCOL) = strREC.Substring(224, 10).TrimEnd()
                    JISYFDW2(19, lngROW + lngCOL) = strREC.Substring(234, 13).TrimEnd()
                    JISYFDW2(20, lngROW + lngCOL) = strREC.Substring(247, 13).TrimEnd()
                    JISYFDW2(21, lngROW + lngCOL) = strREC.Substring(260, 13).TrimEnd()
                    JISYFDW2(22, lngROW + lngCOL) = strREC.Substring(273, 10).TrimEnd()
                    JISYFDW2(23, lngROW + lngCOL) = strREC.Substring(283, 13).TrimEnd()
                    JISYFDW2(24, lngROW + lngCOL) = strREC.Substring(296, 13).TrimEnd()
                    JISYFDW2(25, lngROW + lngCOL) = strREC.Substring(309, 13).TrimEnd()
                    JISYFDW2(26, lngROW + lngCOL) = strREC.Substring(322, 10).TrimEnd()
                    JISYFDW2(27, lngROW + lngCOL) = strREC.Substring(332, 13).TrimEnd()
                    JISYFDW2(28, lngROW + lngCOL) = strREC.Substring(345, 13).TrimEnd()
                    JISYFDW2(29, lngROW + lngCOL) = strREC.Substring(358, 13).TrimEnd()
                    JISYFDW2(30, lngROW + lngCOL) = strREC.Substring(371, 10).TrimEnd()
                    JISYFDW2(31, lngROW + lngCOL) = strREC.Substring(381, 13).TrimEnd()
                    JISYFDW2(32, lngROW + lngCOL) = strREC.Substring(394, 13).TrimEnd()
                    JISYFDW2(33, lngROW + lngCOL) = strREC.Substring(407, 13).TrimEnd()
                    JISYFDW2(34, lngROW + lngCOL) = strREC.Substring(420, 10).TrimEnd()
                    JISYFDW2(35, lngROW + lngCOL) = strREC.Substring(430, 13).TrimEnd()
                    JISYFDW2(36, lngROW + lngCOL) = strREC.Substring(443, 13).TrimEnd()
                    JISYFDW2(37, lngROW + lngCOL) = strREC.Substring(456, 13).TrimEnd()
                    JISYFDW2(38, lngROW + lngCOL) = strREC.Substring(469, 10).TrimEnd()
                    JISYFDW2(39, lngROW + lngCOL) = strREC.Substring(479, 13).TrimEnd()
                    JISYFDW2(40, lngROW + lngCOL) = strREC.Substring(492, 13).TrimEnd()
                    JISYFDW2(41, lngROW + lngCOL) = strREC.Substring(505, 13).TrimEnd()
                    JISYFDW2(42, lngROW + lngCOL) = strREC.Substring(518, 10).TrimEnd()
                    ' After the 10-wide field at 518, fields 43 to 50 are all 13 wide, starting at
                    ' 528.
                    JISYFDW2(43, lngROW + lngCOL) = strREC.Substring(528, 13).TrimEnd()
                    JISYFDW2(44, lngROW + lngCOL) = strREC.Substring(541, 13).TrimEnd()
                    JISYFDW2(45, lngROW + lngCOL) = strREC.Substring(554, 13).TrimEnd()
                    JISYFDW2(46, lngROW + lngCOL) = strREC.Substring(567, 13).TrimEnd()
                    JISYFDW2(47, lngROW + lngCOL) = strREC.Substring(580, 13).TrimEnd()
                    JISYFDW2(48, lngROW + lngCOL) = strREC.Substring(593, 13).TrimEnd()
                    JISYFDW2(49, lngROW + lngCOL) = strREC.Substring(606, 13).TrimEnd()
                    ' The last field ends at 619 + 13 = 632, so a padded record shorter than 632
                    ' characters throws and the whole call rolls back.
                    JISYFDW2(50, lngROW + lngCOL) = strREC.Substring(619, 13).TrimEnd()

                End If
            Next

            ' The counting pass found at least one match and this pass uses the same test, so a
            ' normal finish leaves lngROW at 0 or more.
            If lngROW >= 0 Then
                rtncd = True
            End If


        Catch ex As Exception
            ' Any exception returns False, and the table is put back as it was before the call.
            If wKEEP = -1 Then
                ' Drops the table this call created, including any rows already filled.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' With 5 earlier rows, wKEEP is 5 and the table shrinks back to columns 0 to 4.
                ' Partial rows from this call are discarded, and ReDim Preserve keeps the contents
                ' of the earlier rows.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally
        End Try

        ' Reached only when no exception occurred.
        Return rtncd

    End Function

    ''' <summary>
    ''' JISYFDW2_試験所得・得失差修正金額(収支内訳書農法)の読込
    ''' </summary>
    ''' <param name="gFILE">ファイル名（パス付き）</param>
    ''' <returns> True:ＯＫ，False:エラー</returns>
    ''' <remarks></remarks>
    Public Function DJIY06011102(ByVal gFILE As String) As Boolean

        ' Stays False unless at least one "02" row is stored.
        Dim rtncd As Boolean = False

        ' Set only after the resize succeeds, so errors during counting or reading leave the table
        ' as it was.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' ファイルチェック
            If System.IO.File.Exists(gFILE) = False Then
                '見つからない
                Return False
            End If

            'データ格納用配列
            Dim workSTR() As String = Nothing      '読込文字列格納用
            ' Holds the current line, and after padding, the padded record that all field offsets
            ' refer to.
            Dim strREC As String = ""              '読込レコードデータ
            'ファイル読込用にストリーム作成
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Shift-JIS decoding, and the name field is padded as in the "01" reader.
            Dim br As New System.IO.StreamReader(gFILE, enc)

            'ファイル内容をすべて読込み
            Dim SSS As String = br.ReadToEnd()
            ' Row count before this call, used as the offset for new rows; it stays 0 for a new
            ' table.
            Dim lngCOL As Integer = 0
            ' Starts at -1 so that the first "02" record is written at row lngCOL.
            Dim lngROW As Integer = -1

            ' The file has been read fully into SSS, so the reader can be closed before the split.
            br.Close()

            '読込データを改行で分割して配列にセットする
            workSTR = Split(SSS, vbCrLf)

            '定義データ行数の取得
            Dim cnt As Integer = 0
            '読込文字列数分繰り返し処理
            For i As Integer = 0 To workSTR.Length - 1
                '読込行データが空白でなければ
                If workSTR(i) <> "" Then
                    ' Non-empty lines shorter than 9 characters throw here and return False
                    ' without changing the table.
                    Dim sKEY As String = workSTR(i).Substring(7, 2)
                    ' Only "02" lines are counted, which keeps cnt equal to the rows the second
                    ' pass fills.
                    If sKEY = "02" Then
                        cnt += 1
                    End If
                End If
            Next
            '該当データなしの場合
            If cnt = 0 Then
                ' An empty result counts as success: no rows are added and the table is not
                ' created.
                Return True
            End If

            '配列を件数分に設定
            If JISYFDW2 Is Nothing Then
                'JISYFDW2が設定されていない場合は新規で設定
                ReDim JISYFDW2(200, cnt - 1)
                ' Tells the catch block to reset the table to Nothing if filling fails.
                wKEEP = -1
                lngCOL = 0
            Else
                'JISYFDW2が設定されている場合はサイズ変更
                lngCOL = JISYFDW2.GetLength(1)
                ' Adds cnt rows after the existing ones; only the row dimension can change under
                ' ReDim Preserve.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + cnt)
                ' The catch block uses this count to trim away rows added by this call.
                wKEEP = lngCOL
            End If

            '読込文字列数分繰り返し処理
            For i As Integer = 0 To workSTR.Length - 1
                '読込行データが空白なら
                If workSTR(i) = "" Then
                    Continue For
                End If

                '読み込んだ列データを取得
                strREC = workSTR(i)

                ' Same kind test as the counting pass, so the row index never runs past the space
                ' just added.
                If strREC.Substring(7, 2) = "02" Then
                    lngROW += 1
                    Dim ii As Integer
                    ' Clears all 201 fields of the new row, leaving index 7 and those above 50 as
                    ' empty strings.
                    For ii = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(ii, lngROW + lngCOL) = ""
                    Next
                    ' Padding comes after the kind check and before every slice below.
                    strREC = PadNameField(strREC, enc)
                    ' Text fields 0 to 6 are trimmed and stripped of commas, apostrophes,
                    ' semicolons and double quotes; amounts are trimmed only.
                    JISYFDW2(0, lngROW + lngCOL) = strREC.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, lngROW + lngCOL) = strREC.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, lngROW + lngCOL) = strREC.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, lngROW + lngCOL) = strREC.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, lngROW + lngCOL) = strREC.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, lngROW + lngCOL) = strREC.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(6, lngROW + lngCOL) = strREC.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    '金額項目

                    JISYFDW2(8, lngROW + lngCOL) = strREC.Substring(100, 13).TrimEnd()
                    ' Amount layout matches the "01" reader: 10-wide fields at indices 10 through
                    ' 42 in steps of 4, the rest 13 wide.
                    JISYFDW2(9, lngROW + lngCOL) = strREC.Substring(113, 13).TrimEnd()
                    JISYFDW2(10, lngROW + lngCOL) = strREC.Substring(126, 10).TrimEnd()
                    JISYFDW2(11, lngROW + lngCOL) = strREC.Substring(136, 13).TrimEnd()
                    JISYFDW2(12, lngROW + lngCOL) = strREC.Substring(149, 13).TrimEnd()
                    JISYFDW2(13, lngROW + lngCOL) = strREC.Substring(162, 13).TrimEnd()
                    JISYFDW2(14, lngROW + lngCOL) = strREC.Substring(175, 10).TrimEnd()
                    JISYFDW2(15, lngROW + lngCOL) = strREC.Substring(185, 13).TrimEnd()
                    JISYFDW2(16, lngROW + lngCOL) = strREC.Substring(198, 13).TrimEnd()
                    JISYFDW2(17, lngROW + lngCOL) = strREC.Substring(211, 13).TrimEnd()
                    JISYFDW2(18, lngROW + lngCOL) = strREC.Substring(224, 10).TrimEnd()
                    JISYFDW2(19, lngROW + lngCOL) = strREC.Substring(234, 13).TrimEnd()
                    JISYFDW2(20, lngROW + lngCOL) = strREC.Substring(247, 13).TrimEnd()
                    JISYFDW2(21, lngROW + lngCOL) = strREC.Substring(260, 13).TrimEnd()
                    JISYFDW2(22, lngROW + lngCOL) = strREC.Substring(273, 10).TrimEnd()
                    JISYFDW2(23, lngROW + lngCOL) = strREC.Substring(283, 13).TrimEnd()
                    JISYFDW2(24, lngROW + lngCOL) = strREC.Substring(296, 13).TrimEnd()
                    JISYFDW2(25, lngROW + lngCOL) = strREC.Substring(309, 13).TrimEnd()
                    JISYFDW2(26, lngROW + lngCOL) = strREC.Substring(322, 10).TrimEnd()
                    JISYFDW2(27, lngROW + lngCOL) = strREC.Substring(332, 13).TrimEnd()
                    JISYFDW2(28, lngROW + lngCOL) = strREC.Substring(345, 13).TrimEnd()
                    JISYFDW2(29, lngROW + lngCOL) = strREC.Substring(358, 13).TrimEnd()
                    JISYFDW2(30, lngROW + lngCOL) = strREC.Substring(371, 10).TrimEnd()
                    JISYFDW2(31, lngROW + lngCOL) = strREC.Substring(381, 13).TrimEnd()
                    JISYFDW2(32, lngROW + lngCOL) = strREC.Substring(394, 13).TrimEnd()
                    JISYFDW2(33, lngROW + lngCOL) = strREC.Substring(407, 13).TrimEnd()
                    JISYFDW2(34, lngROW + lngCOL) = strREC.Substring(420, 10).TrimEnd()
                    JISYFDW2(35, lngROW + lngCOL) = strREC.Substring(430, 13).TrimEnd()
                    JISYFDW2(36, lngROW + lngCOL) = strREC.Substring(443, 13).TrimEnd()
                    JISYFDW2(37, lngROW + lngCOL) = strREC.Substring(456, 13).TrimEnd()
                    JISYFDW2(38, lngROW + lngCOL) = strREC.Substring(469, 10).TrimEnd()
                    JISYFDW2(39, lngROW + lngCOL) = strREC.Substring(479, 13).TrimEnd()
                    JISYFDW2(40, lngROW + lngCOL) = strREC.Substring(492, 13).TrimEnd()
                    JISYFDW2(41, lngROW + lngCOL) = strREC.Substring(505, 13).TrimEnd()
                    JISYFDW2(42, lngROW + lngCOL) = strREC.Substring(518, 10).TrimEnd()
                    JISYFDW2(43, lngROW + lngCOL) = strREC.Substring(528, 13).TrimEnd()
                    JISYFDW2(44, lngROW + lngCOL) = strREC.Substring(541, 13).TrimEnd()
                    JISYFDW2(45, lngROW + lngCOL) = strREC.Substring(554, 13).TrimEnd()
                    JISYFDW2(46, lngROW + lngCOL) = strREC.Substring(567, 13).TrimEnd()
                    JISYFDW2(47, lngROW + lngCOL) = strREC.Substring(580, 13).TrimEnd()
                    JISYFDW2(48, lngROW + lngCOL) = strREC.Substring(593, 13).TrimEnd()
                    JISYFDW2(49, lngROW + lngCOL) = strREC.Substring(606, 13).TrimEnd()
                    ' The record must reach offset 632 after padding, or this slice throws and the
                    ' call is undone.
                    JISYFDW2(50, lngROW + lngCOL) = strREC.Substring(619, 13).TrimEnd()

                End If
            Next

            ' At least one "02" row was stored, so the read reports True.
            If lngROW >= 0 Then
                rtncd = True
            End If


        Catch ex As Exception
            ' Any exception returns False, and the table is put back as it was before the call.
            If wKEEP = -1 Then
                ' The table did not exist before this call, so it goes back to Nothing.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Shrinks to the earlier wKEEP rows, removing every row this call appended.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally
        End Try

        ' Reached only when no exception occurred.
        Return rtncd

    End Function

    ''' <summary>
    ''' JISYFDW2_試験所得・得失差修正金額(収支内訳書一般用)の読込
    ''' </summary>
    ''' <param name="gFILE">ファイル名（パス付き）</param>
    ''' <returns> True:ＯＫ，False:エラー</returns>
    ''' <remarks></remarks>
    Public Function DJIY06011103(ByVal gFILE As String) As Boolean

        ' Becomes True once any "03" or "04" row is stored.
        Dim rtncd As Boolean = False

        ' Set only after the resize succeeds; the catch block relies on it to restore the table.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' ファイルチェック
            If System.IO.File.Exists(gFILE) = False Then
                '見つからない
                Return False
            End If

            'データ格納用配列
            Dim workSTR() As String = Nothing      '読込文字列格納用
            Dim strREC As String = ""              '読込レコードデータ
            'ファイル読込用にストリーム作成
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Shift-JIS decoding, with the name field padded before slicing, as in the other
            ' readers.
            Dim br As New System.IO.StreamReader(gFILE, enc)

            'ファイル内容をすべて読込み
            Dim SSS As String = br.ReadToEnd()
            ' The row count before this call; new "03" and "04" rows are written from this index
            ' on.
            Dim lngCOL As Integer = 0
            ' Starts at -1 so that the first matching record lands at lngCOL.
            Dim lngROW As Integer = -1

            br.Close()

            '読込データを改行で分割して配列にセットする
            workSTR = Split(SSS, vbCrLf)

            '定義データ行数の取得
            Dim cnt As Integer = 0
            '読込文字列数分繰り返し処理
            For i As Integer = 0 To workSTR.Length - 1
                '読込行データが空白でなければ
                If workSTR(i) <> "" Then
                    ' A non-empty line under 9 characters throws here, and the table stays
                    ' unchanged.
                    Dim sKEY As String = workSTR(i).Substring(7, 2)
                    ' Both kinds share one layout, so they are counted together and stored
                    ' together in file order.
                    If sKEY = "03" OrElse sKEY = "04" Then
                        cnt += 1
                    End If
                End If
            Next
            '該当データなしの場合
            If cnt = 0 Then
                ' No "03" or "04" lines means success with no change to the table.
                Return True
            End If

            '配列を件数分に設定
            If JISYFDW2 Is Nothing Then
                'JISYFDW2が設定されていない場合は新規で設定
                ReDim JISYFDW2(200, cnt - 1)
                ' A failure after this point resets the newly created table to Nothing.
                wKEEP = -1
                lngCOL = 0
            Else
                'JISYFDW2が設定されている場合はサイズ変更
                lngCOL = JISYFDW2.GetLength(1)
                ' Example: with 2 existing rows and cnt = 4, columns 2 to 5 receive this file's
                ' records.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + cnt)
                wKEEP = lngCOL
            End If

            '読込文字列数分繰り返し処理
            For i As Integer = 0 To workSTR.Length - 1
                '読込行データが空白なら
                If workSTR(i) = "" Then
                    Continue For
                End If

                '読み込んだ列データを取得
                strREC = workSTR(i)

                Dim strKEY As String = strREC.Substring(7, 2)
                ' The kinds are checked in the same way as in the count, so each counted line
                ' fills exactly one new row.
                If strKEY = "03" Or strKEY = "04" Then
                    lngROW += 1
                    Dim ii As Integer
                    ' Empties all 201 fields, so index 7 and indices 46 and above stay empty for
                    ' these kinds.
                    For ii = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(ii, lngROW + lngCOL) = ""
                    Next
                    ' Padding follows the kind check; the offsets below assume the padded record.
                    strREC = PadNameField(strREC, enc)
                    ' The first seven fields are cleaned of commas, apostrophes, semicolons and
                    ' double quotes; amounts are only trimmed.
                    JISYFDW2(0, lngROW + lngCOL) = strREC.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, lngROW + lngCOL) = strREC.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, lngROW + lngCOL) = strREC.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, lngROW + lngCOL) = strREC.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, lngROW + lngCOL) = strREC.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, lngROW + lngCOL) = strREC.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    ' Field 6 covers offsets 16 to 99, the same as in the other readers.
                    JISYFDW2(6, lngROW + lngCOL) = strREC.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    '金額項目

                    JISYFDW2(8, lngROW + lngCOL) = strREC.Substring(100, 13).TrimEnd()
                    ' Up to index 37 the widths follow the other readers: indices 10 through 34 in
                    ' steps of 4 are 10 wide, the rest 13.
                    JISYFDW2(9, lngROW + lngCOL) = strREC.Substring(113, 13).TrimEnd()
                    JISYFDW2(10, lngROW + lngCOL) = strREC.Substring(126, 10).TrimEnd()
                    JISYFDW2(11, lngROW + lngCOL) = strREC.Substring(136, 13).TrimEnd()
                    JISYFDW2(12, lngROW + lngCOL) = strREC.Substring(149, 13).TrimEnd()
                    JISYFDW2(13, lngROW + lngCOL) = strREC.Substring(162, 13).TrimEnd()
                    JISYFDW2(14, lngROW + lngCOL) = strREC.Substring(175, 10).TrimEnd()
                    JISYFDW2(15, lngROW + lngCOL) = strREC.Substring(185, 13).TrimEnd()
                    JISYFDW2(16, lngROW + lngCOL) = strREC.Substring(198, 13).TrimEnd()
                    JISYFDW2(17, lngROW + lngCOL) = strREC.Substring(211, 13).TrimEnd()
                    JISYFDW2(18, lngROW + lngCOL) = strREC.Substring(224, 10).TrimEnd()
                    JISYFDW2(19, lngROW + lngCOL) = strREC.Substring(234, 13).TrimEnd()
                    JISYFDW2(20, lngROW + lngCOL) = strREC.Substring(247, 13).TrimEnd()
                    JISYFDW2(21, lngROW + lngCOL) = strREC.Substring(260, 13).TrimEnd()
                    JISYFDW2(22, lngROW + lngCOL) = strREC.Substring(273, 10).TrimEnd()
                    JISYFDW2(23, lngROW + lngCOL) = strREC.Substring(283, 13).TrimEnd()
                    JISYFDW2(24, lngROW + lngCOL) = strREC.Substring(296, 13).TrimEnd()
                    JISYFDW2(25, lngROW + lngCOL) = strREC.Substring(309, 13).TrimEnd()
                    JISYFDW2(26, lngROW + lngCOL) = strREC.Substring(322, 10).TrimEnd()
                    JISYFDW2(27, lngROW + lngCOL) = strREC.Substring(332, 13).TrimEnd()
                    JISYFDW2(28, lngROW + lngCOL) = strREC.Substring(345, 13).TrimEnd()
                    JISYFDW2(29, lngROW + lngCOL) = strREC.Substring(358, 13).TrimEnd()
                    JISYFDW2(30, lngROW + lngCOL) = strREC.Substring(371, 10).TrimEnd()
                    JISYFDW2(31, lngROW + lngCOL) = strREC.Substring(381, 13).TrimEnd()
                    JISYFDW2(32, lngROW + lngCOL) = strREC.Substring(394, 13).TrimEnd()
                    JISYFDW2(33, lngROW + lngCOL) = strREC.Substring(407, 13).TrimEnd()
                    JISYFDW2(34, lngROW + lngCOL) = strREC.Substring(420, 10).TrimEnd()
                    JISYFDW2(35, lngROW + lngCOL) = strREC.Substring(430, 13).TrimEnd()
                    JISYFDW2(36, lngROW + lngCOL) = strREC.Substring(443, 13).TrimEnd()
                    JISYFDW2(37, lngROW + lngCOL) = strREC.Substring(456, 13).TrimEnd()
                    ' The layout differs from here: index 38 is 13 wide instead of 10, and every
                    ' later field is 13 wide too, so field 39 starts at 469 + 13 = 482.
                    JISYFDW2(38, lngROW + lngCOL) = strREC.Substring(469, 13).TrimEnd()
                    JISYFDW2(39, lngROW + lngCOL) = strREC.Substring(482, 13).TrimEnd()
                    JISYFDW2(40, lngROW + lngCOL) = strREC.Substring(495, 13).TrimEnd()
                    JISYFDW2(41, lngROW + lngCOL) = strREC.Substring(508, 13).TrimEnd()
                    JISYFDW2(42, lngROW + lngCOL) = strREC.Substring(521, 13).TrimEnd()
                    JISYFDW2(43, lngROW + lngCOL) = strREC.Substring(534, 13).TrimEnd()
                    JISYFDW2(44, lngROW + lngCOL) = strREC.Substring(547, 13).TrimEnd()
                    ' The last field ends at 560 + 13 = 573, so these records need at least 573
                    ' characters after padding, and fields 46 to 50 are left empty.
                    JISYFDW2(45, lngROW + lngCOL) = strREC.Substring(560, 13).TrimEnd()

                End If
            Next

            ' Any stored "03" or "04" row makes the read succeed.
            If lngROW >= 0 Then
                rtncd = True
            End If


        Catch ex As Exception
            ' Any exception returns False, and the table is put back as it was before the call.
            If wKEEP = -1 Then
                ' Discards the table this call created, along with any rows filled before the
                ' failure.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Restores the earlier row count, so earlier rows keep their contents and this
                ' call's rows disappear.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            Return False
        Finally
        End Try

        ' Reached only when no exception occurred.
        Return rtncd

    End Function

End Class
