' Reads fixed-width Shift JIS text files of specific health checkup data and appends each matching
' line as one column of the shared two-dimensional array JISYFDW2, which has 201 field slots per
' row. DJIY0600101 takes the lines whose file-type code at characters 7-8 is "01", and DJIY0600102
' takes those with "02". Each function reads the whole file, counts its matching lines, grows
' JISYFDW2 once by that count, then slices each line at fixed character offsets into slots 0-6 and
' 8 onward. Each call appends after the rows already present, so calling both leaves "01" and "02"
' rows in one array, told apart by slot 3. On any exception a call restores the array to its size
' before the call and returns False.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.ODBC
Imports System.Web
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class FPDCLASSjH30

    ' ***** DJIY0600101:特定健診等データの取り込み(第６期リスト管理用：ヘッダー) *************** '
    Public Function DJIY0600101(ByVal gFILE As String) As Boolean
        ' Becomes True only after at least one "01" row is stored; the early exits return their
        ' own values instead.
        Dim RtnKey As Boolean = False

        ' The Catch block reads this to undo the resize. It stays -2 until the resize has run, so
        ' a failure while reading or counting leaves JISYFDW2 alone.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            'ファイル確認
            If (System.IO.File.Exists(gFILE) = False) Then
                ' A missing file returns False without touching JISYFDW2, the same value a read
                ' error gives.
                Return False
            End If

            '変数
            Dim WK() As String = Nothing
            Dim BUF As String = ""
            ' Code page 932 decodes the bytes into .NET characters, so every Substring offset
            ' below counts characters of the decoded text, not bytes of the file.
            Dim Encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)   '932が"Shift JIS"
            Dim R As System.IO.StreamReader = New System.IO.StreamReader(gFILE, Encoding)
            ' The whole file is read into memory at once; the parsing below works only on this
            ' string.
            Dim WRK As String = R.ReadToEnd()

            'カウント用
            Dim xs As Integer = 0
            Dim a As Integer = -1  'データ列カウント

            ' The reader is closed before any parsing, since WRK already holds the full text.
            R.Close()


            'ヘッダー件数
            WK = Split(WRK, vbCrLf)
            ' Counts the "01" lines; this is exactly how many columns the array gains.
            Dim chCNT As Integer = 0

            ' This first pass only counts, so the array can be resized once instead of once per
            ' line.
            For cnt As Integer = 0 To WK.Length - 1
                If WK(cnt) <> "" Then

                    ' A non-empty line shorter than 9 characters makes Substring throw here,
                    ' before the resize. The call then returns False with JISYFDW2 unchanged.
                    Dim ciFILE As String = WK(cnt).Substring(7, 2)
                    If (ciFILE = "01") Then

                        chCNT = chCNT + 1

                    End If

                End If
            Next

            ' A file with no "01" lines returns True with nothing added, the same value a
            ' successful import gives.
            If chCNT = 0 Then
                Return True
            End If

            ' The first call creates the array with exactly chCNT columns. Later calls keep the
            ' existing columns and add chCNT more.
            If JISYFDW2 Is Nothing Then
                ' Upper bound 200 in the first dimension gives 201 field slots per row. Only the
                ' last dimension ever changes, because ReDim Preserve in Visual Basic can only
                ' resize the last dimension.
                ReDim JISYFDW2(200, chCNT - 1)
                wKEEP = -1
                xs = 0
            Else
                ' xs is the old column count, which is also the index of the first new row. With 5
                ' existing rows and 3 "01" lines, xs = 5 and the new upper bound is 5 - 1 + 3 = 7.
                ' That gives 8 columns, with new rows at 5, 6 and 7.
                xs = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + chCNT)
                ' Saves the old column count so Catch can shrink back to it.
                wKEEP = xs
            End If

            '各データ取得
            For cnt As Integer = 0 To WK.Length - 1

                '各行取得
                If WK(cnt) = "" Then
                    ' Empty lines are skipped, including the one a final CRLF leaves.
                    Continue For
                End If

                ' Lines are handled in file order, so rows keep the order of their lines.
                BUF = WK(cnt)

                'FILE名取得
                If (BUF.Substring(7, 2) = "01") Then        'ヘッダー

                    ' a starts at -1, so a + xs is the column for this line. The same "01" test as
                    ' in the counting pass keeps a + xs inside the columns just added.
                    a = a + 1

                    ' Sets all 201 slots of the new column to an empty string. Slots the layout
                    ' never fills (7, and 88 to 200) therefore read as "".
                    For cn As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(cn, a + xs) = ""
                    Next

                    ' Every offset below indexes the string PadNameField returns, not the raw
                    ' line.
                    BUF = PadNameField(BUF, Encoding)
                    ' Slots 0 to 6 are trimmed and stripped of commas, single quotes, semicolons
                    ' and double quotes. Slots 8 onward are only trimmed at the end.
                    JISYFDW2(0, a + xs) = BUF.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           'レコード識別番号
                    JISYFDW2(1, a + xs) = BUF.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           'データ識別番号
                    JISYFDW2(2, a + xs) = BUF.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           '内部処理識別コード
                    JISYFDW2(3, a + xs) = BUF.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           'ファイル種別
                    JISYFDW2(4, a + xs) = BUF.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           'ファイル作成日時
                    JISYFDW2(5, a + xs) = BUF.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")          'ファイル形式
                    ' Width 84 from offset 16 ends at 100, where the record-specific fields begin.
                    JISYFDW2(6, a + xs) = BUF.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")         'データ規約Ver番号
                    ' From here the fields are contiguous: each start is the previous start plus
                    ' its width (100 + 13 = 113, 113 + 2 = 115). Changing one width shifts every
                    ' later offset.
                    JISYFDW2(8, a + xs) = BUF.Substring(100, 13).TrimEnd            '特定健診等実施機関番号
                    JISYFDW2(9, a + xs) = BUF.Substring(113, 2).TrimEnd             '特定健診等実施機関名（漢字）
                    JISYFDW2(10, a + xs) = BUF.Substring(115, 2).TrimEnd             '特定健診等実施機関名（半角ｶﾅ）
                    JISYFDW2(11, a + xs) = BUF.Substring(117, 2).TrimEnd             '特定健診等実施機関名（半角英数字）
                    JISYFDW2(12, a + xs) = BUF.Substring(119, 13).TrimEnd           '保険者番号
                    JISYFDW2(13, a + xs) = BUF.Substring(132, 2).TrimEnd            '保険者名（漢字）
                    JISYFDW2(14, a + xs) = BUF.Substring(134, 2).TrimEnd             '保険者名（半角ｶﾅ）
                    JISYFDW2(15, a + xs) = BUF.Substring(136, 2).TrimEnd             '保険者名（半角英数字）
                    JISYFDW2(16, a + xs) = BUF.Substring(138, 2).TrimEnd             '事業者名称（JISY健診システムは未使用） （漢字）
                    JISYFDW2(17, a + xs) = BUF.Substring(140, 2).TrimEnd             '事業者名称（JISY健診システムは未使用） （半角ｶﾅ）
                    JISYFDW2(18, a + xs) = BUF.Substring(142, 2).TrimEnd             '事業者名称（JISY健診システムは未使用） （半角英数字）
                    JISYFDW2(19, a + xs) = BUF.Substring(144, 13).TrimEnd             '事業者番号 （JISY健診システムは未使用）
                    JISYFDW2(20, a + xs) = BUF.Substring(157, 2).TrimEnd             '被保険者枝番
                    JISYFDW2(21, a + xs) = BUF.Substring(159, 2).TrimEnd              '被保険者証記号 半角
                    JISYFDW2(22, a + xs) = BUF.Substring(161, 2).TrimEnd             '被保険者証番号

                    ' The name fields use widths 13 and 10, not the width 2 used just above, so
                    ' offsets advance faster from here.
                    JISYFDW2(23, a + xs) = BUF.Substring(163, 13).TrimEnd             '氏名・姓（漢字）
                    JISYFDW2(24, a + xs) = BUF.Substring(176, 13).TrimEnd             '氏名・名（漢字）

                    JISYFDW2(25, a + xs) = BUF.Substring(189, 10).TrimEnd             '氏名・姓（半角ｶﾅ）

                    JISYFDW2(26, a + xs) = BUF.Substring(199, 13).TrimEnd             '氏名・名（半角ｶﾅ）

                    JISYFDW2(27, a + xs) = BUF.Substring(212, 13).TrimEnd             '加入者名・姓（半角英数字）
                    JISYFDW2(28, a + xs) = BUF.Substring(225, 13).TrimEnd             '加入者名・名（半角英数字）
                    JISYFDW2(29, a + xs) = BUF.Substring(238, 13).TrimEnd             '性別
                    JISYFDW2(30, a + xs) = BUF.Substring(251, 13).TrimEnd             '生年月日
                    JISYFDW2(31, a + xs) = BUF.Substring(264, 13).TrimEnd             '郵便番号
                    JISYFDW2(32, a + xs) = BUF.Substring(277, 10).TrimEnd             '住所："[住所漢字・純密]、[住所漢字]"

                    JISYFDW2(33, a + xs) = BUF.Substring(287, 13).TrimEnd             '電話番号(加入者)
                    JISYFDW2(34, a + xs) = BUF.Substring(300, 13).TrimEnd             '薬品名等(コレステロール低下薬)
                    JISYFDW2(35, a + xs) = BUF.Substring(313, 13).TrimEnd             '薬品名等(血糖降下薬)
                    JISYFDW2(36, a + xs) = BUF.Substring(326, 13).TrimEnd             '薬品名等(インスリン注射)
                    JISYFDW2(37, a + xs) = BUF.Substring(339, 13).TrimEnd             '薬品名等(血圧降下薬)
                    JISYFDW2(38, a + xs) = BUF.Substring(352, 13).TrimEnd             '薬品名等(その他の降圧剤)

                    JISYFDW2(39, a + xs) = BUF.Substring(365, 10).TrimEnd             '"[機器番号]、

                    ' Offsets keep running contiguously: 365 + 10 = 375, then steps of 13.
                    JISYFDW2(40, a + xs) = BUF.Substring(375, 13).TrimEnd            '受診券整理番号(健康診断用)
                    JISYFDW2(41, a + xs) = BUF.Substring(388, 13).TrimEnd           '受診券発行日・年号
                    JISYFDW2(42, a + xs) = BUF.Substring(401, 13).TrimEnd           '受診券発行日・年
                    JISYFDW2(43, a + xs) = BUF.Substring(414, 13).TrimEnd           '受診券発行日・月
                    JISYFDW2(44, a + xs) = BUF.Substring(427, 13).TrimEnd           '受診券発行日・日
                    JISYFDW2(45, a + xs) = BUF.Substring(440, 13).TrimEnd             '基本チェックリスト・フラグ
                    JISYFDW2(46, a + xs) = BUF.Substring(453, 10).TrimEnd             '"[基本チェックリスト・整理番号]、

                    JISYFDW2(47, a + xs) = BUF.Substring(463, 13).TrimEnd            '受診券整理番号(後期高齢者)
                    JISYFDW2(48, a + xs) = BUF.Substring(476, 13).TrimEnd           '受診券発行日・年号
                    JISYFDW2(49, a + xs) = BUF.Substring(489, 13).TrimEnd           '受診券発行日・年
                    JISYFDW2(50, a + xs) = BUF.Substring(502, 13).TrimEnd           '受診券発行日・月
                    JISYFDW2(51, a + xs) = BUF.Substring(515, 13).TrimEnd           '受診券発行日・日

                    JISYFDW2(52, a + xs) = BUF.Substring(528, 13).TrimEnd           '受診券発行日・年号
                    JISYFDW2(53, a + xs) = BUF.Substring(541, 10).TrimEnd           '"[後期高齢者用受診券整理番号]、

                    JISYFDW2(54, a + xs) = BUF.Substring(551, 13).TrimEnd           '受診券発行日・年号
                    JISYFDW2(55, a + xs) = BUF.Substring(564, 13).TrimEnd           '受診券発行日・年
                    JISYFDW2(56, a + xs) = BUF.Substring(577, 13).TrimEnd           '受診券発行日・月
                    JISYFDW2(57, a + xs) = BUF.Substring(590, 13).TrimEnd           '受診券発行日・日

                    JISYFDW2(58, a + xs) = BUF.Substring(603, 13).TrimEnd           '受診券発行日・年号
                    JISYFDW2(59, a + xs) = BUF.Substring(616, 13).TrimEnd           '受診券発行日・年
                    JISYFDW2(60, a + xs) = BUF.Substring(629, 10).TrimEnd           '受診券発行日・月

                    ' 629 + 10 = 639, so this block starts right where the previous width-10 field
                    ' ends.
                    JISYFDW2(61, a + xs) = BUF.Substring(639, 13).TrimEnd           '"[受診券有効期限・日]、
                    JISYFDW2(62, a + xs) = BUF.Substring(652, 13).TrimEnd           '受診券有効期限・年号
                    JISYFDW2(63, a + xs) = BUF.Substring(665, 13).TrimEnd           '受診券有効期限・年
                    JISYFDW2(64, a + xs) = BUF.Substring(678, 13).TrimEnd           '受診券有効期限・月
                    JISYFDW2(65, a + xs) = BUF.Substring(691, 13).TrimEnd           '問診情報票整理番号
                    JISYFDW2(66, a + xs) = BUF.Substring(704, 13).TrimEnd           '問診情報票発行年月日・年号

                    JISYFDW2(67, a + xs) = BUF.Substring(717, 10).TrimEnd           '問診情報票発行年月日・年
                    JISYFDW2(68, a + xs) = BUF.Substring(727, 13).TrimEnd           '問診情報票発行年月日・月
                    JISYFDW2(69, a + xs) = BUF.Substring(740, 13).TrimEnd           '問診情報票発行年月日・日

                    JISYFDW2(70, a + xs) = BUF.Substring(753, 13).TrimEnd           '問診情報票有効期限・年号

                    JISYFDW2(71, a + xs) = BUF.Substring(766, 13).TrimEnd           '問診情報票有効期限・年
                    JISYFDW2(72, a + xs) = BUF.Substring(779, 13).TrimEnd           '問診情報票有効期限・月
                    JISYFDW2(73, a + xs) = BUF.Substring(792, 13).TrimEnd           '問診情報票有効期限・日

                    JISYFDW2(74, a + xs) = BUF.Substring(805, 10).TrimEnd           '"[同封票整理番号]、

                    JISYFDW2(75, a + xs) = BUF.Substring(815, 13).TrimEnd           '同封票発行年月日・年号

                    JISYFDW2(76, a + xs) = BUF.Substring(828, 13).TrimEnd           '同封票発行年月日・年

                    JISYFDW2(77, a + xs) = BUF.Substring(841, 13).TrimEnd           '同封票発行年月日・月
                    JISYFDW2(78, a + xs) = BUF.Substring(854, 13).TrimEnd           '同封票発行年月日・日
                    JISYFDW2(79, a + xs) = BUF.Substring(867, 13).TrimEnd           '同封票有効期限・年号
                    JISYFDW2(80, a + xs) = BUF.Substring(880, 13).TrimEnd           '同封票有効期限・年
                    JISYFDW2(81, a + xs) = BUF.Substring(893, 10).TrimEnd           '同封票有効期限・月
                    JISYFDW2(82, a + xs) = BUF.Substring(903, 13).TrimEnd           '同封票有効期限・日
                    JISYFDW2(83, a + xs) = BUF.Substring(916, 13).TrimEnd           '実施機関発行整理番号
                    JISYFDW2(84, a + xs) = BUF.Substring(929, 13).TrimEnd           '生保受給者
                    JISYFDW2(85, a + xs) = BUF.Substring(942, 13).TrimEnd           '結核管理区分
                    JISYFDW2(86, a + xs) = BUF.Substring(955, 13).TrimEnd           '診察　基本情報：年齢（互換用）診察,基本情報,年齢７４歳（互換用） (数字) (3)

                    ' The last field ends at 968 + 13 = 981. Any "01" line shorter than 981
                    ' characters after PadNameField throws, and Catch then undoes the resize.
                    JISYFDW2(87, a + xs) = BUF.Substring(968, 13).TrimEnd           '診察　基本情報：年齢74歳到達年度（互換用）診察、基本情報、年齢7４歳到達年度（互換用）（数字）(4)

                End If

            Next


            '各データ取得
            If (a >= 0) Then
                ' Whenever chCNT > 0, this point is reached with a >= 0, because both passes use
                ' the same test.
                RtnKey = True    '取込終了
            End If

            Return RtnKey

        Catch ex As Exception
            ' A failure after the resize puts JISYFDW2 back as it was before the call.
            If wKEEP = -1 Then
                ' The array was created by this call, so it is dropped entirely, as before the
                ' call.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Upper bound wKEEP - 1 restores exactly the wKEEP columns that existed before,
                ' keeping their contents and dropping the partly filled new ones. With wKEEP = 5
                ' the bound is 4, leaving columns 0 to 4.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ' A resize failure, a short line and a read failure all end here with the same False.
            RtnKey = False       '読込エラー
            Return RtnKey
        Finally
            '終了処理
        End Try

    End Function

    ' ***** DJIY0600102:特定健診データ取り込み(第6期リスト管理用：問診結果) ****** '
    Public Function DJIY0600102(ByVal gFILE As String) As Boolean
        ' Same flow as DJIY0600101, but for lines with "02" at characters 7-8. Its rows go into
        ' the same JISYFDW2 after whatever is already there, including rows stored by DJIY0600101.
        Dim RtnKey As Boolean = False

        ' Same rollback codes as in DJIY0600101: it stays -2 until the resize has run.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            'ファイル確認
            If (System.IO.File.Exists(gFILE) = False) Then
                Return False
            End If

            '変数
            Dim WK() As String = Nothing
            Dim BUF As String = ""
            ' Offsets below count decoded characters, not Shift JIS bytes.
            Dim Encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)   '932が"Shift JIS"
            Dim R As System.IO.StreamReader = New System.IO.StreamReader(gFILE, Encoding)
            Dim WRK As String = R.ReadToEnd()

            'カウント用
            Dim xs As Integer = 0
            Dim a As Integer = -1  'データ列カウント

            R.Close()


            '問診結果件数
            WK = Split(WRK, vbCrLf)
            ' Counts the "02" lines; "01" lines in the same file are skipped by both passes here.
            Dim chCNT As Integer = 0

            For cnt As Integer = 0 To WK.Length - 1
                If WK(cnt) <> "" Then

                    ' A non-empty line shorter than 9 characters throws here, before the resize,
                    ' so JISYFDW2 is left as it was.
                    Dim ciFILE As String = WK(cnt).Substring(7, 2)
                    If (ciFILE = "02") Then

                        chCNT = chCNT + 1

                    End If

                End If
            Next

            ' A file without "02" lines returns True and adds nothing.
            If chCNT = 0 Then
                Return True
            End If

            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, chCNT - 1)
                wKEEP = -1
                xs = 0
            Else
                ' Suppose DJIY0600101 stored 3 rows into a fresh array and this file has 4 "02"
                ' lines. Then xs = 3, the new upper bound is 3 - 1 + 4 = 6, and rows land at 3 to
                ' 6 after the header rows.
                xs = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + chCNT)
                wKEEP = xs
            End If

            '各データ取得
            For cnt As Integer = 0 To WK.Length - 1

                '各行取得
                If WK(cnt) = "" Then
                    ' Empty lines are skipped, including the one a final CRLF leaves.
                    Continue For
                End If

                BUF = WK(cnt)

                'FILE名取得
                If (BUF.Substring(7, 2) = "02") Then        '問診結果

                    ' a + xs indexes only the columns added by this call, because the fill test
                    ' matches the counting test.
                    a = a + 1

                    ' Slots this layout never fills (7, and 62 to 200) read as "". A "02" row and
                    ' a "01" row give different meanings to the same slot numbers.
                    For cn As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(cn, a + xs) = ""
                    Next

                    ' Offsets below apply to the string PadNameField returns.
                    BUF = PadNameField(BUF, Encoding)
                    JISYFDW2(0, a + xs) = BUF.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           'レコード識別番号
                    JISYFDW2(1, a + xs) = BUF.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           'データ識別番号
                    JISYFDW2(2, a + xs) = BUF.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           '内部処理識別コード
                    JISYFDW2(3, a + xs) = BUF.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           'ファイル種別
                    JISYFDW2(4, a + xs) = BUF.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")           'ファイル作成日時
                    JISYFDW2(5, a + xs) = BUF.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")          'ファイル形式
                    JISYFDW2(6, a + xs) = BUF.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")         'データ規約Ver番号
                    ' The answer fields start at 100 and run contiguously: 100 + 10 = 110, then
                    ' steps of 13.
                    JISYFDW2(8, a + xs) = BUF.Substring(100, 10).TrimEnd            '検診番号
                    JISYFDW2(9, a + xs) = BUF.Substring(110, 13).TrimEnd             '質問138回答欄
                    JISYFDW2(10, a + xs) = BUF.Substring(123, 13).TrimEnd             '質問139回答欄
                    JISYFDW2(11, a + xs) = BUF.Substring(136, 13).TrimEnd             '質問140回答欄
                    JISYFDW2(12, a + xs) = BUF.Substring(149, 13).TrimEnd           '質問141回答欄
                    JISYFDW2(13, a + xs) = BUF.Substring(162, 13).TrimEnd            '質問142回答欄
                    JISYFDW2(14, a + xs) = BUF.Substring(175, 13).TrimEnd            '質問143回答欄
                    JISYFDW2(15, a + xs) = BUF.Substring(188, 10).TrimEnd             '質問144回答欄
                    JISYFDW2(16, a + xs) = BUF.Substring(198, 13).TrimEnd             '質問145回答欄
                    JISYFDW2(17, a + xs) = BUF.Substring(211, 13).TrimEnd             '質問146回答欄
                    JISYFDW2(18, a + xs) = BUF.Substring(224, 13).TrimEnd             '質問147回答欄
                    JISYFDW2(19, a + xs) = BUF.Substring(237, 13).TrimEnd             '質問148回答欄
                    JISYFDW2(20, a + xs) = BUF.Substring(250, 13).TrimEnd             '質問149回答欄
                    JISYFDW2(21, a + xs) = BUF.Substring(263, 13).TrimEnd              '質問150回答欄

                    ' Each question block starts with a width-10 field followed by width-13
                    ' fields, so offsets advance by 10 and then by 13 (276 + 10 = 286).
                    JISYFDW2(22, a + xs) = BUF.Substring(276, 10).TrimEnd          'この１年間に，週２日以上，１日３０分以上の軽く汗をかく運動を１年以上実施していますか（151)
                    JISYFDW2(23, a + xs) = BUF.Substring(286, 13).TrimEnd          '回答欄
                    JISYFDW2(24, a + xs) = BUF.Substring(299, 13).TrimEnd          '質問151-1回答欄
                    JISYFDW2(25, a + xs) = BUF.Substring(312, 13).TrimEnd          '質問151-2回答欄
                    JISYFDW2(26, a + xs) = BUF.Substring(325, 13).TrimEnd          '質問151-3回答欄
                    JISYFDW2(27, a + xs) = BUF.Substring(338, 13).TrimEnd          '質問151-4回答欄
                    JISYFDW2(28, a + xs) = BUF.Substring(351, 13).TrimEnd          '質問151-5回答欄

                    JISYFDW2(29, a + xs) = BUF.Substring(364, 10).TrimEnd          'この１年間に，日常生活でなにかの軽い運動をしていますか（軽い体操やストレッチング，普段よりも長めの歩行，昼休みなどに軽く体を動かす運動を含む）（152)(1)
                    JISYFDW2(30, a + xs) = BUF.Substring(374, 13).TrimEnd          '回答欄
                    JISYFDW2(31, a + xs) = BUF.Substring(387, 13).TrimEnd          '質問152-1回答欄
                    JISYFDW2(32, a + xs) = BUF.Substring(400, 13).TrimEnd          '質問152-2回答欄
                    JISYFDW2(33, a + xs) = BUF.Substring(413, 13).TrimEnd          '質問152-3回答欄
                    JISYFDW2(34, a + xs) = BUF.Substring(426, 13).TrimEnd          '質問152-4回答欄
                    JISYFDW2(35, a + xs) = BUF.Substring(439, 13).TrimEnd          '質問152-5回答欄

                    JISYFDW2(36, a + xs) = BUF.Substring(452, 10).TrimEnd          'お酒（清酒，焼酎，ウィスキー，ブランデーなど）を飲む頻度（153)(1)
                    JISYFDW2(37, a + xs) = BUF.Substring(462, 13).TrimEnd          '回答欄
                    JISYFDW2(38, a + xs) = BUF.Substring(475, 13).TrimEnd          '質問153-1回答欄
                    JISYFDW2(39, a + xs) = BUF.Substring(488, 13).TrimEnd          '質問153-2回答欄
                    JISYFDW2(40, a + xs) = BUF.Substring(501, 13).TrimEnd          '質問153-3回答欄
                    JISYFDW2(41, a + xs) = BUF.Substring(514, 13).TrimEnd          '質問153-4回答欄
                    JISYFDW2(42, a + xs) = BUF.Substring(527, 13).TrimEnd          '質問153-5回答欄

                    JISYFDW2(43, a + xs) = BUF.Substring(540, 10).TrimEnd          '１日に飲酒する日本酒の量（米などが原料の酒）（154)(1)
                    JISYFDW2(44, a + xs) = BUF.Substring(550, 13).TrimEnd          '回答欄
                    JISYFDW2(45, a + xs) = BUF.Substring(563, 13).TrimEnd          '質問154-1回答欄
                    JISYFDW2(46, a + xs) = BUF.Substring(576, 13).TrimEnd          '質問154-2回答欄
                    JISYFDW2(47, a + xs) = BUF.Substring(589, 13).TrimEnd          '質問154-3回答欄
                    JISYFDW2(48, a + xs) = BUF.Substring(602, 13).TrimEnd          '質問154-4回答欄
                    JISYFDW2(49, a + xs) = BUF.Substring(615, 13).TrimEnd          '質問154-5回答欄

                    ' From question 155 on, the blocks have no width-10 lead field: 628, 641, 654,
                    ' and so on in steps of 13.
                    JISYFDW2(50, a + xs) = BUF.Substring(628, 13).TrimEnd         '質問155-1回答欄（155)(1)
                    JISYFDW2(51, a + xs) = BUF.Substring(641, 13).TrimEnd         '質問155-2回答欄
                    JISYFDW2(52, a + xs) = BUF.Substring(654, 13).TrimEnd         '質問155-3回答欄
                    JISYFDW2(53, a + xs) = BUF.Substring(667, 13).TrimEnd         '質問155-4回答欄
                    JISYFDW2(54, a + xs) = BUF.Substring(680, 13).TrimEnd         '質問155-5回答欄

                    JISYFDW2(55, a + xs) = BUF.Substring(693, 13).TrimEnd        '質問156-1回答欄
                    JISYFDW2(56, a + xs) = BUF.Substring(706, 13).TrimEnd        '質問156-2回答欄
                    JISYFDW2(57, a + xs) = BUF.Substring(719, 13).TrimEnd        '質問156-3回答欄
                    JISYFDW2(58, a + xs) = BUF.Substring(732, 13).TrimEnd        '質問156-4回答欄
                    JISYFDW2(59, a + xs) = BUF.Substring(745, 13).TrimEnd        '質問156-5回答欄
                    JISYFDW2(60, a + xs) = BUF.Substring(758, 13).TrimEnd        'フッカー
                    JISYFDW2(61, a + xs) = BUF.Substring(771, 13).TrimEnd        'フッカー

                End If

            Next


            '各データ取得
            If (a >= 0) Then
                ' Whenever chCNT > 0, this point is reached with a >= 0, so a completed import
                ' returns True.
                RtnKey = True    '取込終了
            End If

            Return RtnKey

        Catch ex As Exception
            ' A failure after the resize puts JISYFDW2 back as it was before the call.
            If wKEEP = -1 Then
                ' The array did not exist before this call, so it is set back to Nothing.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Shrinks back to the wKEEP columns present before the call. Rows stored earlier,
                ' such as those from DJIY0600101, keep their contents.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            RtnKey = False       '読込エラー
            Return RtnKey
        Finally
            '終了処理
        End Try

    End Function

End Class
