' Loads fixed-width Shift_JIS record files into the shared two-dimensional string table jISK042w1,
' with one method for lines whose characters 7-8 are "01" and one for "02". Each method reads the
' whole file and counts its matching lines. It then widens the table's row dimension by that
' count, keeping existing rows, and slices each matching line by byte offset into fixed columns of
' a new row. Both methods append after the rows already present, so calling them in turn leaves
' the 01 rows followed by the 02 rows in one table. On any exception the table returns to its size
' before the call.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.IO

Partial Public Class FPDCLASSjH30

    '-----------------------------------------------------------------------
    'Read,EditJIS_K0425I11(01レコード)　被保険者ファイル (JIS_K0425I08_NEW_MEISE)
    '   Parameter   strFileName:入力ファイル名（フルパス指定） IN
    '   Retuen      True:正常  False:異常
    '-----------------------------------------------------------------------
    Public Function DJIK040511(ByVal gFILE As String) As Boolean

        ' Returns True when the file has no 01 lines or after every 01 line has been stored, and
        ' False when the file is missing or any step throws. Rows already in jISK042w1 are never
        ' rewritten: new rows go after them, and a failure only removes the rows this call added.
        DJIK040511 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            Dim sLine() As String
            Dim sLine2 As String = ""

            ' A missing file returns False before the table is touched, so wKEEP stays -2 and the
            ' Catch has nothing to undo.
            If System.IO.File.Exists(gFILE) = False Then
                Return False
            Else
                ' gREC_MAX becomes the old row count, which is the index of the first new row.
                ' gREC_CNT counts the 01 rows stored so far, starting from -1, so each record
                ' lands at row gREC_MAX + gREC_CNT.
                Dim gREC_MAX As Integer = 0 '    'レコードカウンタ
                Dim gREC_CNT As Integer = -1

                ' ファイルオープン
                Dim objEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
                ' 書込みファイルオープン
                Dim sw As New System.IO.StreamReader(gFILE, objEncoding)
                ' ファイル内容をすべて取得

                Dim fileContents As String = sw.ReadToEnd
                ' Code page 932 and the name Shift_JIS give the same .NET encoding, so the byte
                ' offsets used below count bytes as they are laid out in the file.
                sw.Close()

                ' Only CRLF separates records: a bare LF stays inside a line, so a file with
                ' LF-only endings is read as one long line. A trailing CRLF leaves an empty last
                ' element, which both passes skip.
                sLine = Split(fileContents, vbCrLf)

                'レコード数をカウント
                Dim cnt As Integer = 0
                ' The first pass counts 01 lines so the table is resized once. The type is read by
                ' character index 7-8 while fields are later cut by byte offset, so the two agree
                ' only when the first nine characters are single-byte. A non-empty line shorter
                ' than nine characters makes Substring throw here, before any resize, so the
                ' method returns False with the table untouched.
                For i As Integer = 0 To sLine.Length - 1
                    Dim cBangou As String = ""
                    If sLine(i) <> "" Then
                        cBangou = sLine(i).Substring(7, 2)
                        If cBangou = "01" Then cnt = cnt + 1
                    End If
                Next

                ' A file with no 01 lines counts as success, and the table is left exactly as it
                ' was, even if it is still Nothing.
                If cnt = 0 Then
                    DJIK040511 = True
                    Exit Function
                End If

                ' The first dimension holds columns 0 to 200, and the second holds rows. ReDim
                ' Preserve can only change the last dimension, so rows must stay the second index.
                ' Example: with 5 rows present and 3 01 lines, the upper bound becomes 4 + 3 = 7,
                ' giving rows 0-7. Rows 5, 6 and 7 are filled, and wKEEP = 5 lets the Catch cut
                ' the table back to rows 0-4.
                If jISK042w1 Is Nothing Then
                    ReDim jISK042w1(200, cnt - 1)
                    wKEEP = -1
                    gREC_MAX = 0
                Else
                    gREC_MAX = jISK042w1.GetLength(1)
                    ReDim Preserve jISK042w1(200, jISK042w1.GetLength(1) - 1 + cnt)
                    wKEEP = gREC_MAX
                End If

                'データ件数分繰り返し
                For i As Integer = 0 To sLine.Length - 1

                    ' Empty lines are skipped, including the one a final CRLF leaves.
                    If sLine(i) = "" Then Continue For
                    sLine2 = sLine(i)

                    ' SJIS⇒文字変換指定
                    Dim objEncoding2 As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
                    ' The line is re-encoded for each record so that every field below is cut by
                    ' byte position. A double-byte character counts as two bytes, so field widths
                    ' are byte widths, not character counts.
                    Dim objDataSJISh As Byte() = objEncoding2.GetBytes(sLine2)

                    '--------------------------------------------------
                    ' レコード№チェック
                    '--------------------------------------------------
                    Dim cBangou As String = ""

                    ' This is the same character-based test as the counting pass, so exactly cnt
                    ' rows are written. gREC_CNT ends at cnt - 1, which fills precisely the rows
                    ' just added.
                    cBangou = sLine2.Substring(7, 2)
                    If cBangou = "01" Then
                        gREC_CNT = gREC_CNT + 1
                        ' All 201 columns of the new row are first set to empty. The columns that
                        ' 01 records never write (23-34 and 71-200) then read as empty strings
                        ' rather than Nothing.
                        For iCWK1 = 0 To jISK042w1.GetLength(0) - 1
                            jISK042w1(iCWK1, gREC_CNT + gREC_MAX) = ""
                        Next

                        ' Each field is decoded from its byte range, then commas, single quotes,
                        ' semicolons and double quotes are removed, so no stored value contains
                        ' those characters. Fields 0-6 form a 100-byte header (the last one ends
                        ' at 16 + 84). Sixteen 13-byte fields then cover bytes 100-307 into
                        ' columns 7-22.
                        jISK042w1(0, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 0, 2).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           '01 保証人一連番号
                        jISK042w1(1, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 2, 2).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           '02 連結一連番号
                        jISK042w1(2, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 4, 3).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           '03 レコード番号
                        jISK042w1(3, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 7, 2).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           '04 データ区分
                        jISK042w1(4, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 9, 6).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           '05 提出年月
                        jISK042w1(5, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 15, 1).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")          '06 クラス便区分
                        jISK042w1(6, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 16, 84).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")         '07 空白
                        jISK042w1(7, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 100, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")       '08 個人固有記号
                        jISK042w1(8, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 113, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      '09 旧個人固有記号
                        jISK042w1(9, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 126, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      '10 前保険世帯固有記号
                        jISK042w1(10, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 139, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '11 世帯番号
                        jISK042w1(11, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 152, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '12 旧世帯番号
                        jISK042w1(12, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 165, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '13 現在保険者整理番号
                        jISK042w1(13, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 178, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '14 旧保険者整理番号
                        jISK042w1(14, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 191, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '15 被保険者証整理番号（後期）
                        jISK042w1(15, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 204, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '16 現在の個人番号
                        jISK042w1(16, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 217, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '17 印字用番号
                        jISK042w1(17, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 230, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '18 旧システム被保険者番号
                        jISK042w1(18, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 243, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '19 被保険者証整理番号（前期）
                        jISK042w1(19, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 256, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '20 一連番号
                        jISK042w1(20, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 269, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '21 現在の保険者番号
                        jISK042w1(21, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 282, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '22 旧保険者番号
                        jISK042w1(22, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 295, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '23 枝番（８７年10月～GS0507Aに移行するまで）

                        ' The byte layout continues without a gap while the columns jump from 22
                        ' to 35, leaving 23-34 empty. Thirty-six 13-byte fields fill columns
                        ' 35-70, and column k starts at byte 308 + (k - 35) * 13; for example,
                        ' column 70 starts at 308 + 35 * 13 = 763.
                        jISK042w1(35, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 308, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '24 見込み番号
                        jISK042w1(36, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 321, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '25 葬祭料支給
                        jISK042w1(37, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 334, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '26
                        jISK042w1(38, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 347, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '27
                        jISK042w1(39, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 360, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '28
                        jISK042w1(40, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 373, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '29
                        jISK042w1(41, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 386, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '30
                        jISK042w1(42, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 399, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '31 住民コード
                        jISK042w1(43, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 412, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '32 住民管理コード（前期）
                        jISK042w1(44, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 425, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '33
                        jISK042w1(45, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 438, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '34
                        jISK042w1(46, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 451, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '35
                        jISK042w1(47, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 464, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '36
                        jISK042w1(48, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 477, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '37
                        jISK042w1(49, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 490, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '38
                        jISK042w1(50, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 503, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '39
                        jISK042w1(51, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 516, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '40
                        jISK042w1(52, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 529, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '41
                        jISK042w1(53, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 542, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '42
                        jISK042w1(54, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 555, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '43
                        jISK042w1(55, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 568, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '44
                        jISK042w1(56, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 581, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '45
                        jISK042w1(57, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 594, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '46
                        jISK042w1(58, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 607, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '47
                        jISK042w1(59, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 620, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '48
                        jISK042w1(60, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 633, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '49
                        jISK042w1(61, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 646, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '50
                        jISK042w1(62, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 659, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '51
                        jISK042w1(63, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 672, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '52
                        jISK042w1(64, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 685, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '53
                        jISK042w1(65, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 698, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '54
                        jISK042w1(66, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 711, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '55
                        jISK042w1(67, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 724, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '56
                        jISK042w1(68, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 737, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '57
                        jISK042w1(69, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 750, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '58
                        ' The last field ends at byte 763 + 13 = 776. A 01 line of fewer bytes
                        ' makes GetString throw, and the method returns False and puts the table
                        ' back as it was before the call.
                        jISK042w1(70, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 763, 13).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '59
                    End If
                Next
                ' Both passes use the same test, so gREC_CNT is at least 0 whenever cnt was
                ' positive, and reaching this point means every 01 line was stored.
                If gREC_CNT >= 0 Then DJIK040511 = True
            End If

        Catch ex As Exception
            ' Any exception gives False, and the table is put back as it was before the call.
            If wKEEP = -1 Then
                ' The table did not exist before this call, so it is reset to Nothing rather than
                ' shrunk.
                jISK042w1 = Nothing
            ElseIf wKEEP >= 0 Then
                ' This cuts the table back to the wKEEP rows it held before the call. This call
                ' never wrote to those rows, so they come back unchanged, and any partly filled
                ' new rows are dropped.
                ReDim Preserve jISK042w1(200, wKEEP - 1)
            End If
            ' The exception is discarded, so the caller only sees False and cannot tell which step
            ' failed.
            Return False

        Finally

        End Try

    End Function

    '-----------------------------------------------------------------------
    'Read,EditJIS_K0425I11(02レコード)　被保険者ファイル (JIS_K0425I08_NEW_MEISE)
    '   Parameter   strFileName:入力ファイル名（フルパス指定） IN
    '   Retuen      True:正常  False:異常
    '-----------------------------------------------------------------------
    Public Function DJIK040512(ByVal gFILE As String) As Boolean

        ' Works like DJIK040511 but keeps 02 lines. It appends them as separate rows after any
        ' rows already present, including 01 rows from an earlier call. 02 rows fill only columns
        ' 0-6, 71-73 and 75-78.
        DJIK040512 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            Dim sLine() As String
            Dim sLine2 As String = ""

            If System.IO.File.Exists(gFILE) = False Then
                Return False
            Else
                Dim gREC_MAX As Integer = 0 '    'レコードカウンタ
                Dim gREC_CNT As Integer = -1

                ' ファイルオープン
                Dim objEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
                ' 書込みファイルオープン
                Dim sw As New System.IO.StreamReader(gFILE, objEncoding)
                ' ファイル内容をすべて取得

                Dim fileContents As String = sw.ReadToEnd
                sw.Close()

                ' As in DJIK040511, records must be separated by CRLF. An empty trailing element
                ' from a final CRLF is skipped by both passes.
                sLine = Split(fileContents, vbCrLf)

                'レコード数をカウント
                Dim cnt As Integer = 0
                ' The count must use the same 02 test as the filling loop below. If it counted
                ' more lines, the extra rows would stay blank; if fewer, the writes would run past
                ' the array and the call would roll back.
                For i As Integer = 0 To sLine.Length - 1
                    Dim cBangou As String = ""
                    If sLine(i) <> "" Then
                        cBangou = sLine(i).Substring(7, 2)
                        If cBangou = "02" Then cnt = cnt + 1
                    End If
                Next

                If cnt = 0 Then
                    DJIK040512 = True
                    Exit Function
                End If

                ' The table is shared with DJIK040511, so 02 rows start after any rows already
                ' there. Example: 4 existing rows and 2 02 lines give an upper bound of 3 + 2 = 5,
                ' and rows 4 and 5 are filled. wKEEP = 4 is the restore point.
                If jISK042w1 Is Nothing Then
                    ReDim jISK042w1(200, cnt - 1)
                    wKEEP = -1
                    gREC_MAX = 0
                Else
                    gREC_MAX = jISK042w1.GetLength(1)
                    ReDim Preserve jISK042w1(200, jISK042w1.GetLength(1) - 1 + cnt)
                    wKEEP = gREC_MAX
                End If

                'データ件数分繰り返し
                For i As Integer = 0 To sLine.Length - 1

                    If sLine(i) = "" Then Continue For
                    sLine2 = sLine(i)

                    ' SJIS⇒文字変換指定
                    Dim objEncoding2 As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
                    Dim objDataSJISh As Byte() = objEncoding2.GetBytes(sLine2)

                    '--------------------------------------------------
                    ' レコード№チェック
                    '--------------------------------------------------
                    Dim cBangou As String = ""

                    cBangou = sLine2.Substring(7, 2)
                    If cBangou = "02" Then
                        gREC_CNT = gREC_CNT + 1
                        ' Clearing all 201 columns matters here because a 02 row writes only 14
                        ' columns. The rest, including 7-70 and 74, must read as empty for any
                        ' code that scans a whole row.
                        For iCWK1 = 0 To jISK042w1.GetLength(0) - 1
                            jISK042w1(iCWK1, gREC_CNT + gREC_MAX) = ""
                        Next

                        jISK042w1(0, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 0, 2).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           '01 保証人一連番号
                        jISK042w1(1, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 2, 2).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           '02 連結一連番号
                        jISK042w1(2, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 4, 3).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           '03 レコード番号
                        jISK042w1(3, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 7, 2).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           '04 データ区分
                        jISK042w1(4, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 9, 6).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           '05 提出年月
                        jISK042w1(5, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 15, 1).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")          '06 クラス便区分
                        jISK042w1(6, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 16, 84).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")         '07 空白

                        ' After the shared 100-byte header come two 16-byte fields (bytes 100-131)
                        ' and one 6-byte field (bytes 132-137). Three 30-byte fields follow (bytes
                        ' 138-227) into columns 75-77. Column 74 is skipped and stays empty.
                        jISK042w1(71, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 100, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")       '64 新状態情報
                        jISK042w1(72, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 116, 16).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")       '65 旧状態情報
                        jISK042w1(73, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 132, 6).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")        '66

                        jISK042w1(75, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 138, 30).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      '67 現保険者所在地1
                        jISK042w1(76, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 168, 30).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      '68 現保険者所在地2
                        jISK042w1(77, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 198, 30).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      '69 現保険者所在地3
                        ' The last field ends at byte 228 + 40 = 268. A shorter 02 line makes
                        ' GetString throw, and the method returns False and puts the table back as
                        ' it was before the call.
                        jISK042w1(78, gREC_CNT + gREC_MAX) = objEncoding2.GetString(objDataSJISh, 228, 40).TrimEnd("").Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")      '70
                    End If
                Next
                ' As in DJIK040511, a positive count means gREC_CNT is at least 0 here, so True is
                ' returned once every 02 line has been stored.
                If gREC_CNT >= 0 Then DJIK040512 = True
            End If

        Catch ex As Exception
            ' The rollback mirrors DJIK040511: the table is reset to Nothing if this call created
            ' it, and otherwise cut back to wKEEP rows. That also drops any 02 rows written before
            ' the failure.
            If wKEEP = -1 Then
                jISK042w1 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve jISK042w1(200, wKEEP - 1)
            End If
            Return False

        Finally

        End Try

    End Function

End Class
