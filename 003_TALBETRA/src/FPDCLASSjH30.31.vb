' Reads a code page 932 text file of fixed-width records and copies the records of one type code
' into the shared two-dimensional string table JISYFDW2, one column per record. DJIY06001Z03
' handles type 03 and DJIY06001Z04 handles type 04. Each makes two passes over the CRLF-split
' lines: the first counts matching records to size the table, and the second slices each matching
' line into numbered fields. Both append after the columns the table already holds, so calling one
' after the other leaves both kinds of record in one table, told apart by field 3. On an
' exception, each call shrinks or clears the table back to the columns it had before the call.
Imports System.Text
Imports System.IO

Partial Public Class FPDCLASSjH30
    ''■税務ｼｽﾃﾑ税額計算のためのデータを取得する(適正意見書等情報)

    ''' <summary>
    ''' Appends every type 03 record in the file as a new column of JISYFDW2, after any columns
    ''' already there. Fields sit in the first dimension (0 to 200) and records in the second,
    ''' because ReDim Preserve can only resize the last dimension. Returns True when the file holds
    ''' no type 03 record or at least one was stored. Returns False when the file is missing, when
    ''' no type 03 record was stored, or when any step throws.
    ''' </summary>
    Public Function DJIY06001Z03(ByVal gFILE As String) As Boolean
        ' The result stays False unless one of the True paths below is reached, so an early exit
        ' or a caught exception reports failure.
        DJIY06001Z03 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        ' wKEEP is set only after the table has been resized. An exception thrown while reading,
        ' counting or resizing leaves it at -2, and the catch then leaves the table alone.
        Try
            '存在ﾁｪｯｸ
            If File.Exists(gFILE) = False Then
                ' A missing file is reported as failure before the table is touched.
                DJIY06001Z03 = False
                Exit Function
            End If

            '■入力ファイル行数を求める
            Dim VDATA() As String = Nothing
            Dim VDATA1 As String = ""

            Dim sr As StreamReader
            Dim enc As Encoding = Encoding.GetEncoding(932)
            ' The whole file is decoded with code page 932 (Shift_JIS) into one string. Every
            ' Substring offset below therefore counts decoded characters, not bytes, so a
            ' double-byte kanji takes one position.
            sr = New StreamReader(gFILE, enc)
            Dim inputlines As String = sr.ReadToEnd()
            Dim CodeWK As Integer = 0
            Dim LineCount = -1

            ' The reader is closed as soon as the text is in memory; the rest of the method works
            ' only on the string.
            sr.Close()

            ' Splitting on the two-character CRLF means a line ended by a lone LF stays joined to
            ' the next one and is read as a single record.
            VDATA = Split(inputlines, vbCrLf)

            Dim IkenCnt As Integer = 0
            ' First pass: counts type 03 records so the table can be grown once, by exactly that
            ' many columns. It uses the same test as the storing loop below, so the count matches
            ' the number of columns that loop fills.
            For xx = 0 To VDATA.Length - 1
                If VDATA(xx) <> "" Then
                    ' The type code sits at offsets 7 and 8. A non-empty line shorter than 9
                    ' characters throws here, before any resize, so the catch leaves the table
                    ' unchanged.
                    Dim SyubetuCode As String = VDATA(xx).Substring(7, 2)
                    If SyubetuCode = "03" Then
                        IkenCnt = IkenCnt + 1
                    End If
                End If
            Next

            If IkenCnt = 0 Then
                ' A file with no type 03 line counts as success and leaves the table exactly as it
                ' was, even when the table is Nothing.
                DJIY06001Z03 = True
                Exit Function
            End If

            If JISYFDW2 Is Nothing Then
                ' A new table gets 201 field rows (0 to 200) and one column per counted record.
                ' For example, 2 records give JISYFDW2(200, 1).
                ReDim JISYFDW2(200, IkenCnt - 1)
                wKEEP = -1
                CodeWK = 0
            Else
                ' CodeWK is the number of existing columns, and it becomes the index of the first
                ' new column. Example: 3 existing columns and 2 new records give CodeWK = 3, the
                ' table grows to (200, 4), and the records land in columns 3 and 4.
                CodeWK = JISYFDW2.GetLength(1)
                ' ReDim Preserve can change only the last bound, so an existing table must already
                ' have 0 to 200 as its first bound. Otherwise this line throws while wKEEP is
                ' still -2, and the table is left as it was.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + IkenCnt)
                wKEEP = CodeWK
            End If

            ' Second pass: LineCount numbers the matching records from 0, so LineCount + CodeWK is
            ' the target column.
            For xx = 0 To VDATA.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If VDATA(xx) = "" Then
                    Continue For
                End If
                VDATA1 = VDATA(xx)

                If VDATA1.Substring(7, 2) = "03" Then
                    '■出力のための編集
                    LineCount = LineCount + 1
                    For i = 0 To JISYFDW2.GetLength(0) - 1
                        ' Every field of the new column is first set to "", so the fields never
                        ' written below (7, and 71 to 200) hold "" rather than Nothing.
                        JISYFDW2(i, LineCount + CodeWK) = ""
                    Next i

                    ' The fields are cut from the line that PadNameField returns, not from the raw
                    ' line, so the offsets below apply to its result.
                    VDATA1 = PadNameField(VDATA1, enc)
                    ' Fields 0 to 6 are header fields: each is trimmed on the right and stripped
                    ' of commas, single and double quotes, and semicolons. The fields from index 8
                    ' on are only trimmed.
                    JISYFDW2(0, LineCount + CodeWK) = VDATA1.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レコード区分
                    JISYFDW2(1, LineCount + CodeWK) = VDATA1.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '記録（データ）区分
                    JISYFDW2(2, LineCount + CodeWK) = VDATA1.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '情報（データ）区分
                    JISYFDW2(3, LineCount + CodeWK) = VDATA1.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '出力票種別番号
                    JISYFDW2(4, LineCount + CodeWK) = VDATA1.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '特定年月
                    JISYFDW2(5, LineCount + CodeWK) = VDATA1.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '提出先区分
                    ' The 84-character field runs from offset 16 to 99, so the field at index 8
                    ' begins at offset 100.
                    JISYFDW2(6, LineCount + CodeWK) = VDATA1.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '予備

                    ' A line shorter than 892 characters (offset 879 plus width 13) throws here or
                    ' below. The catch then returns False and puts the table back as it was
                    ' before the call.
                    JISYFDW2(8, LineCount + CodeWK) = VDATA1.Substring(100, 10).TrimEnd '商号又は名称－フリガナ
                    JISYFDW2(9, LineCount + CodeWK) = VDATA1.Substring(110, 13).TrimEnd '商号又は名称－漢字
                    JISYFDW2(10, LineCount + CodeWK) = VDATA1.Substring(123, 13).TrimEnd '法人種類－フリガナ
                    JISYFDW2(11, LineCount + CodeWK) = VDATA1.Substring(136, 13).TrimEnd '法人種類－漢字
                    JISYFDW2(12, LineCount + CodeWK) = VDATA1.Substring(149, 13).TrimEnd '法人種類－英字名
                    JISYFDW2(13, LineCount + CodeWK) = VDATA1.Substring(162, 13).TrimEnd '所在地－フリガナ
                    JISYFDW2(14, LineCount + CodeWK) = VDATA1.Substring(175, 13).TrimEnd '所在地－漢字
                    JISYFDW2(15, LineCount + CodeWK) = VDATA1.Substring(188, 10).TrimEnd '代表者等氏名－フリガナ
                    JISYFDW2(16, LineCount + CodeWK) = VDATA1.Substring(198, 13).TrimEnd '代表者等氏名－漢字
                    JISYFDW2(17, LineCount + CodeWK) = VDATA1.Substring(211, 13).TrimEnd '代表者等肩書－フリガナ
                    JISYFDW2(18, LineCount + CodeWK) = VDATA1.Substring(224, 13).TrimEnd '代表者等肩書－漢字
                    JISYFDW2(19, LineCount + CodeWK) = VDATA1.Substring(237, 13).TrimEnd '調査の基準日－和暦
                    JISYFDW2(20, LineCount + CodeWK) = VDATA1.Substring(250, 13).TrimEnd '調査の基準日－西暦
                    JISYFDW2(21, LineCount + CodeWK) = VDATA1.Substring(263, 13).TrimEnd 'その他該当する項目－フリガナ
                    JISYFDW2(22, LineCount + CodeWK) = VDATA1.Substring(276, 10).TrimEnd 'その他該当する項目－漢字
                    JISYFDW2(23, LineCount + CodeWK) = VDATA1.Substring(286, 13).TrimEnd '事業区分－フリガナ
                    JISYFDW2(24, LineCount + CodeWK) = VDATA1.Substring(299, 13).TrimEnd '事業区分－漢字
                    JISYFDW2(25, LineCount + CodeWK) = VDATA1.Substring(312, 13).TrimEnd '統括・代理者名－フリガナ
                    JISYFDW2(26, LineCount + CodeWK) = VDATA1.Substring(325, 13).TrimEnd '統括・代理者名－漢字
                    JISYFDW2(27, LineCount + CodeWK) = VDATA1.Substring(338, 13).TrimEnd '統括・代理者名－英字名
                    JISYFDW2(28, LineCount + CodeWK) = VDATA1.Substring(351, 13).TrimEnd '反映年月－和暦
                    JISYFDW2(29, LineCount + CodeWK) = VDATA1.Substring(364, 10).TrimEnd '反映年月－西暦
                    JISYFDW2(30, LineCount + CodeWK) = VDATA1.Substring(374, 13).TrimEnd '経過措置対象法人－フリガナ
                    JISYFDW2(31, LineCount + CodeWK) = VDATA1.Substring(387, 13).TrimEnd '経過措置対象法人－漢字
                    JISYFDW2(32, LineCount + CodeWK) = VDATA1.Substring(400, 13).TrimEnd '事業区分別一覧－事業区分－漢字
                    JISYFDW2(33, LineCount + CodeWK) = VDATA1.Substring(413, 13).TrimEnd '(⑳関連)－開始年月日－和暦
                    JISYFDW2(34, LineCount + CodeWK) = VDATA1.Substring(426, 13).TrimEnd '(⑳関連)－開始年月日－西暦
                    JISYFDW2(35, LineCount + CodeWK) = VDATA1.Substring(439, 13).TrimEnd '(㉑関連)－終了年月日－和暦
                    JISYFDW2(36, LineCount + CodeWK) = VDATA1.Substring(452, 10).TrimEnd '(㉑関連)－終了年月日－西暦
                    JISYFDW2(37, LineCount + CodeWK) = VDATA1.Substring(462, 13).TrimEnd '(㉒関連)－調査の基準日－和暦
                    JISYFDW2(38, LineCount + CodeWK) = VDATA1.Substring(475, 13).TrimEnd '(㉒関連)－調査の基準日－西暦
                    JISYFDW2(39, LineCount + CodeWK) = VDATA1.Substring(488, 13).TrimEnd '(㉓関連)－そ　の　他－事項－フリガナ
                    JISYFDW2(40, LineCount + CodeWK) = VDATA1.Substring(501, 13).TrimEnd '(㉓関連)－そ　の　他－事項－漢字
                    JISYFDW2(41, LineCount + CodeWK) = VDATA1.Substring(514, 13).TrimEnd '(事業区分小計)件数
                    JISYFDW2(42, LineCount + CodeWK) = VDATA1.Substring(527, 13).TrimEnd '(事業区分小計)収　入　金　額
                    JISYFDW2(43, LineCount + CodeWK) = VDATA1.Substring(540, 10).TrimEnd '(事業区分合計)件数
                    JISYFDW2(44, LineCount + CodeWK) = VDATA1.Substring(550, 13).TrimEnd '(事業区分合計)収　入　金　額
                    JISYFDW2(45, LineCount + CodeWK) = VDATA1.Substring(563, 13).TrimEnd '異動区分を記載した事項－フリガナ
                    JISYFDW2(46, LineCount + CodeWK) = VDATA1.Substring(576, 13).TrimEnd '異動区分を記載した事項－漢字
                    JISYFDW2(47, LineCount + CodeWK) = VDATA1.Substring(589, 13).TrimEnd '一括消費税及び地方消費税の納税地の所轄税務署長－フリガナ
                    JISYFDW2(48, LineCount + CodeWK) = VDATA1.Substring(602, 13).TrimEnd '一括消費税及び地方消費税の納税地の所轄税務署長－漢字
                    JISYFDW2(49, LineCount + CodeWK) = VDATA1.Substring(615, 13).TrimEnd '署別一覧－一覧数
                    ' Here the layout reads width 10 at offset 628 and resumes at 638.
                    ' DJIY06001Z04 reads width 13 at 628 and resumes at 641, so the two record
                    ' types differ from field 50 on.
                    JISYFDW2(50, LineCount + CodeWK) = VDATA1.Substring(628, 10).TrimEnd '(⑭関連)－税　務　署　名－フリガナ
                    JISYFDW2(51, LineCount + CodeWK) = VDATA1.Substring(638, 13).TrimEnd '(⑭関連)－税　務　署　名－漢字
                    JISYFDW2(52, LineCount + CodeWK) = VDATA1.Substring(651, 13).TrimEnd '(⑭関連)－適用開始年月日－和暦
                    JISYFDW2(53, LineCount + CodeWK) = VDATA1.Substring(664, 13).TrimEnd '(⑭関連)－適用開始年月日－西暦
                    JISYFDW2(54, LineCount + CodeWK) = VDATA1.Substring(677, 13).TrimEnd '(⑭関連)－適用終了年月日－和暦
                    JISYFDW2(55, LineCount + CodeWK) = VDATA1.Substring(690, 13).TrimEnd '(⑭関連)－適用終了年月日－西暦
                    JISYFDW2(56, LineCount + CodeWK) = VDATA1.Substring(703, 13).TrimEnd '(⑮関連)－本人の数－フリガナ
                    JISYFDW2(57, LineCount + CodeWK) = VDATA1.Substring(716, 10).TrimEnd '(⑮関連)－本人の数－漢字
                    JISYFDW2(58, LineCount + CodeWK) = VDATA1.Substring(726, 13).TrimEnd '(⑯関連)－本人税務署整理番号－フリガナ
                    JISYFDW2(59, LineCount + CodeWK) = VDATA1.Substring(739, 13).TrimEnd '(⑯関連)－本人税務署整理番号－漢字
                    JISYFDW2(60, LineCount + CodeWK) = VDATA1.Substring(752, 13).TrimEnd '(⑰関連)－代表者印省略－フリガナ
                    JISYFDW2(61, LineCount + CodeWK) = VDATA1.Substring(765, 13).TrimEnd '(⑰関連)－代表者印省略－漢字
                    JISYFDW2(62, LineCount + CodeWK) = VDATA1.Substring(778, 13).TrimEnd '(⑱関連)－反映年月日－和暦
                    JISYFDW2(63, LineCount + CodeWK) = VDATA1.Substring(791, 13).TrimEnd '(⑱関連)－反映年月日－西暦
                    JISYFDW2(64, LineCount + CodeWK) = VDATA1.Substring(804, 10).TrimEnd '(⑲関連)－算定業種－フリガナ
                    JISYFDW2(65, LineCount + CodeWK) = VDATA1.Substring(814, 13).TrimEnd '(⑲関連)－算定業種－漢字
                    JISYFDW2(66, LineCount + CodeWK) = VDATA1.Substring(827, 13).TrimEnd '(⑳関連)－開始年月日－和暦
                    JISYFDW2(67, LineCount + CodeWK) = VDATA1.Substring(840, 13).TrimEnd '(⑳関連)－開始年月日－西暦
                    JISYFDW2(68, LineCount + CodeWK) = VDATA1.Substring(853, 13).TrimEnd '(㉑関連)－終了年月日－和暦
                    JISYFDW2(69, LineCount + CodeWK) = VDATA1.Substring(866, 13).TrimEnd '(㉑関連)－終了年月日－西暦
                    JISYFDW2(70, LineCount + CodeWK) = VDATA1.Substring(879, 13).TrimEnd '(㉒関連)－算定業種－フリガナ
                End If
            Next

            ' LineCount is still -1 when no type 03 record was stored, even though the table was
            ' already grown.
            If LineCount >= 0 Then
                DJIY06001Z03 = True
            End If

        Catch ex As Exception
            ' A table created by this call is dropped, so the field is Nothing again, as it was on
            ' entry.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' A table that existed is cut back to its earlier width. For example, wKEEP = 3
                ' gives JISYFDW2(200, 2): the appended columns are dropped, including any already
                ' filled, and columns 0 to 2 keep their values.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY06001Z03 = False
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Runs the same two-pass load as DJIY06001Z03, but for type 04 records. It counts them,
    ''' creates JISYFDW2 or grows it by that many columns after the existing ones, fills fields 0 to
    ''' 54 of each new column, and undoes the resize if anything throws. It returns True when the
    ''' file has no type 04 record or at least one was stored, and False when the file is missing or
    ''' an exception occurs.
    ''' </summary>
    Public Function DJIY06001Z04(ByVal gFILE As String) As Boolean
        DJIY06001Z04 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        ' As in DJIY06001Z03, wKEEP leaves -2 only once the resize has succeeded, so failures
        ' during reading or counting never alter the table.
        Try
            '存在ﾁｪｯｸ
            If File.Exists(gFILE) = False Then
                DJIY06001Z04 = False
                Exit Function
            End If

            '■入力ファイル行数を求める
            Dim VDATA() As String = Nothing
            Dim VDATA1 As String = ""

            Dim sr As StreamReader
            Dim enc As Encoding = Encoding.GetEncoding(932)
            ' The text is decoded as code page 932 in one read, and the field offsets below are
            ' character positions in that decoded text.
            sr = New StreamReader(gFILE, enc)
            Dim inputlines As String = sr.ReadToEnd()
            Dim CodeWK As Integer = 0
            Dim LineCount = -1

            sr.Close()

            ' Only CRLF separates records; an LF without a CR stays inside a line.
            VDATA = Split(inputlines, vbCrLf)

            Dim IkenCnt As Integer = 0
            ' Counting pass: its test must stay identical to the test in the storing loop, because
            ' the count alone decides how many columns are added.
            For xx = 0 To VDATA.Length - 1
                If VDATA(xx) <> "" Then
                    ' A non-empty line of fewer than 9 characters throws at this point, which
                    ' happens before the table is resized.
                    Dim SyubetuCode As String = VDATA(xx).Substring(7, 2)
                    If SyubetuCode = "04" Then
                        IkenCnt = IkenCnt + 1
                    End If
                End If
            Next

            If IkenCnt = 0 Then
                ' No type 04 record means success with the table left untouched.
                DJIY06001Z04 = True
                Exit Function
            End If

            If JISYFDW2 Is Nothing Then
                ' Example: a file with 4 type 04 records and no existing table gives JISYFDW2(200,
                ' 3), with columns 0 to 3.
                ReDim JISYFDW2(200, IkenCnt - 1)
                wKEEP = -1
                CodeWK = 0
            Else
                ' Example: a table that already holds 5 columns (say, from an earlier DJIY06001Z03
                ' call) and 2 type 04 records give CodeWK = 5. The table grows to (200, 6), and
                ' the records fill columns 5 and 6.
                CodeWK = JISYFDW2.GetLength(1)
                ' Only the second bound grows, so an existing table must have 0 to 200 as its
                ' first bound for this to succeed.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + IkenCnt)
                wKEEP = CodeWK
            End If

            For xx = 0 To VDATA.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If VDATA(xx) = "" Then
                    Continue For
                End If
                VDATA1 = VDATA(xx)

                If VDATA1.Substring(7, 2) = "04" Then
                    '■出力のための編集
                    LineCount = LineCount + 1
                    For i = 0 To JISYFDW2.GetLength(0) - 1
                        ' Fields 7 and 55 to 200 are never written for type 04, so this clearing
                        ' is what leaves them as "".
                        JISYFDW2(i, LineCount + CodeWK) = ""
                    Next i

                    ' Offsets are applied to the line returned by PadNameField, which receives the
                    ' same encoding the file was read with.
                    VDATA1 = PadNameField(VDATA1, enc)
                    ' Only the header fields 0 to 6 have commas, quotes and semicolons removed;
                    ' the later fields keep those characters and lose only trailing spaces.
                    JISYFDW2(0, LineCount + CodeWK) = VDATA1.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レコード区分
                    JISYFDW2(1, LineCount + CodeWK) = VDATA1.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '記録（データ）区分
                    JISYFDW2(2, LineCount + CodeWK) = VDATA1.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '情報（データ）区分
                    JISYFDW2(3, LineCount + CodeWK) = VDATA1.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '出力票種別番号
                    JISYFDW2(4, LineCount + CodeWK) = VDATA1.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '特定年月
                    JISYFDW2(5, LineCount + CodeWK) = VDATA1.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '提出先区分
                    JISYFDW2(6, LineCount + CodeWK) = VDATA1.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '予備

                    ' A line shorter than 693 characters (offset 680 plus width 13) throws here or
                    ' below. The catch returns False and puts the table back as it was before
                    ' the call.
                    JISYFDW2(8, LineCount + CodeWK) = VDATA1.Substring(100, 10).TrimEnd '商号又は名称－フリガナ
                    JISYFDW2(9, LineCount + CodeWK) = VDATA1.Substring(110, 13).TrimEnd '商号又は名称－漢字
                    JISYFDW2(10, LineCount + CodeWK) = VDATA1.Substring(123, 13).TrimEnd '法人種類－フリガナ
                    JISYFDW2(11, LineCount + CodeWK) = VDATA1.Substring(136, 13).TrimEnd '法人種類－漢字
                    JISYFDW2(12, LineCount + CodeWK) = VDATA1.Substring(149, 13).TrimEnd '法人種類－英字名
                    JISYFDW2(13, LineCount + CodeWK) = VDATA1.Substring(162, 13).TrimEnd '所在地－フリガナ
                    JISYFDW2(14, LineCount + CodeWK) = VDATA1.Substring(175, 13).TrimEnd '所在地－漢字
                    JISYFDW2(15, LineCount + CodeWK) = VDATA1.Substring(188, 10).TrimEnd '代表者等氏名－フリガナ
                    JISYFDW2(16, LineCount + CodeWK) = VDATA1.Substring(198, 13).TrimEnd '代表者等氏名－漢字
                    JISYFDW2(17, LineCount + CodeWK) = VDATA1.Substring(211, 13).TrimEnd '代表者等肩書－フリガナ
                    JISYFDW2(18, LineCount + CodeWK) = VDATA1.Substring(224, 13).TrimEnd '代表者等肩書－漢字
                    JISYFDW2(19, LineCount + CodeWK) = VDATA1.Substring(237, 13).TrimEnd '調査の基準日－和暦
                    JISYFDW2(20, LineCount + CodeWK) = VDATA1.Substring(250, 13).TrimEnd '調査の基準日－西暦
                    JISYFDW2(21, LineCount + CodeWK) = VDATA1.Substring(263, 13).TrimEnd 'その他該当する項目－フリガナ
                    JISYFDW2(22, LineCount + CodeWK) = VDATA1.Substring(276, 10).TrimEnd 'その他該当する項目－漢字
                    JISYFDW2(23, LineCount + CodeWK) = VDATA1.Substring(286, 13).TrimEnd '事業区分－フリガナ
                    JISYFDW2(24, LineCount + CodeWK) = VDATA1.Substring(299, 13).TrimEnd '事業区分－漢字
                    JISYFDW2(25, LineCount + CodeWK) = VDATA1.Substring(312, 13).TrimEnd '統括・代理者名－フリガナ
                    JISYFDW2(26, LineCount + CodeWK) = VDATA1.Substring(325, 13).TrimEnd '統括・代理者名－漢字
                    JISYFDW2(27, LineCount + CodeWK) = VDATA1.Substring(338, 13).TrimEnd '統括・代理者名－英字名
                    JISYFDW2(28, LineCount + CodeWK) = VDATA1.Substring(351, 13).TrimEnd '反映年月－和暦
                    JISYFDW2(29, LineCount + CodeWK) = VDATA1.Substring(364, 10).TrimEnd '反映年月－西暦
                    JISYFDW2(30, LineCount + CodeWK) = VDATA1.Substring(374, 13).TrimEnd '経過措置対象法人－フリガナ
                    JISYFDW2(31, LineCount + CodeWK) = VDATA1.Substring(387, 13).TrimEnd '経過措置対象法人－漢字
                    JISYFDW2(32, LineCount + CodeWK) = VDATA1.Substring(400, 13).TrimEnd '事業区分別一覧－事業区分－漢字
                    JISYFDW2(33, LineCount + CodeWK) = VDATA1.Substring(413, 13).TrimEnd '(⑳関連)－開始年月日－和暦
                    JISYFDW2(34, LineCount + CodeWK) = VDATA1.Substring(426, 13).TrimEnd '(⑳関連)－開始年月日－西暦
                    JISYFDW2(35, LineCount + CodeWK) = VDATA1.Substring(439, 13).TrimEnd '(㉑関連)－終了年月日－和暦
                    JISYFDW2(36, LineCount + CodeWK) = VDATA1.Substring(452, 10).TrimEnd '(㉑関連)－終了年月日－西暦
                    JISYFDW2(37, LineCount + CodeWK) = VDATA1.Substring(462, 13).TrimEnd '(㉒関連)－調査の基準日－和暦
                    JISYFDW2(38, LineCount + CodeWK) = VDATA1.Substring(475, 13).TrimEnd '(㉒関連)－調査の基準日－西暦
                    JISYFDW2(39, LineCount + CodeWK) = VDATA1.Substring(488, 13).TrimEnd '(㉓関連)－そ　の　他－事項－フリガナ
                    JISYFDW2(40, LineCount + CodeWK) = VDATA1.Substring(501, 13).TrimEnd '(㉓関連)－そ　の　他－事項－漢字
                    JISYFDW2(41, LineCount + CodeWK) = VDATA1.Substring(514, 13).TrimEnd '(事業区分小計)件数
                    JISYFDW2(42, LineCount + CodeWK) = VDATA1.Substring(527, 13).TrimEnd '(事業区分小計)収　入　金　額
                    JISYFDW2(43, LineCount + CodeWK) = VDATA1.Substring(540, 10).TrimEnd '(事業区分合計)件数
                    JISYFDW2(44, LineCount + CodeWK) = VDATA1.Substring(550, 13).TrimEnd '(事業区分合計)収　入　金　額
                    JISYFDW2(45, LineCount + CodeWK) = VDATA1.Substring(563, 13).TrimEnd '異動区分を記載した事項－フリガナ
                    JISYFDW2(46, LineCount + CodeWK) = VDATA1.Substring(576, 13).TrimEnd '異動区分を記載した事項－漢字
                    JISYFDW2(47, LineCount + CodeWK) = VDATA1.Substring(589, 13).TrimEnd '一括消費税及び地方消費税の納税地の所轄税務署長－フリガナ
                    JISYFDW2(48, LineCount + CodeWK) = VDATA1.Substring(602, 13).TrimEnd '一括消費税及び地方消費税の納税地の所轄税務署長－漢字
                    JISYFDW2(49, LineCount + CodeWK) = VDATA1.Substring(615, 13).TrimEnd '署別一覧－一覧数
                    ' From this field on, the widths differ from the type 03 layout: width 13 at
                    ' 628, then 641, 654, 667 and 680.
                    JISYFDW2(50, LineCount + CodeWK) = VDATA1.Substring(628, 13).TrimEnd '(⑭関連)－税　務　署　名－フリガナ
                    JISYFDW2(51, LineCount + CodeWK) = VDATA1.Substring(641, 13).TrimEnd '(⑭関連)－税　務　署　名－漢字
                    JISYFDW2(52, LineCount + CodeWK) = VDATA1.Substring(654, 13).TrimEnd '(⑭関連)－適用開始年月日－和暦
                    JISYFDW2(53, LineCount + CodeWK) = VDATA1.Substring(667, 13).TrimEnd '(⑭関連)－適用開始年月日－西暦
                    ' Field 54 is the last field stored for this type, well short of the 70 that
                    ' type 03 fills.
                    JISYFDW2(54, LineCount + CodeWK) = VDATA1.Substring(680, 13).TrimEnd '(⑭関連)－適用終了年月日－和暦
                End If
            Next

            ' LineCount is still -1 when no type 04 record was stored.
            If LineCount >= 0 Then
                DJIY06001Z04 = True
            End If

        Catch ex As Exception
            If wKEEP = -1 Then
                ' A table created by this call is released, so the shared field returns to
                ' Nothing.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' An existing table is shrunk back to wKEEP columns, which discards every column
                ' this call appended, filled or not, and keeps the earlier columns' values.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY06001Z04 = False
        Finally

        End Try
    End Function

End Class
