' Loads fixed-width records from a Shift-JIS (code page 932) text file into the shared
' two-dimensional string array JISYFDW2, with one column per record and one row per field. Each
' function reads the file twice in memory. The first pass counts the CRLF-separated lines whose
' record type at characters 7–8 matches its filter, so the array is resized only once. The second
' pass runs each matching line through PadNameField and slices it at fixed positions. Each call
' appends columns after those left by earlier calls, so call order sets column order, and any
' exception shrinks the array back to its size before the call.
Option Strict Off
Imports System.IO
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Takes records of type "06" or "08" and fills rows 0–6 and 8–32 of a new column for each.
    ''' Returns False if the file is missing or anything throws. Returns True if the file has no
    ''' such records or all of them were stored.
    ''' </summary>
    Public Function DJIY0702F05(ByVal gFILE As String) As Boolean
        Dim JSLKO As Boolean
        Dim tJI() As String = Nothing
        Dim iRECCNT As Integer
        Dim strREC As String = ""
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            ' A missing file returns False before JISYFDW2 is touched, so nothing needs undoing.
            If System.IO.File.Exists(gFILE) = False Then
                JSLKO = False
                Exit Try
            End If

            Dim i2 As Integer
            Dim kks As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(932)
            ' The whole file is read into one string because both passes walk the same split
            ' lines.
            Dim fs As New System.IO.StreamReader(gFILE, kks)
            Dim rdata As String = fs.ReadToEnd()
            Dim cnt As Integer = 0
            iRECCNT = -1
            fs.Close()
            ' Split cuts only on CRLF, so a lone LF stays inside a line; a file with LF-only
            ' endings becomes one long line and is read as a single record.
            tJI = Split(rdata, vbCrLf)

            '-------
            Dim kks1 As Integer = 0
            ' The count must use exactly the same test as the storing loop below, so that the new
            ' columns are filled exactly. A non-empty line shorter than 9 characters makes
            ' Substring throw here; wKEEP is still -2 at that point, so the catch leaves the array
            ' alone.
            For i2 = 0 To tJI.Length - 1
                If tJI(i2) <> "" Then
                    Dim rtype2 As String = tJI(i2).Substring(7, 2)
                    If rtype2 = "06" OrElse rtype2 = "08" Then '(JH30)
                        kks1 = kks1 + 1
                    End If
                End If
            Next

            ' No matching records counts as success, and the array is left as it was.
            If kks1 = 0 Then
                JSLKO = True
                Exit Try
            End If

            If JISYFDW2 Is Nothing Then
                ' A first call creates 201 rows and exactly kks1 columns.
                ReDim JISYFDW2(200, kks1 - 1)
                wKEEP = -1
                cnt = 0
            Else
                cnt = JISYFDW2.GetLength(1)
                ' ReDim Preserve can only change the last dimension, which is why records are
                ' columns and fields are rows. For example, with 5 existing columns and 3 matching
                ' records, cnt = 5 and the upper bound becomes 5 - 1 + 3 = 7, which gives 8
                ' columns; the new records land in columns 5, 6 and 7.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + kks1)
                wKEEP = cnt
            End If

            For i2 = 0 To tJI.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If tJI(i2) = "" Then
                    Continue For
                End If
                strREC = tJI(i2) '内容抽出
                Dim rtype As String = strREC.Substring(7, 2)
                If rtype = "06" Or rtype = "08" Then '(JH30)

                    ' iRECCNT is this call's zero-based record index, and adding cnt turns it into
                    ' the absolute column.
                    iRECCNT = iRECCNT + 1

                    ' New cells from ReDim hold Nothing, so every row of the column is set to ""
                    ' first. Rows this layout never writes, such as 7 and 33–200, then read as
                    ' empty strings.
                    For ii2 As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(ii2, iRECCNT + cnt) = ""
                    Next
                    ' Slicing runs on the padded record. If that record ends before the last field
                    ' (406 + 13 = 419 characters), Substring throws and the catch rolls back every
                    ' column added by this call, including those already filled.
                    strREC = PadNameField(strREC, kks)
                    ' Only the header rows 0–6 have commas, apostrophes, semicolons and double
                    ' quotes removed; the later fields are only trimmed at the end.
                    JISYFDW2(0, iRECCNT + cnt) = strREC.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.レコード区分
                    JISYFDW2(1, iRECCNT + cnt) = strREC.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.データ種別
                    JISYFDW2(2, iRECCNT + cnt) = strREC.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.データ種別コード
                    JISYFDW2(3, iRECCNT + cnt) = strREC.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.レコード種別
                    JISYFDW2(4, iRECCNT + cnt) = strREC.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.一連番号
                    JISYFDW2(5, iRECCNT + cnt) = strREC.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.レコード様式番号
                    JISYFDW2(6, iRECCNT + cnt) = strREC.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.データ

                    ' The body starts at character 100, right after the 84-character header data
                    ' field (16 + 84). Row 7 is skipped in both layouts.
                    JISYFDW2(8, iRECCNT + cnt) = strREC.Substring(100, 10).TrimEnd '判定対象書類識別番号
                    JISYFDW2(9, iRECCNT + cnt) = strREC.Substring(110, 13).TrimEnd '統制番号
                    JISYFDW2(10, iRECCNT + cnt) = strREC.Substring(123, 13).TrimEnd '（1）管理番号
                    JISYFDW2(11, iRECCNT + cnt) = strREC.Substring(136, 13).TrimEnd '（2）管理番号
                    JISYFDW2(12, iRECCNT + cnt) = strREC.Substring(149, 13).TrimEnd '（3）管理番号
                    JISYFDW2(13, iRECCNT + cnt) = strREC.Substring(162, 13).TrimEnd '（4）管理番号
                    JISYFDW2(14, iRECCNT + cnt) = strREC.Substring(175, 13).TrimEnd '（5）管理番号
                    JISYFDW2(15, iRECCNT + cnt) = strREC.Substring(188, 13).TrimEnd '（6）管理番号
                    JISYFDW2(16, iRECCNT + cnt) = strREC.Substring(201, 13).TrimEnd '（7）管理番号
                    JISYFDW2(17, iRECCNT + cnt) = strREC.Substring(214, 10).TrimEnd '不服区分
                    JISYFDW2(18, iRECCNT + cnt) = strREC.Substring(224, 13).TrimEnd '（1）引用番号
                    JISYFDW2(19, iRECCNT + cnt) = strREC.Substring(237, 13).TrimEnd '（2）引用番号
                    JISYFDW2(20, iRECCNT + cnt) = strREC.Substring(250, 13).TrimEnd '（3）引用番号
                    JISYFDW2(21, iRECCNT + cnt) = strREC.Substring(263, 13).TrimEnd '（4）引用番号
                    JISYFDW2(22, iRECCNT + cnt) = strREC.Substring(276, 13).TrimEnd '（5）引用番号
                    JISYFDW2(23, iRECCNT + cnt) = strREC.Substring(289, 13).TrimEnd '（6）引用番号
                    JISYFDW2(24, iRECCNT + cnt) = strREC.Substring(302, 13).TrimEnd '（7）引用番号
                    JISYFDW2(25, iRECCNT + cnt) = strREC.Substring(315, 13).TrimEnd '（8）引用番号
                    JISYFDW2(26, iRECCNT + cnt) = strREC.Substring(328, 13).TrimEnd '（9）引用番号
                    JISYFDW2(27, iRECCNT + cnt) = strREC.Substring(341, 13).TrimEnd '（10）引用番号
                    JISYFDW2(28, iRECCNT + cnt) = strREC.Substring(354, 13).TrimEnd '（11）引用番号
                    JISYFDW2(29, iRECCNT + cnt) = strREC.Substring(367, 13).TrimEnd '（12）引用番号
                    JISYFDW2(30, iRECCNT + cnt) = strREC.Substring(380, 13).TrimEnd '（13）引用番号
                    JISYFDW2(31, iRECCNT + cnt) = strREC.Substring(393, 13).TrimEnd '（14）引用番号
                    JISYFDW2(32, iRECCNT + cnt) = strREC.Substring(406, 13).TrimEnd '（15）引用番号

                End If

            Next i2
            ' iRECCNT stays -1 only when no record was stored. JSLKO then
            ' keeps its default False.
            If iRECCNT >= 0 Then
                JSLKO = True
            End If


        Catch ex As Exception
            ' A call that created the array drops it entirely. A call that grew it trims back to
            ' wKEEP columns; in the example above, the upper bound returns to 4, leaving the
            ' original 5 columns with their data kept.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            JSLKO = False
        Finally

        End Try
        ' JSLKO is False unless set to True above.
        Return JSLKO
    End Function
    ''' <summary>
    ''' Same flow as DJIY0702F05 but only for record type "01", with a wider layout. Rows 0–6 and
    ''' 8–78 are filled, and each padded record must be at least 989 + 13 = 1002 characters long.
    ''' </summary>
    Public Function DJIY0702FZ01(ByVal gFILE As String) As Boolean 'レコード種別：01
        Dim JSLKO As Boolean
        Dim tJI() As String = Nothing
        Dim iRECCNT As Integer
        Dim strREC As String = ""
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            If System.IO.File.Exists(gFILE) = False Then
                JSLKO = False
                Exit Try
            End If

            Dim i2 As Integer
            Dim kks As System.Text.Encoding = _
            System.Text.Encoding.GetEncoding(932)
            Dim fs As New System.IO.StreamReader(gFILE, kks)
            Dim rdata As String = fs.ReadToEnd()
            Dim cnt As Integer = 0
            iRECCNT = -1
            fs.Close()
            tJI = Split(rdata, vbCrLf)

            '-------
            Dim kks1 As Integer = 0
            ' Same count-first pass as DJIY0702F05, filtered on "01" only; a short non-empty line
            ' throws here before the array changes.
            For i2 = 0 To tJI.Length - 1
                If tJI(i2) <> "" Then
                    Dim rtype2 As String = tJI(i2).Substring(7, 2)
                    If rtype2 = "01" Then
                        kks1 = kks1 + 1
                    End If
                End If
            Next

            ' A file with no type-01 lines returns True without growing the array.
            If kks1 = 0 Then
                JSLKO = True
                Exit Try
            End If


            '-------
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, kks1 - 1)
                wKEEP = -1
                cnt = 0
            Else
                cnt = JISYFDW2.GetLength(1)
                ' Appends kks1 columns after any left by earlier calls, including calls to
                ' DJIY0702F05, so both record kinds can share one array.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + kks1)
                wKEEP = cnt
            End If

            For i2 = 0 To tJI.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If tJI(i2) = "" Then
                    Continue For
                End If
                strREC = tJI(i2) '内容抽出
                Dim rtype As String = strREC.Substring(7, 2)
                If rtype = "01" Then
                    iRECCNT = iRECCNT + 1

                    ' Clearing all 201 rows leaves row 7 and rows 79–200 as "" for this layout.
                    For ii2 As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(ii2, iRECCNT + cnt) = ""
                    Next
                    ' Positions below refer to the padded record, not the raw line read from the
                    ' file.
                    strREC = PadNameField(strREC, kks)
                    ' The header rows are cleaned exactly as in DJIY0702F05, so rows 0–6 mean the
                    ' same thing in both layouts.
                    JISYFDW2(0, iRECCNT + cnt) = strREC.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.レコード区分
                    JISYFDW2(1, iRECCNT + cnt) = strREC.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.データ種別
                    JISYFDW2(2, iRECCNT + cnt) = strREC.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.データ種別コード
                    JISYFDW2(3, iRECCNT + cnt) = strREC.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.レコード種別
                    JISYFDW2(4, iRECCNT + cnt) = strREC.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.一連番号
                    JISYFDW2(5, iRECCNT + cnt) = strREC.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.レコード様式番号
                    JISYFDW2(6, iRECCNT + cnt) = strREC.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '優先度判定結果分割ヘッダ.データ

                    ' Row 78 takes the 13 characters right after the header, at 100–112. Every
                    ' later field therefore starts 13 characters further on than in DJIY0702F05:
                    ' row 8 reads from 113 instead of 100.
                    JISYFDW2(78, iRECCNT + cnt) = strREC.Substring(100, 13).TrimEnd '業者識別番号
                    JISYFDW2(8, iRECCNT + cnt) = strREC.Substring(113, 10).TrimEnd '判定対象書類識別番号
                    JISYFDW2(9, iRECCNT + cnt) = strREC.Substring(123, 13).TrimEnd '統制番号
                    JISYFDW2(10, iRECCNT + cnt) = strREC.Substring(136, 13).TrimEnd '法人_フリガナ
                    JISYFDW2(11, iRECCNT + cnt) = strREC.Substring(149, 13).TrimEnd '法人_名称
                    JISYFDW2(12, iRECCNT + cnt) = strREC.Substring(162, 13).TrimEnd '（1）代表者_フリガナ
                    JISYFDW2(13, iRECCNT + cnt) = strREC.Substring(175, 13).TrimEnd '（2）代表者_フリガナ
                    JISYFDW2(14, iRECCNT + cnt) = strREC.Substring(188, 13).TrimEnd '（1）代表者_氏名
                    JISYFDW2(15, iRECCNT + cnt) = strREC.Substring(201, 13).TrimEnd '（2）代表者_氏名
                    JISYFDW2(16, iRECCNT + cnt) = strREC.Substring(214, 13).TrimEnd '法人住所郵便番号
                    JISYFDW2(17, iRECCNT + cnt) = strREC.Substring(227, 13).TrimEnd '法人住所
                    ' Fields alternate between 13-character and 10-character widths; each start
                    ' position is the previous start plus that width, for example 227 + 13 = 240,
                    ' then 240 + 10 = 250.
                    JISYFDW2(18, iRECCNT + cnt) = strREC.Substring(240, 10).TrimEnd '不選定事由区分
                    JISYFDW2(19, iRECCNT + cnt) = strREC.Substring(250, 13).TrimEnd '（1）未成年等該当有無
                    JISYFDW2(20, iRECCNT + cnt) = strREC.Substring(263, 13).TrimEnd '（1）氏名
                    JISYFDW2(21, iRECCNT + cnt) = strREC.Substring(276, 13).TrimEnd '（1）生年月日
                    JISYFDW2(22, iRECCNT + cnt) = strREC.Substring(289, 13).TrimEnd '（2）未成年等該当有無
                    JISYFDW2(23, iRECCNT + cnt) = strREC.Substring(302, 13).TrimEnd '（2）氏名
                    JISYFDW2(24, iRECCNT + cnt) = strREC.Substring(315, 13).TrimEnd '（2）生年月日
                    JISYFDW2(25, iRECCNT + cnt) = strREC.Substring(328, 13).TrimEnd '（3）未成年等該当有無
                    JISYFDW2(26, iRECCNT + cnt) = strREC.Substring(341, 13).TrimEnd '（3）氏名
                    JISYFDW2(27, iRECCNT + cnt) = strREC.Substring(354, 13).TrimEnd '（3）生年月日
                    JISYFDW2(28, iRECCNT + cnt) = strREC.Substring(367, 10).TrimEnd '法人及び未成年等該当有無
                    JISYFDW2(29, iRECCNT + cnt) = strREC.Substring(377, 13).TrimEnd '（4）未成年該当有無
                    JISYFDW2(30, iRECCNT + cnt) = strREC.Substring(390, 13).TrimEnd '（4）氏名
                    JISYFDW2(31, iRECCNT + cnt) = strREC.Substring(403, 13).TrimEnd '（4）生年月日
                    JISYFDW2(32, iRECCNT + cnt) = strREC.Substring(416, 13).TrimEnd '（5）未成年該当有無
                    JISYFDW2(33, iRECCNT + cnt) = strREC.Substring(429, 13).TrimEnd '（5）氏名
                    JISYFDW2(34, iRECCNT + cnt) = strREC.Substring(442, 13).TrimEnd '（5）生年月日
                    JISYFDW2(35, iRECCNT + cnt) = strREC.Substring(455, 13).TrimEnd '（6）未成年該当有無
                    JISYFDW2(36, iRECCNT + cnt) = strREC.Substring(468, 13).TrimEnd '（6）氏名
                    JISYFDW2(37, iRECCNT + cnt) = strREC.Substring(481, 13).TrimEnd '（6）生年月日
                    JISYFDW2(38, iRECCNT + cnt) = strREC.Substring(494, 10).TrimEnd '補助人等該当有無
                    JISYFDW2(39, iRECCNT + cnt) = strREC.Substring(504, 13).TrimEnd '（1）氏名
                    JISYFDW2(40, iRECCNT + cnt) = strREC.Substring(517, 13).TrimEnd '（1）生年月日
                    JISYFDW2(41, iRECCNT + cnt) = strREC.Substring(530, 13).TrimEnd '（2）氏名
                    JISYFDW2(42, iRECCNT + cnt) = strREC.Substring(543, 13).TrimEnd '（2）生年月日
                    JISYFDW2(43, iRECCNT + cnt) = strREC.Substring(556, 13).TrimEnd '（3）氏名
                    JISYFDW2(44, iRECCNT + cnt) = strREC.Substring(569, 13).TrimEnd '（3）生年月日
                    JISYFDW2(45, iRECCNT + cnt) = strREC.Substring(582, 13).TrimEnd '（4）氏名
                    JISYFDW2(46, iRECCNT + cnt) = strREC.Substring(595, 13).TrimEnd '（4）生年月日
                    JISYFDW2(47, iRECCNT + cnt) = strREC.Substring(608, 13).TrimEnd '（5）氏名
                    JISYFDW2(48, iRECCNT + cnt) = strREC.Substring(621, 10).TrimEnd '（5）生年月日
                    ' Rows 49–57 have no labels in this layout but follow the same 13-character
                    ' spacing.
                    JISYFDW2(49, iRECCNT + cnt) = strREC.Substring(631, 13).TrimEnd
                    JISYFDW2(50, iRECCNT + cnt) = strREC.Substring(644, 13).TrimEnd
                    JISYFDW2(51, iRECCNT + cnt) = strREC.Substring(657, 13).TrimEnd
                    JISYFDW2(52, iRECCNT + cnt) = strREC.Substring(670, 13).TrimEnd
                    JISYFDW2(53, iRECCNT + cnt) = strREC.Substring(683, 13).TrimEnd
                    JISYFDW2(54, iRECCNT + cnt) = strREC.Substring(696, 13).TrimEnd
                    JISYFDW2(55, iRECCNT + cnt) = strREC.Substring(709, 13).TrimEnd
                    JISYFDW2(56, iRECCNT + cnt) = strREC.Substring(722, 13).TrimEnd
                    JISYFDW2(57, iRECCNT + cnt) = strREC.Substring(735, 13).TrimEnd
                    JISYFDW2(58, iRECCNT + cnt) = strREC.Substring(748, 10).TrimEnd '不選定事由区分
                    JISYFDW2(59, iRECCNT + cnt) = strREC.Substring(758, 13).TrimEnd '対象とならない該当項目番号
                    JISYFDW2(60, iRECCNT + cnt) = strREC.Substring(771, 13).TrimEnd 'その他該当事由
                    JISYFDW2(61, iRECCNT + cnt) = strREC.Substring(784, 13).TrimEnd '対象とならない該当項目番号
                    JISYFDW2(62, iRECCNT + cnt) = strREC.Substring(797, 13).TrimEnd 'その他該当事由
                    JISYFDW2(63, iRECCNT + cnt) = strREC.Substring(810, 13).TrimEnd '対象とならない該当項目番号
                    JISYFDW2(64, iRECCNT + cnt) = strREC.Substring(823, 13).TrimEnd 'その他該当事由
                    JISYFDW2(65, iRECCNT + cnt) = strREC.Substring(836, 13).TrimEnd '対象とならない該当項目番号
                    JISYFDW2(66, iRECCNT + cnt) = strREC.Substring(849, 13).TrimEnd 'その他該当事由
                    JISYFDW2(67, iRECCNT + cnt) = strREC.Substring(862, 13).TrimEnd '対象とならない該当項目番号
                    JISYFDW2(68, iRECCNT + cnt) = strREC.Substring(875, 10).TrimEnd
                    JISYFDW2(69, iRECCNT + cnt) = strREC.Substring(885, 13).TrimEnd
                    JISYFDW2(70, iRECCNT + cnt) = strREC.Substring(898, 13).TrimEnd
                    JISYFDW2(71, iRECCNT + cnt) = strREC.Substring(911, 13).TrimEnd
                    JISYFDW2(72, iRECCNT + cnt) = strREC.Substring(924, 13).TrimEnd
                    JISYFDW2(73, iRECCNT + cnt) = strREC.Substring(937, 13).TrimEnd
                    JISYFDW2(74, iRECCNT + cnt) = strREC.Substring(950, 13).TrimEnd
                    JISYFDW2(75, iRECCNT + cnt) = strREC.Substring(963, 13).TrimEnd
                    JISYFDW2(76, iRECCNT + cnt) = strREC.Substring(976, 13).TrimEnd
                    ' This last field ends at character 1002; a shorter padded record throws here
                    ' and triggers the rollback.
                    JISYFDW2(77, iRECCNT + cnt) = strREC.Substring(989, 13).TrimEnd
                End If

            Next i2

            ' False when no record was stored.
            If iRECCNT >= 0 Then
                ' With kks1 above zero, the same lines matched again, so this is reached with at
                ' least one stored record unless something threw.
                JSLKO = True
            End If

        Catch ex As Exception
            ' Undoes only this call's growth, using the column count saved in wKEEP, so columns
            ' appended by earlier calls survive a failed read.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            JSLKO = False
        Finally

        End Try
        ' Returns False for a missing file or any exception, and True otherwise.
        Return JSLKO
    End Function

End Class
