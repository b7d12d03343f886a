' Loads fixed-width records from a code page 932 text file into the shared two-dimensional string
' table JISYFDW2, one table column per record. Each function takes only the lines whose two
' characters at offset 7 match its own record code, "01" to "04", and ignores the rest. New
' columns go after whatever the table already holds, so calling several functions in turn builds
' one combined table. Each call counts its lines, grows the table once and then fills the new
' columns. If an exception occurs, the table is put back to its size before the call. Row index 7
' is never filled and stays empty.
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Reads the "01" records of gFILE. Returns True when the file has no such lines, with the
    ''' table left unchanged, or after all of them are stored. Returns False when the file is
    ''' missing or any step throws.
    ''' </summary>
    Public Function DJIY0600201(ByVal gFILE As String) As Boolean


        ' Sets the default result that a bare exit would return.
        DJIY0600201 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file returns before any state is touched, so wKEEP is still -2 and there
            ' is nothing to undo.
            If Not System.IO.File.Exists(gFILE) Then
                Return False
            End If

            Dim aryLine() As String = Nothing
            Dim sLine As String = ""

            ' Code page 932 is Shift_JIS, so the reader decodes the file bytes into characters.
            ' The offsets used later count characters, not bytes.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            ' The whole file is read into one string and the reader is closed before any parsing
            ' starts.
            Dim sr As New System.IO.StreamReader(gFILE, enc)
            '内容をすべて読み込む 
            Dim data As String = sr.ReadToEnd

            Dim iMaxCol As Integer = 0
            ' Starts at -1 so that the first matching line raises it to 0. It then serves as the
            ' zero-based offset of the current record within the new columns.
            Dim iLineFDW2 As Integer = -1

            '閉じる 
            sr.Close()

            ' Splitting on CRLF means a file that uses bare LF endings comes back as a single
            ' element.
            aryLine = Split(data, vbCrLf)

            Dim iLines As Integer = 0
            ' The first pass only counts matching lines, so the table can be grown once to the
            ' exact size. A non-empty line shorter than 9 characters makes Substring throw here.
            ' That happens before the table is touched, so the catch returns False with nothing to
            ' undo.
            For ii As Integer = 0 To aryLine.Length - 1
                If aryLine(ii) <> "" Then
                    Dim strRECODE As String = aryLine(ii).Substring(7, 2)
                    If strRECODE = "01" Then
                        iLines += 1
                    End If
                End If
            Next

            ' A file with no "01" lines is treated as success. The True result separates this case
            ' from a missing file.
            If iLines = 0 Then
                DJIY0600201 = True
                Exit Function
            End If

            ' A fresh table has rows 0 to 200, that is 201 fields, and iLines columns. wKEEP = -1
            ' tells the catch block to drop the table entirely.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, iLines - 1)
                wKEEP = -1
                iMaxCol = 0
            Else
                ' ReDim Preserve can change only the last dimension, so the 200 bound is restated
                ' and only the column count grows. Example: with 5 existing columns and 3 new
                ' lines, the bound becomes 5 - 1 + 3 = 7. That gives columns 0 to 7, and the new
                ' records land in 5, 6 and 7.
                iMaxCol = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + iLines)
                wKEEP = iMaxCol
            End If

            ' The second pass fills one new column per matching line, in file order.
            For ii As Integer = 0 To aryLine.Length - 1

                If aryLine(ii) = "" Then
                    ' Empty lines are skipped, including the one a final CRLF leaves.
                    Continue For
                End If

                sLine = aryLine(ii)
                ' This is the same test as the counting pass, so exactly iLines columns are
                ' written, from iMaxCol to iMaxCol + iLines - 1.
                If sLine.Substring(7, 2) = "01" Then
                    iLineFDW2 = iLineFDW2 + 1

                    ' Clearing all 201 cells makes every row this record does not set, such as 7
                    ' and 26 to 200, hold "" rather than Nothing.
                    For ij As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(ij, iLineFDW2 + iMaxCol) = ""
                    Next

                    ' The line and its encoding pass through PadNameField. Every offset below
                    ' applies to the string it returns, not to the raw file line.
                    sLine = PadNameField(sLine, enc)
                    ' The identifying fields in rows 0 to 6 are trimmed of trailing spaces, then
                    ' stripped of commas, apostrophes, semicolons and double quotes. Example:
                    ' "AB,C " becomes "AB,C" and then "ABC".
                    JISYFDW2(0, iLineFDW2 + iMaxCol) = sLine.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' データ種
                    JISYFDW2(1, iLineFDW2 + iMaxCol) = sLine.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' レセプト番号
                    JISYFDW2(2, iLineFDW2 + iMaxCol) = sLine.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' レコード番号
                    JISYFDW2(3, iLineFDW2 + iMaxCol) = sLine.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' レコード識別情報
                    JISYFDW2(4, iLineFDW2 + iMaxCol) = sLine.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 施術所記号
                    JISYFDW2(5, iLineFDW2 + iMaxCol) = sLine.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 医療機関等コード
                    JISYFDW2(6, iLineFDW2 + iMaxCol) = sLine.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 施術所名

                    ' From here the fields only lose trailing spaces and keep any punctuation.
                    ' Each field starts where the previous one ends, for example 100 + 13 = 113
                    ' and then 113 + 2 = 115. The last field ends at 189 + 13 = 202, so a shorter
                    ' line throws and triggers the rollback.
                    JISYFDW2(8, iLineFDW2 + iMaxCol) = sLine.Substring(100, 13).TrimEnd() ' 月合計
                    ' Offsets 113 to 131 hold a group of two-character year, month and kind fields
                    ' plus a 13-character amount. Offsets 132 to 137 repeat the three short fields
                    ' without an amount. Two more full groups then run from 138 and from 157.
                    JISYFDW2(9, iLineFDW2 + iMaxCol) = sLine.Substring(113, 2).TrimEnd() ' 診療年月 年
                    JISYFDW2(10, iLineFDW2 + iMaxCol) = sLine.Substring(115, 2).TrimEnd() ' 診療年月 月
                    JISYFDW2(11, iLineFDW2 + iMaxCol) = sLine.Substring(117, 2).TrimEnd() ' 種別
                    JISYFDW2(12, iLineFDW2 + iMaxCol) = sLine.Substring(119, 13).TrimEnd() ' 金額
                    JISYFDW2(13, iLineFDW2 + iMaxCol) = sLine.Substring(132, 2).TrimEnd() ' 診療年月 年
                    JISYFDW2(14, iLineFDW2 + iMaxCol) = sLine.Substring(134, 2).TrimEnd() ' 診療年月 月
                    JISYFDW2(15, iLineFDW2 + iMaxCol) = sLine.Substring(136, 2).TrimEnd() ' 種別
                    JISYFDW2(16, iLineFDW2 + iMaxCol) = sLine.Substring(138, 2).TrimEnd() ' 診療年月 年
                    JISYFDW2(17, iLineFDW2 + iMaxCol) = sLine.Substring(140, 2).TrimEnd() ' 診療年月 月
                    JISYFDW2(18, iLineFDW2 + iMaxCol) = sLine.Substring(142, 2).TrimEnd() ' 種別
                    JISYFDW2(19, iLineFDW2 + iMaxCol) = sLine.Substring(144, 13).TrimEnd() ' 施術日数エリア


                    JISYFDW2(20, iLineFDW2 + iMaxCol) = sLine.Substring(157, 2).TrimEnd() ' 診療年月 年
                    JISYFDW2(21, iLineFDW2 + iMaxCol) = sLine.Substring(159, 2).TrimEnd() ' 診療年月 月
                    JISYFDW2(22, iLineFDW2 + iMaxCol) = sLine.Substring(161, 2).TrimEnd() ' 種別
                    JISYFDW2(23, iLineFDW2 + iMaxCol) = sLine.Substring(163, 13).TrimEnd() ' 金額

                    ' The two 13-character fields after the last group close the record at offset
                    ' 202.
                    JISYFDW2(24, iLineFDW2 + iMaxCol) = sLine.Substring(176, 13).TrimEnd() ' 決定点数
                    JISYFDW2(25, iLineFDW2 + iMaxCol) = sLine.Substring(189, 13).TrimEnd() ' 決定者負担金

                End If
            Next

            ' If no matching line was filled, this falls through and returns False even though
            ' columns were added.
            If iLineFDW2 >= 0 Then
                ' The result is True once the matching lines have been stored in their columns.
                Return True
            End If

        Catch ex As Exception
            ' Any failure returns False, and the table is put back as it was before the call.
            If wKEEP = -1 Then
                ' A table created by this call is discarded, so callers see Nothing again, as
                ' before the call.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Shrinks back to the previous column count. Example: wKEEP = 5 gives a bound of
                ' 4, which drops any columns this call added or partly filled.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' Any failure reports False, whether it came from reading, a short line or the table
            ' resize.
            Return False
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Reads the "02" records of gFILE with the same count, grow, fill and rollback steps as
    ''' DJIY0600201. Only the record code and the field layout after offset 100 differ.
    ''' </summary>
    Public Function DJIY0600202(ByVal gFILE As String) As Boolean

        DJIY0600202 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file returns False before the table is touched.
            If Not System.IO.File.Exists(gFILE) Then
                Return False
            End If

            Dim aryLine() As String = Nothing
            Dim sLine As String = ""

            ' The file is decoded as code page 932, and the field offsets below count characters.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            Dim sr As New System.IO.StreamReader(gFILE, enc)
            '内容をすべて読み込む 
            Dim data As String = sr.ReadToEnd

            Dim iMaxCol As Integer = 0
            Dim iLineFDW2 As Integer = -1

            '閉じる 
            sr.Close()

            aryLine = Split(data, vbCrLf)

            Dim iLines As Integer = 0
            ' Counts "02" lines so the table grows once. A non-empty line shorter than 9
            ' characters throws here, while nothing has changed yet.
            For ii As Integer = 0 To aryLine.Length - 1
                If aryLine(ii) <> "" Then
                    Dim strRECODE As String = aryLine(ii).Substring(7, 2)
                    If strRECODE = "02" Then
                        iLines += 1
                    End If
                End If
            Next

            ' No "02" lines means success with the table unchanged.
            If iLines = 0 Then
                DJIY0600202 = True
                Exit Function
            End If

            ' A new table is created with 201 rows and iLines columns. wKEEP = -1 marks it for
            ' removal on failure.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, iLines - 1)
                wKEEP = -1
                iMaxCol = 0
            Else
                ' Appends iLines columns after the existing ones, keeping the 200 row bound
                ' because only the last dimension can change. wKEEP keeps the old count for the
                ' rollback.
                iMaxCol = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + iLines)
                wKEEP = iMaxCol
            End If

            For ii As Integer = 0 To aryLine.Length - 1

                If aryLine(ii) = "" Then
                    Continue For
                End If

                sLine = aryLine(ii)
                ' Matching lines fill columns iMaxCol onward, in file order.
                If sLine.Substring(7, 2) = "02" Then
                    iLineFDW2 = iLineFDW2 + 1

                    ' Unset rows, including 7 and 39 to 200, are left as "".
                    For ij As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(ij, iLineFDW2 + iMaxCol) = ""
                    Next

                    ' The offsets below apply to the string that PadNameField returns.
                    sLine = PadNameField(sLine, enc)
                    ' Rows 0 to 6 use the same layout and punctuation stripping as the other
                    ' record kinds.
                    JISYFDW2(0, iLineFDW2 + iMaxCol) = sLine.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' データ種
                    JISYFDW2(1, iLineFDW2 + iMaxCol) = sLine.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' レセプト番号
                    JISYFDW2(2, iLineFDW2 + iMaxCol) = sLine.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' レコード番号
                    JISYFDW2(3, iLineFDW2 + iMaxCol) = sLine.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' レコード識別情報
                    JISYFDW2(4, iLineFDW2 + iMaxCol) = sLine.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 施術所記号
                    JISYFDW2(5, iLineFDW2 + iMaxCol) = sLine.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 医療機関等コード
                    JISYFDW2(6, iLineFDW2 + iMaxCol) = sLine.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 施術所名

                    JISYFDW2(8, iLineFDW2 + iMaxCol) = sLine.Substring(100, 13).TrimEnd() ' 月合計
                    ' A 13-character field at 113 and a 10-character field at 126 come before the
                    ' repeated blocks.
                    JISYFDW2(9, iLineFDW2 + iMaxCol) = sLine.Substring(113, 13).TrimEnd() ' 招請料
                    JISYFDW2(10, iLineFDW2 + iMaxCol) = sLine.Substring(126, 10).TrimEnd() ' 回数

                    ' Four blocks follow, starting at 136, 224, 312 and 400. Each block is six
                    ' 13-character fields and one 10-character field, 6 × 13 + 10 = 88 characters,
                    ' filling rows 11 to 17, 18 to 24, 25 to 31 and 32 to 38.
                    JISYFDW2(11, iLineFDW2 + iMaxCol) = sLine.Substring(136, 13).TrimEnd() '変形徒手側
                    JISYFDW2(12, iLineFDW2 + iMaxCol) = sLine.Substring(149, 13).TrimEnd()
                    JISYFDW2(13, iLineFDW2 + iMaxCol) = sLine.Substring(162, 13).TrimEnd()
                    JISYFDW2(14, iLineFDW2 + iMaxCol) = sLine.Substring(175, 13).TrimEnd()
                    JISYFDW2(15, iLineFDW2 + iMaxCol) = sLine.Substring(188, 13).TrimEnd()
                    JISYFDW2(16, iLineFDW2 + iMaxCol) = sLine.Substring(201, 13).TrimEnd()
                    JISYFDW2(17, iLineFDW2 + iMaxCol) = sLine.Substring(214, 10).TrimEnd()
                    JISYFDW2(18, iLineFDW2 + iMaxCol) = sLine.Substring(224, 13).TrimEnd() '指圧
                    JISYFDW2(19, iLineFDW2 + iMaxCol) = sLine.Substring(237, 13).TrimEnd()
                    JISYFDW2(20, iLineFDW2 + iMaxCol) = sLine.Substring(250, 13).TrimEnd()
                    JISYFDW2(21, iLineFDW2 + iMaxCol) = sLine.Substring(263, 13).TrimEnd()
                    JISYFDW2(22, iLineFDW2 + iMaxCol) = sLine.Substring(276, 13).TrimEnd()
                    JISYFDW2(23, iLineFDW2 + iMaxCol) = sLine.Substring(289, 13).TrimEnd()
                    JISYFDW2(24, iLineFDW2 + iMaxCol) = sLine.Substring(302, 10).TrimEnd()
                    JISYFDW2(25, iLineFDW2 + iMaxCol) = sLine.Substring(312, 13).TrimEnd() '   温シ布
                    JISYFDW2(26, iLineFDW2 + iMaxCol) = sLine.Substring(325, 13).TrimEnd()
                    JISYFDW2(27, iLineFDW2 + iMaxCol) = sLine.Substring(338, 13).TrimEnd()
                    JISYFDW2(28, iLineFDW2 + iMaxCol) = sLine.Substring(351, 13).TrimEnd()
                    JISYFDW2(29, iLineFDW2 + iMaxCol) = sLine.Substring(364, 13).TrimEnd()
                    JISYFDW2(30, iLineFDW2 + iMaxCol) = sLine.Substring(377, 13).TrimEnd()
                    JISYFDW2(31, iLineFDW2 + iMaxCol) = sLine.Substring(390, 10).TrimEnd()
                    JISYFDW2(32, iLineFDW2 + iMaxCol) = sLine.Substring(400, 13).TrimEnd() '冷シ布
                    JISYFDW2(33, iLineFDW2 + iMaxCol) = sLine.Substring(413, 13).TrimEnd()
                    JISYFDW2(34, iLineFDW2 + iMaxCol) = sLine.Substring(426, 13).TrimEnd()
                    JISYFDW2(35, iLineFDW2 + iMaxCol) = sLine.Substring(439, 13).TrimEnd()
                    JISYFDW2(36, iLineFDW2 + iMaxCol) = sLine.Substring(452, 13).TrimEnd()
                    JISYFDW2(37, iLineFDW2 + iMaxCol) = sLine.Substring(465, 13).TrimEnd()
                    ' The last block ends at 478 + 10 = 488, so shorter lines throw and undo the
                    ' call.
                    JISYFDW2(38, iLineFDW2 + iMaxCol) = sLine.Substring(478, 10).TrimEnd()

                End If
            Next

            ' Returns True once the matching lines have been stored in their columns.
            If iLineFDW2 >= 0 Then
                Return True
            End If

        Catch ex As Exception
            ' Restores the table: it becomes Nothing if this call created it, or is cut back to
            ' wKEEP columns if it existed before.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' Any exception is reported as False after the table has been restored.
            Return False
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Reads the "03" records of gFILE with the same count, grow, fill and rollback steps as
    ''' DJIY0600201. It has the longest layout of the four, 686 characters.
    ''' </summary>
    Public Function DJIY0600203(ByVal gFILE As String) As Boolean

        DJIY0600203 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file returns False with the table untouched.
            If Not System.IO.File.Exists(gFILE) Then
                Return False
            End If

            Dim aryLine() As String = Nothing
            Dim sLine As String = ""

            ' The file is decoded as code page 932, and the offsets below count characters.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            Dim sr As New System.IO.StreamReader(gFILE, enc)
            '内容をすべて読み込む 
            Dim data As String = sr.ReadToEnd

            Dim iMaxCol As Integer = 0
            Dim iLineFDW2 As Integer = -1

            '閉じる 
            sr.Close()

            aryLine = Split(data, vbCrLf)

            Dim iLines As Integer = 0
            ' Counts "03" lines before anything is resized. A line too short to hold offset 7 to 8
            ' fails here with nothing to undo.
            For ii As Integer = 0 To aryLine.Length - 1
                If aryLine(ii) <> "" Then
                    Dim strRECODE As String = aryLine(ii).Substring(7, 2)
                    If strRECODE = "03" Then
                        iLines += 1
                    End If
                End If
            Next

            ' No "03" lines means success with the table unchanged.
            If iLines = 0 Then
                DJIY0600203 = True
                Exit Function
            End If

            ' A new table is created with 201 rows and iLines columns, and wKEEP = -1 marks it for
            ' removal on failure.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, iLines - 1)
                wKEEP = -1
                iMaxCol = 0
            Else
                ' Appends iLines columns after the existing ones. wKEEP records the old count for
                ' the rollback.
                iMaxCol = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + iLines)
                wKEEP = iMaxCol
            End If

            For ii As Integer = 0 To aryLine.Length - 1

                If aryLine(ii) = "" Then
                    Continue For
                End If

                sLine = aryLine(ii)
                ' Each matching line fills the next new column.
                If sLine.Substring(7, 2) = "03" Then
                    iLineFDW2 = iLineFDW2 + 1

                    ' Unset rows, 7 and 54 to 200, stay as "".
                    For ij As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(ij, iLineFDW2 + iMaxCol) = ""
                    Next

                    ' The offsets below apply to the string that PadNameField returns.
                    sLine = PadNameField(sLine, enc)
                    ' Rows 0 to 6 share the same layout and punctuation stripping as the other
                    ' record kinds.
                    JISYFDW2(0, iLineFDW2 + iMaxCol) = sLine.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' データ種
                    JISYFDW2(1, iLineFDW2 + iMaxCol) = sLine.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' レセプト番号
                    JISYFDW2(2, iLineFDW2 + iMaxCol) = sLine.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' レコード番号
                    JISYFDW2(3, iLineFDW2 + iMaxCol) = sLine.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' レコード識別情報
                    JISYFDW2(4, iLineFDW2 + iMaxCol) = sLine.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 施術所記号
                    JISYFDW2(5, iLineFDW2 + iMaxCol) = sLine.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 医療機関等コード
                    JISYFDW2(6, iLineFDW2 + iMaxCol) = sLine.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 施術所名

                    JISYFDW2(8, iLineFDW2 + iMaxCol) = sLine.Substring(100, 13).TrimEnd() ' 月合計
                    ' The first block is shorter than the rest: five 13-character fields and one
                    ' 10-character field, from 113 to 113 + 75 = 188, in rows 9 to 14.
                    JISYFDW2(9, iLineFDW2 + iMaxCol) = sLine.Substring(113, 13).TrimEnd() ' 電気光線
                    JISYFDW2(10, iLineFDW2 + iMaxCol) = sLine.Substring(126, 13).TrimEnd()
                    JISYFDW2(11, iLineFDW2 + iMaxCol) = sLine.Substring(139, 13).TrimEnd()
                    JISYFDW2(12, iLineFDW2 + iMaxCol) = sLine.Substring(152, 13).TrimEnd()
                    JISYFDW2(13, iLineFDW2 + iMaxCol) = sLine.Substring(165, 13).TrimEnd()
                    JISYFDW2(14, iLineFDW2 + iMaxCol) = sLine.Substring(178, 10).TrimEnd()

                    ' Three 88-character blocks follow, each six 13-character fields and one
                    ' 10-character field. They start at 188, 276 and 364 and fill rows 15 to 21,
                    ' 22 to 28 and 29 to 35.
                    JISYFDW2(15, iLineFDW2 + iMaxCol) = sLine.Substring(188, 13).TrimEnd() ' 運動器具の運動法
                    JISYFDW2(16, iLineFDW2 + iMaxCol) = sLine.Substring(201, 13).TrimEnd()
                    JISYFDW2(17, iLineFDW2 + iMaxCol) = sLine.Substring(214, 13).TrimEnd()
                    JISYFDW2(18, iLineFDW2 + iMaxCol) = sLine.Substring(227, 13).TrimEnd()
                    JISYFDW2(19, iLineFDW2 + iMaxCol) = sLine.Substring(240, 13).TrimEnd()
                    JISYFDW2(20, iLineFDW2 + iMaxCol) = sLine.Substring(253, 13).TrimEnd()
                    JISYFDW2(21, iLineFDW2 + iMaxCol) = sLine.Substring(266, 10).TrimEnd()

                    JISYFDW2(22, iLineFDW2 + iMaxCol) = sLine.Substring(276, 13).TrimEnd() ' 温罨法
                    JISYFDW2(23, iLineFDW2 + iMaxCol) = sLine.Substring(289, 13).TrimEnd()
                    JISYFDW2(24, iLineFDW2 + iMaxCol) = sLine.Substring(302, 13).TrimEnd()
                    JISYFDW2(25, iLineFDW2 + iMaxCol) = sLine.Substring(315, 13).TrimEnd()
                    JISYFDW2(26, iLineFDW2 + iMaxCol) = sLine.Substring(328, 13).TrimEnd()
                    JISYFDW2(27, iLineFDW2 + iMaxCol) = sLine.Substring(341, 13).TrimEnd()
                    JISYFDW2(28, iLineFDW2 + iMaxCol) = sLine.Substring(354, 10).TrimEnd()

                    JISYFDW2(29, iLineFDW2 + iMaxCol) = sLine.Substring(364, 13).TrimEnd() ' 冷罨法
                    JISYFDW2(30, iLineFDW2 + iMaxCol) = sLine.Substring(377, 13).TrimEnd()
                    JISYFDW2(31, iLineFDW2 + iMaxCol) = sLine.Substring(390, 13).TrimEnd()
                    JISYFDW2(32, iLineFDW2 + iMaxCol) = sLine.Substring(403, 13).TrimEnd()
                    JISYFDW2(33, iLineFDW2 + iMaxCol) = sLine.Substring(416, 13).TrimEnd()
                    JISYFDW2(34, iLineFDW2 + iMaxCol) = sLine.Substring(429, 13).TrimEnd()
                    JISYFDW2(35, iLineFDW2 + iMaxCol) = sLine.Substring(442, 10).TrimEnd()

                    ' Eighteen 13-character fields run from 452 to 452 + 18 × 13 = 686, in rows 36
                    ' to 53. A line shorter than 686 characters throws and undoes the call.
                    JISYFDW2(36, iLineFDW2 + iMaxCol) = sLine.Substring(452, 13).TrimEnd() ' 湿布
                    JISYFDW2(37, iLineFDW2 + iMaxCol) = sLine.Substring(465, 13).TrimEnd()
                    JISYFDW2(38, iLineFDW2 + iMaxCol) = sLine.Substring(478, 13).TrimEnd()
                    JISYFDW2(39, iLineFDW2 + iMaxCol) = sLine.Substring(491, 13).TrimEnd()
                    JISYFDW2(40, iLineFDW2 + iMaxCol) = sLine.Substring(504, 13).TrimEnd()
                    JISYFDW2(41, iLineFDW2 + iMaxCol) = sLine.Substring(517, 13).TrimEnd()
                    JISYFDW2(42, iLineFDW2 + iMaxCol) = sLine.Substring(530, 13).TrimEnd()
                    JISYFDW2(43, iLineFDW2 + iMaxCol) = sLine.Substring(543, 13).TrimEnd()
                    JISYFDW2(44, iLineFDW2 + iMaxCol) = sLine.Substring(556, 13).TrimEnd()
                    JISYFDW2(45, iLineFDW2 + iMaxCol) = sLine.Substring(569, 13).TrimEnd()
                    JISYFDW2(46, iLineFDW2 + iMaxCol) = sLine.Substring(582, 13).TrimEnd()
                    JISYFDW2(47, iLineFDW2 + iMaxCol) = sLine.Substring(595, 13).TrimEnd()
                    JISYFDW2(48, iLineFDW2 + iMaxCol) = sLine.Substring(608, 13).TrimEnd()
                    JISYFDW2(49, iLineFDW2 + iMaxCol) = sLine.Substring(621, 13).TrimEnd()
                    JISYFDW2(50, iLineFDW2 + iMaxCol) = sLine.Substring(634, 13).TrimEnd()
                    JISYFDW2(51, iLineFDW2 + iMaxCol) = sLine.Substring(647, 13).TrimEnd()
                    JISYFDW2(52, iLineFDW2 + iMaxCol) = sLine.Substring(660, 13).TrimEnd()
                    JISYFDW2(53, iLineFDW2 + iMaxCol) = sLine.Substring(673, 13).TrimEnd()

                End If
            Next

            ' Returns True once the matching lines have been stored in their columns.
            If iLineFDW2 >= 0 Then
                Return True
            End If

        Catch ex As Exception
            ' Restores the table to its state before the call, either Nothing or the old column
            ' count.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' Any exception is reported as False after the restore.
            Return False
        Finally

        End Try

    End Function


    ''' <summary>
    ''' Reads the "04" records of gFILE with the same count, grow, fill and rollback steps as
    ''' DJIY0600201. Its slicing matches DJIY0600202 offset for offset and row for row, so only the
    ''' record code differs.
    ''' </summary>
    Public Function DJIY0600204(ByVal gFILE As String) As Boolean

        DJIY0600204 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file returns False with the table untouched.
            If Not System.IO.File.Exists(gFILE) Then
                Return False
            End If

            Dim aryLine() As String = Nothing
            Dim sLine As String = ""

            ' The file is decoded as code page 932, and the offsets below count characters.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            Dim sr As New System.IO.StreamReader(gFILE, enc)
            '内容をすべて読み込む 
            Dim data As String = sr.ReadToEnd

            Dim iMaxCol As Integer = 0
            Dim iLineFDW2 As Integer = -1

            '閉じる 
            sr.Close()

            aryLine = Split(data, vbCrLf)

            Dim iLines As Integer = 0
            ' Counts "04" lines before resizing. A line shorter than 9 characters throws here
            ' while the table is still unchanged.
            For ii As Integer = 0 To aryLine.Length - 1
                If aryLine(ii) <> "" Then
                    Dim strRECODE As String = aryLine(ii).Substring(7, 2)
                    If strRECODE = "04" Then
                        iLines += 1
                    End If
                End If
            Next

            ' No "04" lines means success with the table unchanged.
            If iLines = 0 Then
                DJIY0600204 = True
                Exit Function
            End If

            ' A new table is created with 201 rows and iLines columns, and wKEEP = -1 marks it for
            ' removal on failure.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, iLines - 1)
                wKEEP = -1
                iMaxCol = 0
            Else
                ' Appends iLines columns after the existing ones. wKEEP keeps the old count for
                ' the rollback.
                iMaxCol = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + iLines)
                wKEEP = iMaxCol
            End If

            For ii As Integer = 0 To aryLine.Length - 1

                If aryLine(ii) = "" Then
                    Continue For
                End If

                sLine = aryLine(ii)
                ' Each matching line fills the next new column, in file order.
                If sLine.Substring(7, 2) = "04" Then
                    iLineFDW2 = iLineFDW2 + 1

                    ' Unset rows, 7 and 39 to 200, stay as "".
                    For ij As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(ij, iLineFDW2 + iMaxCol) = ""
                    Next

                    ' The offsets below apply to the string that PadNameField returns.
                    sLine = PadNameField(sLine, enc)
                    ' Rows 0 to 6 use the same layout and punctuation stripping as the other
                    ' record kinds.
                    JISYFDW2(0, iLineFDW2 + iMaxCol) = sLine.Substring(0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' データ種
                    JISYFDW2(1, iLineFDW2 + iMaxCol) = sLine.Substring(2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' レセプト番号
                    JISYFDW2(2, iLineFDW2 + iMaxCol) = sLine.Substring(4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' レコード番号
                    JISYFDW2(3, iLineFDW2 + iMaxCol) = sLine.Substring(7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' レコード識別情報
                    JISYFDW2(4, iLineFDW2 + iMaxCol) = sLine.Substring(9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 施術所記号
                    JISYFDW2(5, iLineFDW2 + iMaxCol) = sLine.Substring(15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 医療機関等コード
                    JISYFDW2(6, iLineFDW2 + iMaxCol) = sLine.Substring(16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") ' 施術所名

                    JISYFDW2(8, iLineFDW2 + iMaxCol) = sLine.Substring(100, 13).TrimEnd() ' 月合計
                    ' A 13-character field at 113 and a 10-character field at 126 come before the
                    ' repeated blocks.
                    JISYFDW2(9, iLineFDW2 + iMaxCol) = sLine.Substring(113, 13).TrimEnd()
                    JISYFDW2(10, iLineFDW2 + iMaxCol) = sLine.Substring(126, 10).TrimEnd()
                    ' Four 88-character blocks start at 136, 224, 312 and 400. Each block is six
                    ' 13-character fields and one 10-character field, and the last one ends at
                    ' 488.
                    JISYFDW2(11, iLineFDW2 + iMaxCol) = sLine.Substring(136, 13).TrimEnd() ' 変形徒手矯正術
                    JISYFDW2(12, iLineFDW2 + iMaxCol) = sLine.Substring(149, 13).TrimEnd()
                    JISYFDW2(13, iLineFDW2 + iMaxCol) = sLine.Substring(162, 13).TrimEnd()
                    JISYFDW2(14, iLineFDW2 + iMaxCol) = sLine.Substring(175, 13).TrimEnd()
                    JISYFDW2(15, iLineFDW2 + iMaxCol) = sLine.Substring(188, 13).TrimEnd()
                    JISYFDW2(16, iLineFDW2 + iMaxCol) = sLine.Substring(201, 13).TrimEnd()
                    JISYFDW2(17, iLineFDW2 + iMaxCol) = sLine.Substring(214, 10).TrimEnd()

                    JISYFDW2(18, iLineFDW2 + iMaxCol) = sLine.Substring(224, 13).TrimEnd() ' 指圧
                    JISYFDW2(19, iLineFDW2 + iMaxCol) = sLine.Substring(237, 13).TrimEnd()
                    JISYFDW2(20, iLineFDW2 + iMaxCol) = sLine.Substring(250, 13).TrimEnd()
                    JISYFDW2(21, iLineFDW2 + iMaxCol) = sLine.Substring(263, 13).TrimEnd()
                    JISYFDW2(22, iLineFDW2 + iMaxCol) = sLine.Substring(276, 13).TrimEnd()
                    JISYFDW2(23, iLineFDW2 + iMaxCol) = sLine.Substring(289, 13).TrimEnd()
                    JISYFDW2(24, iLineFDW2 + iMaxCol) = sLine.Substring(302, 10).TrimEnd()

                    JISYFDW2(25, iLineFDW2 + iMaxCol) = sLine.Substring(312, 13).TrimEnd() ' 電気光線
                    JISYFDW2(26, iLineFDW2 + iMaxCol) = sLine.Substring(325, 13).TrimEnd()
                    JISYFDW2(27, iLineFDW2 + iMaxCol) = sLine.Substring(338, 13).TrimEnd()
                    JISYFDW2(28, iLineFDW2 + iMaxCol) = sLine.Substring(351, 13).TrimEnd()
                    JISYFDW2(29, iLineFDW2 + iMaxCol) = sLine.Substring(364, 13).TrimEnd()
                    JISYFDW2(30, iLineFDW2 + iMaxCol) = sLine.Substring(377, 13).TrimEnd()
                    JISYFDW2(31, iLineFDW2 + iMaxCol) = sLine.Substring(390, 10).TrimEnd()

                    JISYFDW2(32, iLineFDW2 + iMaxCol) = sLine.Substring(400, 13).TrimEnd() ' 運動器具の運動法
                    JISYFDW2(33, iLineFDW2 + iMaxCol) = sLine.Substring(413, 13).TrimEnd()
                    JISYFDW2(34, iLineFDW2 + iMaxCol) = sLine.Substring(426, 13).TrimEnd()
                    JISYFDW2(35, iLineFDW2 + iMaxCol) = sLine.Substring(439, 13).TrimEnd()
                    JISYFDW2(36, iLineFDW2 + iMaxCol) = sLine.Substring(452, 13).TrimEnd()
                    JISYFDW2(37, iLineFDW2 + iMaxCol) = sLine.Substring(465, 13).TrimEnd()
                    JISYFDW2(38, iLineFDW2 + iMaxCol) = sLine.Substring(478, 10).TrimEnd()

                End If
            Next

            ' Returns True once the matching lines have been stored in their columns.
            If iLineFDW2 >= 0 Then
                Return True
            End If

        Catch ex As Exception
            ' Restores the table: it becomes Nothing if this call created it, or is cut back to
            ' wKEEP columns otherwise.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' Any exception is reported as False after the restore.
            Return False
        Finally

        End Try

    End Function

End Class
