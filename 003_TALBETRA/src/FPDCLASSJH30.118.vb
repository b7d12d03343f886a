' These functions each read a Shift-JIS fixed-width text file and pick out the records whose
' two-character key at character positions 7-8 is in the function's own set. Each picked record is
' cut into fields at fixed character offsets and appended as one row to the shared two-dimensional
' table JISYFDW2. Each call first counts its matching records, grows the table once by that count,
' and then fills the new rows, which start after any rows earlier calls left. Repeated calls
' therefore add to the same table. If anything throws after the table has grown, the table is
' shrunk back or cleared, and the function returns False. The three functions differ only in their
' key set and in the field layout they slice.
Partial Public Class FPDCLASSjH30
    'DJIY0701F03 個人住民税給与支払報告書・個人住民税給与支払報告書（総括表）  -----------------------------------
    Public Function DJIY0701F03(ByVal gFILE As String) As Boolean
        ' This is declared outside the Try so that the Catch block can still read it. It stays -2
        ' until the table is resized, so a failure before that point leaves JISYFDW2 alone.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            DJIY0701F03 = False
            ' A missing file returns False before anything is read, and JISYFDW2 is not touched.
            If System.IO.File.Exists(gFILE) = False Then
                DJIY0701F03 = False
                Exit Function
            End If
            Dim vntCsvData() As String = Nothing
            Dim strPrtCsr As String = ""
            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932) 'Shift JIS
            Dim Ifile As New System.IO.StreamReader(gFILE, enc)
            ' The whole file is held in memory as one decoded string and is then split into
            ' records. Each double-byte character becomes a single Char here, which is why field
            ' offsets below are counted in characters.
            Dim dataArray As String = Ifile.ReadToEnd()
            ' GLINE is a zero-based offset from idx to the row being filled. It starts at -1 and
            ' is incremented before each use, so the first matching record goes to row idx + 0.
            Dim GLINE As Integer = -1
            ' idx is the first row this call writes: 0 for a newly created table, otherwise the
            ' number of rows the table held before this call.
            Dim idx As Integer = 0
            Ifile.Close()
            ' Records must be separated by CRLF; a file with bare LF line ends becomes a single
            ' element. A file ending in CRLF gives an empty last element, which the count loop
            ' and the fill loop both skip.
            vntCsvData = Split(dataArray, vbCrLf)
            '****************************************
            '** 条件分岐してエクセル出力を行う行数を調査 **
            ' (SHIKIBETUKEY = "03" Or SHIKIBETUKEY = "06")
            '****************************************
            Dim LastLine As Integer = 0
            ' This first pass only counts, so that the table can be grown once by exactly the
            ' number of rows the fill loop will write. Any non-empty line shorter than 9
            ' characters makes Substring(7, 2) throw here. At that point wKEEP is still -2, so the
            ' Catch leaves the table as it is and returns False.
            For I As Integer = 0 To vntCsvData.Length - 1
                If vntCsvData(I) <> "" Then
                    Dim SHIKIBETUKEY As String
                    ' The key is the two characters at zero-based positions 7 and 8. For example,
                    ' a line whose eighth and ninth characters are "06" is counted, and one with
                    ' "07" is not.
                    SHIKIBETUKEY = vntCsvData(I).Substring(7, 2)
                    If SHIKIBETUKEY = "03" OrElse SHIKIBETUKEY = "06" Then
                        LastLine += 1
                    End If
                End If
            Next
            ' With no matching records the function reports success without creating or growing
            ' JISYFDW2. A caller therefore cannot tell an empty result from a filled one by the
            ' return value alone.
            If LastLine = 0 Then
                DJIY0701F03 = True
                Exit Function
            End If
            '****************************************
            '宛名データのサイズを拡張
            If JISYFDW2 Is Nothing Then
                ' Dimension 0 holds the 201 columns (0 to 200) and dimension 1 holds the rows. For
                ' LastLine = 3 this makes rows 0 to 2. Rows must be the last dimension because
                ' ReDim Preserve can change only the last dimension of an array.
                ReDim JISYFDW2(200, LastLine - 1)
                wKEEP = -1
                idx = 0
            Else
                ' The current row count is also the index of the first free row.
                idx = JISYFDW2.GetLength(1)
                ' For example, with 5 existing rows and LastLine = 3, the new upper bound is 5 - 1
                ' + 3 = 7. That gives 8 rows: rows 0-4 keep their data and rows 5-7 are new.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + LastLine)
                ' The old row count is stored so that the Catch can truncate back to exactly the
                ' rows that existed before this call.
                wKEEP = idx
            End If
            '****************************************
            For I As Integer = 0 To vntCsvData.Length - 1
                ' The fill loop skips empty lines.
                If vntCsvData(I) = "" Then
                    Continue For
                End If
                ' The key test below uses the line as read, before PadNameField changes it. The
                ' key is read again from the padded line into column 3.
                strPrtCsr = vntCsvData(I)
                Dim SHIKIBETUKEY As String
                ' This must select exactly the same records as the counting loop. If it picked
                ' more, GLINE + idx would pass the upper bound set above and throw. If it picked
                ' fewer, the extra rows would stay empty.
                SHIKIBETUKEY = strPrtCsr.Substring(7, 2)
                '****************************************
                If SHIKIBETUKEY = "03" Or
                   SHIKIBETUKEY = "06" Then
                    '****************************************
                    GLINE = GLINE + 1
                    ' Every one of the 201 columns of the new row is set to "" first. Columns that
                    ' no Substring below writes, such as column 7 and everything after column 41,
                    ' are then empty strings rather than whatever the ReDim left.
                    For N As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        ' For example, with idx = 5, the third matching record has GLINE = 2 and
                        ' lands in row 7, the last row added by the resize.
                        JISYFDW2(N, GLINE + idx) = ""
                    Next N
                    ' Padding is applied to each record before any field is cut, so that every
                    ' offset below refers to the padded line.
                    strPrtCsr = PadNameField(strPrtCsr, enc)
                    ' Columns 0 through 6 are trimmed of trailing spaces and then stripped of
                    ' every comma, single quote, semicolon and double quote. Columns 8 onward are
                    ' only trimmed. Field 0 is characters 0-1.
                    JISYFDW2(0, GLINE + idx) = strPrtCsr.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            'レコード種別ｺｰﾄﾞ
                    JISYFDW2(1, GLINE + idx) = strPrtCsr.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            '証書種別コード
                    JISYFDW2(2, GLINE + idx) = strPrtCsr.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            '市区町村コード
                    JISYFDW2(3, GLINE + idx) = strPrtCsr.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            '識別キー
                    ' Fields 0 to 5 sit back to back: 0+2=2, 2+2=4, 4+3=7, 7+2=9, 9+6=15, 15+1=16.
                    JISYFDW2(4, GLINE + idx) = strPrtCsr.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            '宛名番号
                    JISYFDW2(5, GLINE + idx) = strPrtCsr.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                           '外字表示区分
                    ' The name field is 84 characters long, covering positions 16-99, so the next
                    ' field starts at 100.
                    JISYFDW2(6, GLINE + idx) = strPrtCsr.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                          '宛名
                    ' Column 7 is skipped and keeps the "" set above. From here each field begins
                    ' where the previous one ends, for example 100+10 = 110 and 110+13 = 123.
                    JISYFDW2(8, GLINE + idx) = strPrtCsr.Substring(100, 10).TrimEnd                                                                                  '賦課年度
                    ' From column 9 on, every field in this layout is 13 characters wide. Column n
                    ' starts at 110 + 13 × (n − 9); for column 20 that gives 110 + 143 = 253.
                    JISYFDW2(9, GLINE + idx) = strPrtCsr.Substring(110, 13).TrimEnd                                                                                 '給与所得の収入金額
                    JISYFDW2(10, GLINE + idx) = strPrtCsr.Substring(123, 13).TrimEnd                                                                                '給与所得の収入金額の内' 新・前職の内訳'新・前職の収入金額
                    JISYFDW2(11, GLINE + idx) = strPrtCsr.Substring(136, 13).TrimEnd                                                                                '給与所得の収入金額の内' 新・前職の内訳'源泉徴収票の支払金額
                    JISYFDW2(12, GLINE + idx) = strPrtCsr.Substring(149, 13).TrimEnd                                                                                '給与所得の収入金額の内' 新・前職の内訳'控除対象配偶者などの人数'年間特別控除額
                    JISYFDW2(13, GLINE + idx) = strPrtCsr.Substring(162, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の収入金額
                    JISYFDW2(14, GLINE + idx) = strPrtCsr.Substring(175, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'源泉徴収票の支払金額
                    JISYFDW2(15, GLINE + idx) = strPrtCsr.Substring(188, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'控除対象配偶者などの人数'年間特別控除額
                    JISYFDW2(16, GLINE + idx) = strPrtCsr.Substring(201, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の勤務先(1)
                    JISYFDW2(17, GLINE + idx) = strPrtCsr.Substring(214, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の勤務先(2)
                    JISYFDW2(18, GLINE + idx) = strPrtCsr.Substring(227, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の勤務先(3)
                    JISYFDW2(19, GLINE + idx) = strPrtCsr.Substring(240, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の勤務先(4)
                    JISYFDW2(20, GLINE + idx) = strPrtCsr.Substring(253, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の勤務先(5)
                    ' Column 21 starts at 266 = 253 + 13, directly after column 20, with no gap
                    ' between groups of fields.
                    JISYFDW2(21, GLINE + idx) = strPrtCsr.Substring(266, 13).TrimEnd                                                                                '給与所得の控除後の金額'①給与所得の控除額
                    JISYFDW2(22, GLINE + idx) = strPrtCsr.Substring(279, 13).TrimEnd                                                                                '給与所得の控除後の金額'②給与所得の控除後の額
                    JISYFDW2(23, GLINE + idx) = strPrtCsr.Substring(292, 13).TrimEnd                                                                                '所得金額調整控除後の給与所得の金額'所得控除後の給与所得の金額
                    JISYFDW2(24, GLINE + idx) = strPrtCsr.Substring(305, 13).TrimEnd                                                                                '源泉控除の対象となった配偶者その他の内容'①配偶者の合計所得金額
                    JISYFDW2(25, GLINE + idx) = strPrtCsr.Substring(318, 13).TrimEnd                                                                                '源泉控除の対象となった配偶者その他の内容'②控除対象扶養親族の合計所得（その他）
                    JISYFDW2(26, GLINE + idx) = strPrtCsr.Substring(331, 13).TrimEnd                                                                                '源泉控除の対象となった配偶者その他の内容'③専従者の給与又は事業専従者の合計所得（その他）の合計所得（その他）
                    JISYFDW2(27, GLINE + idx) = strPrtCsr.Substring(344, 13).TrimEnd                                                                                '源泉控除の対象となった配偶者その他の内容'未納の非居住者に支払う報酬・料金等の額(内書)
                    ' Column 28 starts at 357 = 344 + 13. The deduction fields continue in
                    ' 13-character steps up to column 40 at 513.
                    JISYFDW2(28, GLINE + idx) = strPrtCsr.Substring(357, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'① 社会保険料等の金額
                    JISYFDW2(29, GLINE + idx) = strPrtCsr.Substring(370, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'②小規模企業共済等掛金控除額
                    JISYFDW2(30, GLINE + idx) = strPrtCsr.Substring(383, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'③生命保険料の控除額
                    JISYFDW2(31, GLINE + idx) = strPrtCsr.Substring(396, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'④地震保険料の控除額
                    JISYFDW2(32, GLINE + idx) = strPrtCsr.Substring(409, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑤寄付金控除額
                    JISYFDW2(33, GLINE + idx) = strPrtCsr.Substring(422, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑥障害者控除額
                    JISYFDW2(34, GLINE + idx) = strPrtCsr.Substring(435, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑦ひとり親控除額
                    JISYFDW2(35, GLINE + idx) = strPrtCsr.Substring(448, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑧勤労学生控除額
                    JISYFDW2(36, GLINE + idx) = strPrtCsr.Substring(461, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑨配偶者控除額
                    JISYFDW2(37, GLINE + idx) = strPrtCsr.Substring(474, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑩配偶者特別控除額
                    JISYFDW2(38, GLINE + idx) = strPrtCsr.Substring(487, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑩扶養控除額
                    JISYFDW2(39, GLINE + idx) = strPrtCsr.Substring(500, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑩基礎控除額
                    JISYFDW2(40, GLINE + idx) = strPrtCsr.Substring(513, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑪所得控除の額の合計額
                    ' The last field covers positions 526-538, so a padded record needs at least
                    ' 539 characters. A shorter one makes Substring throw, and the Catch then
                    ' removes every row this call added, including rows already filled from
                    ' earlier records.
                    JISYFDW2(41, GLINE + idx) = strPrtCsr.Substring(526, 13).TrimEnd                                                                                '源泉徴収税額'①算出所得税額
                    '****************************************
                End If
            Next I
            '****************************************
            If GLINE >= 0 Then
                ' By this point GLINE equals LastLine - 1, because both loops test the same keys.
                ' The result is True once any row has been filled.
                DJIY0701F03 = True
            End If
            ' Leaving here skips the Catch. The Finally block is empty, so nothing else runs on
            ' exit.
            Exit Function
        Catch ex As Exception
            ' If this runs after the table has grown, the table is put back as it was before the
            ' call.
            If wKEEP = -1 Then
                ' The table was created in this call, so it is reset to Nothing. The next call
                ' will then create it afresh at its own size.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' For example, wKEEP = 5 sets the upper bound to 4, which keeps rows 0-4 from
                ' earlier calls and drops the rows this call added.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' Every exception ends here, whether from Substring ranges, file reading, the encoding
            ' or the table bounds. It is reported only as False and not passed on to the caller.
            DJIY0701F03 = False
        Finally
        End Try
    End Function


    'DJIY0701F04 個人住民税給与支払報告書・個人住民税給与支払報告書（特別徴収分）  -----------------------------------
    Public Function DJIY0701F04(ByVal gFILE As String) As Boolean
        ' The rollback scheme is the same as in DJIY0701F03. The value is only changed after the
        ' table has been resized.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            DJIY0701F04 = False
            ' As before, a missing file returns False and the table is not touched.
            If System.IO.File.Exists(gFILE) = False Then
                DJIY0701F04 = False
                Exit Function
            End If
            Dim vntCsvData() As String = Nothing
            Dim strPrtCsr As String = ""
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932) 'Shift JIS
            Dim Ifile As New System.IO.StreamReader(gFILE, enc)
            ' The file is read whole with the same Shift-JIS decoding, so field offsets below are
            ' character counts in the padded line.
            Dim dataArray As String = Ifile.ReadToEnd()
            ' GLINE starts at -1, so the first matching record is written at row idx.
            Dim GLINE As Integer = -1
            Dim idx As Integer = 0
            Ifile.Close()
            ' Split returns a single empty element for an empty file. The counting loop then finds
            ' nothing, and the function returns True without touching the table.
            vntCsvData = Split(dataArray, vbCrLf)
            '****************************************
            '** 条件分岐してエクセル出力を行う行数を調査 **
            ' (SHIKIBETUKEY = "07" Or SHIKIBETUKEY = "08" Or SHIKIBETUKEY = "10" Or SHIKIBETUKEY = "11")
            '****************************************
            Dim LastLine As Integer = 0
            ' This pass accepts four keys, and the fill loop below must accept the same four.
            ' Otherwise row positions would run past or fall short of the rows added by the
            ' resize.
            For I As Integer = 0 To vntCsvData.Length - 1
                If vntCsvData(I) <> "" Then
                    Dim SHIKIBETUKEY As String
                    ' A non-empty line shorter than 9 characters throws here, before any resize,
                    ' so the Catch has nothing to undo.
                    SHIKIBETUKEY = vntCsvData(I).Substring(7, 2)
                    If SHIKIBETUKEY = "07" OrElse SHIKIBETUKEY = "08" OrElse SHIKIBETUKEY = "10" OrElse SHIKIBETUKEY = "11" Then
                        LastLine += 1
                    End If
                End If
            Next
            ' With no records for these keys the table is left as it is and True is returned.
            If LastLine = 0 Then
                DJIY0701F04 = True
                Exit Function
            End If
            '****************************************
            '宛名データのサイズを拡張
            If JISYFDW2 Is Nothing Then
                ' A new table gets exactly LastLine rows. For example, 4 matching records give
                ' rows 0-3.
                ReDim JISYFDW2(200, LastLine - 1)
                wKEEP = -1
                idx = 0
            Else
                ' The existing row count becomes the first row written by this call.
                idx = JISYFDW2.GetLength(1)
                ' For example, 10 existing rows and 4 matches give an upper bound of 10 - 1 + 4 =
                ' 13, so new rows 10-13 follow the preserved ones.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + LastLine)
                ' The old row count is what the Catch truncates back to.
                wKEEP = idx
            End If
            '****************************************
            For I As Integer = 0 To vntCsvData.Length - 1
                ' Skips empty lines, including the one a trailing CRLF leaves.
                If vntCsvData(I) = "" Then
                    Continue For
                End If
                strPrtCsr = vntCsvData(I)
                Dim SHIKIBETUKEY As String
                ' The key is taken from the unpadded line. The padded line supplies column 3
                ' below.
                SHIKIBETUKEY = strPrtCsr.Substring(7, 2)
                '****************************************
                If SHIKIBETUKEY = "07" Or
                   SHIKIBETUKEY = "08" Or
                   SHIKIBETUKEY = "10" Or
                   SHIKIBETUKEY = "11" Then
                    '****************************************
                    GLINE = GLINE + 1
                    ' All 201 columns of the row are reset to "". Columns past 70, and column 7,
                    ' are never assigned and stay empty.
                    For N As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(N, GLINE + idx) = ""
                    Next N
                    ' Each record is padded before slicing, exactly as in DJIY0701F03.
                    strPrtCsr = PadNameField(strPrtCsr, enc)
                    ' Only columns 0 to 6 have commas, quotes and semicolons removed. All later
                    ' columns are only trimmed of trailing spaces.
                    JISYFDW2(0, GLINE + idx) = strPrtCsr.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            'レコード種別ｺｰﾄﾞ
                    JISYFDW2(1, GLINE + idx) = strPrtCsr.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            '証書種別コード
                    JISYFDW2(2, GLINE + idx) = strPrtCsr.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            '市区町村コード
                    JISYFDW2(3, GLINE + idx) = strPrtCsr.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            '識別キー
                    JISYFDW2(4, GLINE + idx) = strPrtCsr.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            '宛名番号
                    JISYFDW2(5, GLINE + idx) = strPrtCsr.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                           '外字表示区分
                    ' The name field covers positions 16-99, the same as in the other layouts.
                    JISYFDW2(6, GLINE + idx) = strPrtCsr.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                          '宛名
                    ' Fields up to column 16 match DJIY0701F03's offsets: 100+10 = 110, then
                    ' 13-character steps up to 201.
                    JISYFDW2(8, GLINE + idx) = strPrtCsr.Substring(100, 10).TrimEnd                                                                                  '賦課年度
                    JISYFDW2(9, GLINE + idx) = strPrtCsr.Substring(110, 13).TrimEnd                                                                                 '給与所得の収入金額
                    JISYFDW2(10, GLINE + idx) = strPrtCsr.Substring(123, 13).TrimEnd                                                                                '給与所得の収入金額の内' 新・前職の内訳'新・前職の収入金額
                    JISYFDW2(11, GLINE + idx) = strPrtCsr.Substring(136, 13).TrimEnd                                                                                '給与所得の収入金額の内' 新・前職の内訳'源泉徴収票の支払金額
                    JISYFDW2(12, GLINE + idx) = strPrtCsr.Substring(149, 13).TrimEnd                                                                                '給与所得の収入金額の内' 新・前職の内訳'控除対象配偶者などの人数'年間特別控除額
                    JISYFDW2(13, GLINE + idx) = strPrtCsr.Substring(162, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の収入金額
                    JISYFDW2(14, GLINE + idx) = strPrtCsr.Substring(175, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'源泉徴収票の支払金額
                    JISYFDW2(15, GLINE + idx) = strPrtCsr.Substring(188, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'控除対象配偶者などの人数'年間特別控除額
                    JISYFDW2(16, GLINE + idx) = strPrtCsr.Substring(201, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の勤務先(1)
                    ' Here this layout departs from DJIY0701F03. Column 17 is 10 characters wide
                    ' (214-223), so column 18 starts at 224 instead of 227.
                    JISYFDW2(17, GLINE + idx) = strPrtCsr.Substring(214, 10).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の勤務先(2)
                    JISYFDW2(18, GLINE + idx) = strPrtCsr.Substring(224, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の収入金額(1)
                    JISYFDW2(19, GLINE + idx) = strPrtCsr.Substring(237, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の収入金額(2)
                    ' Every later offset is shifted from DJIY0701F03's. For example, column 20
                    ' starts at 250 here but at 253 there, so offsets must not be copied between
                    ' the two functions.
                    JISYFDW2(20, GLINE + idx) = strPrtCsr.Substring(250, 13).TrimEnd                                                                                '給与所得の控除後の金額'①給与所得の控除額
                    JISYFDW2(21, GLINE + idx) = strPrtCsr.Substring(263, 13).TrimEnd                                                                                '給与所得の控除後の金額'②給与所得の控除後の額
                    JISYFDW2(22, GLINE + idx) = strPrtCsr.Substring(276, 13).TrimEnd                                                                                '所得金額調整控除後の給与所得の金額'所得控除後の給与所得の金額
                    JISYFDW2(23, GLINE + idx) = strPrtCsr.Substring(289, 13).TrimEnd                                                                                '源泉控除の対象となった配偶者その他の内容'①配偶者の合計所得金額
                    JISYFDW2(24, GLINE + idx) = strPrtCsr.Substring(302, 13).TrimEnd                                                                                '源泉控除の対象となった配偶者その他の内容'②控除対象扶養親族の合計所得（その他）
                    JISYFDW2(25, GLINE + idx) = strPrtCsr.Substring(315, 13).TrimEnd                                                                                '源泉控除の対象となった配偶者その他の内容'③専従者の給与又は事業専従者の合計所得（その他）の合計所得（その他）
                    ' This is another 10-character field, 328-337, so the next field starts at 338
                    ' = 328 + 10.
                    JISYFDW2(26, GLINE + idx) = strPrtCsr.Substring(328, 10).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'① 社会保険料等の金額
                    JISYFDW2(27, GLINE + idx) = strPrtCsr.Substring(338, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'②小規模企業共済等掛金控除額
                    JISYFDW2(28, GLINE + idx) = strPrtCsr.Substring(351, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'③生命保険料の控除額
                    JISYFDW2(29, GLINE + idx) = strPrtCsr.Substring(364, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'④地震保険料の控除額
                    JISYFDW2(30, GLINE + idx) = strPrtCsr.Substring(377, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑤寄付金控除額
                    JISYFDW2(31, GLINE + idx) = strPrtCsr.Substring(390, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑥障害者控除額
                    JISYFDW2(32, GLINE + idx) = strPrtCsr.Substring(403, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑦ひとり親控除額
                    JISYFDW2(33, GLINE + idx) = strPrtCsr.Substring(416, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑧勤労学生控除額
                    JISYFDW2(34, GLINE + idx) = strPrtCsr.Substring(429, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑨配偶者控除額
                    ' This is a 10-character field (442-451), which moves column 36 to 452.
                    JISYFDW2(35, GLINE + idx) = strPrtCsr.Substring(442, 10).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑩配偶者特別控除額
                    JISYFDW2(36, GLINE + idx) = strPrtCsr.Substring(452, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑩扶養控除額
                    JISYFDW2(37, GLINE + idx) = strPrtCsr.Substring(465, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑩基礎控除額
                    JISYFDW2(38, GLINE + idx) = strPrtCsr.Substring(478, 13).TrimEnd                                                                                '所得から差し引かれる金額(所得控除の額の合計額)'⑪所得控除の額の合計額
                    JISYFDW2(39, GLINE + idx) = strPrtCsr.Substring(491, 13).TrimEnd                                                                                '源泉徴収税額'①算出所得税額
                    JISYFDW2(40, GLINE + idx) = strPrtCsr.Substring(504, 13).TrimEnd                                                                                '非課税所得等'④給与所得以外の所得に係る算出所得税額
                    JISYFDW2(41, GLINE + idx) = strPrtCsr.Substring(517, 13).TrimEnd                                                                                '非課税所得等'日本年金機構の納付する保険料等の額
                    JISYFDW2(42, GLINE + idx) = strPrtCsr.Substring(530, 13).TrimEnd                                                                                '非課税所得等'⑫⑦の額を控除した後の所得税額
                    JISYFDW2(43, GLINE + idx) = strPrtCsr.Substring(543, 13).TrimEnd                                                                                '非課税所得等'⑬⑫の所得税額のうち、賞与に係る所得税額
                    ' This is a 10-character field, 556-565, so column 45 starts at 566.
                    JISYFDW2(44, GLINE + idx) = strPrtCsr.Substring(556, 10).TrimEnd                                                                                '摘要'給与支払者
                    JISYFDW2(45, GLINE + idx) = strPrtCsr.Substring(566, 13).TrimEnd                                                                                '摘要'未納の非居住者に支払う報酬・料金等の額(内書)
                    JISYFDW2(46, GLINE + idx) = strPrtCsr.Substring(579, 13).TrimEnd                                                                                '摘要'特別徴収税額の決定税額
                    JISYFDW2(47, GLINE + idx) = strPrtCsr.Substring(592, 13).TrimEnd                                                                                '摘要'年末調整年調不足額
                    JISYFDW2(48, GLINE + idx) = strPrtCsr.Substring(605, 13).TrimEnd                                                                                '摘要'寡婦(夫)特別減額数(所得の申告のあった者のうち)
                    JISYFDW2(49, GLINE + idx) = strPrtCsr.Substring(618, 13).TrimEnd                                                                                '摘要'寡婦(夫)特別減額数(従たる給与について特別徴収を行う者)
                    JISYFDW2(50, GLINE + idx) = strPrtCsr.Substring(631, 13).TrimEnd                                                                                '摘要'その他参考となる事項(国外居住親族に係る扶養控除額)
                    JISYFDW2(51, GLINE + idx) = strPrtCsr.Substring(644, 13).TrimEnd                                                                                '摘要'その他参考となる事項(非居住者である親族に係る扶養控除額)
                    JISYFDW2(52, GLINE + idx) = strPrtCsr.Substring(657, 13).TrimEnd                                                                                '摘要'その他参考となる事項(路線価等)
                    ' This is a 10-character field, 670-679, so column 54 starts at 680.
                    JISYFDW2(53, GLINE + idx) = strPrtCsr.Substring(670, 10).TrimEnd                                                                                '摘要'退職手当等の金額事業専従者に関する事項
                    JISYFDW2(54, GLINE + idx) = strPrtCsr.Substring(680, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(1，事業専従者の氏名)
                    JISYFDW2(55, GLINE + idx) = strPrtCsr.Substring(693, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(1，事業専従者の生年月日)
                    JISYFDW2(56, GLINE + idx) = strPrtCsr.Substring(706, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(1，事業専従者の続柄)
                    JISYFDW2(57, GLINE + idx) = strPrtCsr.Substring(719, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(1，事業専従者の合計所得金額)
                    JISYFDW2(58, GLINE + idx) = strPrtCsr.Substring(732, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(2，事業専従者の氏名)
                    JISYFDW2(59, GLINE + idx) = strPrtCsr.Substring(745, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(2，事業専従者の生年月日)
                    JISYFDW2(60, GLINE + idx) = strPrtCsr.Substring(758, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(2，事業専従者の続柄)
                    JISYFDW2(61, GLINE + idx) = strPrtCsr.Substring(771, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(2，事業専従者の合計所得金額)
                    ' This is a 10-character field, 784-793, so column 63 starts at 794.
                    JISYFDW2(62, GLINE + idx) = strPrtCsr.Substring(784, 10).TrimEnd                                                                                '摘要'事業専従者に関する事項(3，事業専従者の氏名)
                    JISYFDW2(63, GLINE + idx) = strPrtCsr.Substring(794, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(3，事業専従者の生年月日)
                    JISYFDW2(64, GLINE + idx) = strPrtCsr.Substring(807, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(3，事業専従者の続柄)
                    JISYFDW2(65, GLINE + idx) = strPrtCsr.Substring(820, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(3，事業専従者の合計所得金額)
                    JISYFDW2(66, GLINE + idx) = strPrtCsr.Substring(833, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(4，事業専従者の氏名)
                    JISYFDW2(67, GLINE + idx) = strPrtCsr.Substring(846, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(4，事業専従者の生年月日)
                    JISYFDW2(68, GLINE + idx) = strPrtCsr.Substring(859, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(4，事業専従者の続柄)
                    JISYFDW2(69, GLINE + idx) = strPrtCsr.Substring(872, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(4，事業専従者の合計所得金額)
                    ' The last field covers positions 885-897, so a padded record must be at least
                    ' 898 characters long. Anything shorter throws, and the Catch removes every
                    ' row this call added.
                    JISYFDW2(70, GLINE + idx) = strPrtCsr.Substring(885, 13).TrimEnd                                                                                '摘要'事業専従者に関する事項(5，事業専従者の氏名)
                    '****************************************
                End If
            Next I
            '****************************************
            If GLINE >= 0 Then
                ' The result is True once at least one row has been filled. GLINE ends at LastLine
                ' - 1.
                DJIY0701F04 = True
            End If
            ' A normal return leaves here. The Catch runs only for exceptions thrown inside the
            ' Try.
            Exit Function
        Catch ex As Exception
            ' A failure puts the table back as it was before the call.
            If wKEEP = -1 Then
                ' The table did not exist before this call, so it goes back to Nothing.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Truncating to wKEEP rows keeps everything earlier calls stored and discards only
                ' this call's rows.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' Any exception is reduced to a False result.
            DJIY0701F04 = False
        Finally
        End Try
    End Function

    'DJIY0701F05 個人住民税給与支払報告書・個人住民税給与支払報告書（在勤陸閥分）  -----------------------------------
    Public Function DJIY0701F05(ByVal gFILE As String) As Boolean
        ' This uses the same rollback marker as the other two functions.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            DJIY0701F05 = False
            ' A missing file returns False and leaves JISYFDW2 unchanged.
            If System.IO.File.Exists(gFILE) = False Then
                DJIY0701F05 = False
                Exit Function
            End If
            Dim vntCsvData() As String = Nothing
            Dim strPrtCsr As String = ""
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932) 'Shift JIS
            Dim Ifile As New System.IO.StreamReader(gFILE, enc)
            ' The whole file is decoded as Shift-JIS in one read before splitting.
            Dim dataArray As String = Ifile.ReadToEnd()
            ' GLINE is incremented before each write, so offsets run from 0 up to LastLine - 1.
            Dim GLINE As Integer = -1
            Dim idx As Integer = 0
            Ifile.Close()
            ' Records are split on CRLF just as in DJIY0701F03. An empty file yields one empty
            ' element and therefore a True result with no rows.
            vntCsvData = Split(dataArray, vbCrLf)
            '****************************************
            '** 条件分岐してエクセル出力を行う行数を調査 **
            ' (SHIKIBETUKEY = "09" Or SHIKIBETUKEY = "12")
            '****************************************
            Dim LastLine As Integer = 0
            ' Only keys "09" and "12" are counted. The fill loop below must test the same pair so
            ' that the rows written match the rows added.
            For I As Integer = 0 To vntCsvData.Length - 1
                If vntCsvData(I) <> "" Then
                    Dim SHIKIBETUKEY As String
                    ' Every non-empty line needs at least 9 characters here, whatever its key. A
                    ' shorter line throws before the resize.
                    SHIKIBETUKEY = vntCsvData(I).Substring(7, 2)
                    If SHIKIBETUKEY = "09" OrElse SHIKIBETUKEY = "12" Then
                        LastLine += 1
                    End If
                End If
            Next
            ' No matching records means success with the table untouched.
            If LastLine = 0 Then
                DJIY0701F05 = True
                Exit Function
            End If
            '****************************************
            '宛名データのサイズを拡張
            If JISYFDW2 Is Nothing Then
                ' For example, 2 matching records into an empty table give rows 0 and 1.
                ReDim JISYFDW2(200, LastLine - 1)
                wKEEP = -1
                idx = 0
            Else
                ' New rows begin at the current row count.
                idx = JISYFDW2.GetLength(1)
                ' For example, 7 existing rows plus 2 matches give an upper bound of 7 - 1 + 2 =
                ' 8, so rows 7 and 8 are new.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + LastLine)
                ' This is the row count the Catch restores on failure.
                wKEEP = idx
            End If
            '****************************************
            For I As Integer = 0 To vntCsvData.Length - 1
                ' Skips empty lines.
                If vntCsvData(I) = "" Then
                    Continue For
                End If
                strPrtCsr = vntCsvData(I)
                Dim SHIKIBETUKEY As String
                ' The key is read from the raw line. Column 3 is later filled from the padded
                ' line.
                SHIKIBETUKEY = strPrtCsr.Substring(7, 2)
                '****************************************
                If SHIKIBETUKEY = "09" Or
                   SHIKIBETUKEY = "12" Then
                    '****************************************
                    GLINE = GLINE + 1
                    ' The 201 columns are cleared first. Only columns 0-6 and 8-23 receive values,
                    ' so columns 7 and 24-200 stay "".
                    For N As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(N, GLINE + idx) = ""
                    Next N
                    ' Padding happens before any Substring, as in the other two functions.
                    strPrtCsr = PadNameField(strPrtCsr, enc)
                    ' As in the other layouts, only columns 0-6 lose commas, quotes and
                    ' semicolons.
                    JISYFDW2(0, GLINE + idx) = strPrtCsr.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            'レコード種別ｺｰﾄﾞ
                    JISYFDW2(1, GLINE + idx) = strPrtCsr.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            '証書種別コード
                    JISYFDW2(2, GLINE + idx) = strPrtCsr.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            '市区町村コード
                    JISYFDW2(3, GLINE + idx) = strPrtCsr.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            '識別キー
                    JISYFDW2(4, GLINE + idx) = strPrtCsr.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                            '宛名番号
                    JISYFDW2(5, GLINE + idx) = strPrtCsr.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                           '外字表示区分
                    JISYFDW2(6, GLINE + idx) = strPrtCsr.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")                          '宛名
                    ' Columns 8 to 16 share DJIY0701F03's offsets, ending with column 16 at
                    ' 201-213.
                    JISYFDW2(8, GLINE + idx) = strPrtCsr.Substring(100, 10).TrimEnd                                                                                  '賦課年度
                    JISYFDW2(9, GLINE + idx) = strPrtCsr.Substring(110, 13).TrimEnd                                                                                 '給与所得の収入金額
                    JISYFDW2(10, GLINE + idx) = strPrtCsr.Substring(123, 13).TrimEnd                                                                                '給与所得の収入金額の内' 新・前職の内訳'新・前職の収入金額
                    JISYFDW2(11, GLINE + idx) = strPrtCsr.Substring(136, 13).TrimEnd                                                                                '給与所得の収入金額の内' 新・前職の内訳'源泉徴収票の支払金額
                    JISYFDW2(12, GLINE + idx) = strPrtCsr.Substring(149, 13).TrimEnd                                                                                '給与所得の収入金額の内' 新・前職の内訳'控除対象配偶者などの人数'年間特別控除額
                    JISYFDW2(13, GLINE + idx) = strPrtCsr.Substring(162, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の収入金額
                    JISYFDW2(14, GLINE + idx) = strPrtCsr.Substring(175, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'源泉徴収票の支払金額
                    JISYFDW2(15, GLINE + idx) = strPrtCsr.Substring(188, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'控除対象配偶者などの人数'年間特別控除額
                    JISYFDW2(16, GLINE + idx) = strPrtCsr.Substring(201, 13).TrimEnd                                                                                '給与所得の収入金額の内' 旧職の内訳'旧職の勤務先(1)
                    ' Here this layout continues directly after column 16, so column 17 starts at
                    ' 214 = 201 + 13. The shorter layout means DJIY0701F03's offsets from this
                    ' point do not apply.
                    JISYFDW2(17, GLINE + idx) = strPrtCsr.Substring(214, 13).TrimEnd                                                                                '給与所得の控除後の金額'①給与所得の控除額
                    JISYFDW2(18, GLINE + idx) = strPrtCsr.Substring(227, 13).TrimEnd                                                                                '給与所得の控除後の金額'②給与所得の控除後の額
                    JISYFDW2(19, GLINE + idx) = strPrtCsr.Substring(240, 13).TrimEnd                                                                                '所得金額調整控除後の給与所得の金額'所得控除後の給与所得の金額
                    JISYFDW2(20, GLINE + idx) = strPrtCsr.Substring(253, 13).TrimEnd                                                                                '源泉控除の対象となった配偶者その他の内容'①配偶者の合計所得金額
                    JISYFDW2(21, GLINE + idx) = strPrtCsr.Substring(266, 13).TrimEnd                                                                                '源泉控除の対象となった配偶者その他の内容'②控除対象扶養親族の合計所得（その他）
                    JISYFDW2(22, GLINE + idx) = strPrtCsr.Substring(279, 13).TrimEnd                                                                                '源泉控除の対象となった配偶者その他の内容'③専従者の給与又は事業専従者の合計所得（その他）の合計所得（その他）
                    ' The last field covers positions 292-304, so a padded record must reach 305
                    ' characters. Otherwise Substring throws and the Catch removes this call's
                    ' rows.
                    JISYFDW2(23, GLINE + idx) = strPrtCsr.Substring(292, 13).TrimEnd                                                                                '入力始期'申告日
                    '****************************************
                End If
            Next I
            '****************************************
            If GLINE >= 0 Then
                ' The result is True once at least one record has been stored.
                DJIY0701F05 = True
            End If
            ' The normal return path bypasses the rollback.
            Exit Function
        Catch ex As Exception
            ' A failure puts the table back as it was before the call.
            If wKEEP = -1 Then
                ' The table was created in this call, so it is reset to Nothing.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' For example, wKEEP = 7 sets the upper bound to 6, keeping rows 0-6 from earlier
                ' calls and dropping this call's rows.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' The failure is reported only through the False result. The exception is not
            ' rethrown.
            DJIY0701F05 = False
        Finally
        End Try
    End Function


End Class
