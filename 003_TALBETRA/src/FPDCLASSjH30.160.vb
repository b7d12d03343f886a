Option Strict Off

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 事前データファイルを取り込む
    ''' </summary>
    ''' <param name="gFILE">取り込むファイルのフルパス名</param>
    Public Function DJIY0702FZ02(gFILE As String) As Boolean


        'ファイルの取り込み
        Dim ret As Boolean = False

        ' Returns False when the file is missing or reading fails. Returns True when no matching
        ' record exists or at least one row was stored.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            'ファイルの存在チェック
            If System.IO.File.Exists(gFILE) = False Then
                ' A missing file returns False, unlike a file with no matching record, which
                ' returns True.
                ret = False
                Exit Try
            End If

            '事前データテーブルのRecordを読む

            'レコードを読み込むためのデータセット 
            Dim buff As String() = Nothing
            Dim buffRec As String = ""

            'ファイルを開く
            Dim sr As New System.IO.StreamReader(gFILE, System.Text.Encoding.GetEncoding(932))

            'ファイルの最後まで
            Dim strstrmALL As String = sr.ReadToEnd()
            Dim RecStep As Integer = 0
            Dim CurRec As Integer = -1

            sr.Close()
            ' Only CR+LF separates records, so a file with bare LF line ends stays one line. A
            ' final CR+LF leaves an empty last element.
            buff = Split(strstrmALL, vbCrLf)

            'レコード数をカウント
            Dim icnt As Integer = 0
            ' Matching rows are counted before any resize so the table grows once by exactly that
            ' many.
            For R As Integer = 0 To buff.Length - 1
                If buff(R) <> "" Then
                    ' A non-empty line shorter than 9 characters throws here. The Catch then
                    ' returns False before the table is touched.
                    Dim RECID As String = buff(R).Substring(7, 2)
                    ' These record types must match the test in the fill loop. Otherwise rows
                    ' would be counted but never filled, or filled past the allocated bound.
                    If RECID = "02" OrElse RECID = "04" OrElse RECID = "05" Then
                        icnt += 1
                    End If
                End If
            Next


            'レコードがない
            If icnt = 0 Then
                ' No matching record counts as success, and the table is left as it was, even when
                ' it is Nothing.
                ret = True
                Exit Try
            End If

            '配列が未作成なら新規に作成
            If JISYFDW2 Is Nothing Then
                ' A first call sizes the table to 201 fields by icnt rows. icnt is at least 1
                ' here, so the upper bound is never -1. Example: icnt = 3 gives rows 0 to 2.
                ReDim JISYFDW2(200, icnt - 1)
                wKEEP = -1
                RecStep = 0
            Else
                'フィールド数（列)を取得
                RecStep = JISYFDW2.GetLength(1)

                ' Records are the last dimension because ReDim Preserve can only resize the last
                ' one, so the first bound must stay 200. RecStep holds the old row count, since
                ' GetLength(1) counts rows, not fields. Example: 5 rows held and icnt = 3 gives
                ' upper bound 5 - 1 + 3 = 7, and the new rows land at 5, 6 and 7.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + icnt)
                wKEEP = RecStep
            End If


            'ファイルの最後まで
            For R As Integer = 0 To buff.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If buff(R) = "" Then Continue For

                buffRec = buff(R)
                ' Substring positions count characters decoded from code page 932, not bytes. A
                ' double-byte character takes one position.
                Dim RECID As String = buffRec.Substring(7, 2)

                If RECID = "02" Or
                                RECID = "04" Or
                                RECID = "05" Then

                    ' CurRec starts at -1, so the first matching record goes to row RecStep + 0.
                    CurRec += 1
                    'レコードごとに初期化
                    For col As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        ' Resets all 201 fields so those this record type does not fill read as ""
                        ' rather than Nothing. Index 7 gets no value below and stays "".
                        JISYFDW2(col, CurRec + RecStep) = ""
                    Next

                    ' Fields 0 to 6 have trailing white space trimmed, then commas, single quotes,
                    ' semicolons and double quotes removed. From index 8 on, only trailing white
                    ' space is removed.
                    buffRec = PadNameField(buffRec, System.Text.Encoding.GetEncoding(932))
                    JISYFDW2(0, CurRec + RecStep) = buffRec.Substring(0, 2).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   'データ区分
                    JISYFDW2(1, CurRec + RecStep) = buffRec.Substring(2, 2).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '処理区分
                    JISYFDW2(2, CurRec + RecStep) = buffRec.Substring(4, 3).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '運行番号
                    JISYFDW2(3, CurRec + RecStep) = buffRec.Substring(7, 2).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   'Record区分
                    JISYFDW2(4, CurRec + RecStep) = buffRec.Substring(9, 6).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '伝送年月日
                    JISYFDW2(5, CurRec + RecStep) = buffRec.Substring(15, 1).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '変換区分
                    JISYFDW2(6, CurRec + RecStep) = buffRec.Substring(16, 84).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '予備１　／／項目ここから保有燃料・・・が８４バイト
                    ' Fields are contiguous: each offset is the previous offset plus its width
                    ' (100 + 10 = 110). Changing one width moves every later offset.
                    JISYFDW2(8, CurRec + RecStep) = buffRec.Substring(100, 10).TrimEnd(Nothing)     '航空機航行距離
                    JISYFDW2(9, CurRec + RecStep) = buffRec.Substring(110, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＨＯＵ)
                    JISYFDW2(10, CurRec + RecStep) = buffRec.Substring(123, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＮＵ)
                    JISYFDW2(11, CurRec + RecStep) = buffRec.Substring(136, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＡＩＬＲＯＮ)
                    JISYFDW2(12, CurRec + RecStep) = buffRec.Substring(149, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｎ１)
                    JISYFDW2(13, CurRec + RecStep) = buffRec.Substring(162, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｎ２)
                    JISYFDW2(14, CurRec + RecStep) = buffRec.Substring(175, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｎ３)
                    JISYFDW2(15, CurRec + RecStep) = buffRec.Substring(188, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　ＴＧＴ)
                    JISYFDW2(16, CurRec + RecStep) = buffRec.Substring(201, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｐ３)
                    JISYFDW2(17, CurRec + RecStep) = buffRec.Substring(214, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｐ２)
                    ' In this layout the 10-wide fields start at 100, 227, 354, 481, 608, 735 and
                    ' 862, and all others are 13 wide. The other two loaders place their 10-wide
                    ' fields elsewhere.
                    JISYFDW2(18, CurRec + RecStep) = buffRec.Substring(227, 10).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（大気温度　ＮＵ)
                    JISYFDW2(19, CurRec + RecStep) = buffRec.Substring(237, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｎ１)
                    JISYFDW2(20, CurRec + RecStep) = buffRec.Substring(250, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｎ２)
                    JISYFDW2(21, CurRec + RecStep) = buffRec.Substring(263, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｎ３)
                    JISYFDW2(22, CurRec + RecStep) = buffRec.Substring(276, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　ＴＧＴ)
                    JISYFDW2(23, CurRec + RecStep) = buffRec.Substring(289, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｐ３)
                    JISYFDW2(24, CurRec + RecStep) = buffRec.Substring(302, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｐ２)
                    JISYFDW2(25, CurRec + RecStep) = buffRec.Substring(315, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　Ｎ１)
                    JISYFDW2(26, CurRec + RecStep) = buffRec.Substring(328, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　Ｎ２)
                    JISYFDW2(27, CurRec + RecStep) = buffRec.Substring(341, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　Ｎ３)
                    JISYFDW2(28, CurRec + RecStep) = buffRec.Substring(354, 10).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　ＴＧＴ)
                    JISYFDW2(29, CurRec + RecStep) = buffRec.Substring(364, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　Ｐ３)
                    JISYFDW2(30, CurRec + RecStep) = buffRec.Substring(377, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　Ｐ２)
                    JISYFDW2(31, CurRec + RecStep) = buffRec.Substring(390, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ４　Ｎ１)
                    JISYFDW2(32, CurRec + RecStep) = buffRec.Substring(403, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ４　Ｎ２)
                    JISYFDW2(33, CurRec + RecStep) = buffRec.Substring(416, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ４　Ｎ３)
                    JISYFDW2(34, CurRec + RecStep) = buffRec.Substring(429, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ４　ＴＧＴ)
                    JISYFDW2(35, CurRec + RecStep) = buffRec.Substring(442, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ４　Ｐ３)
                    JISYFDW2(36, CurRec + RecStep) = buffRec.Substring(455, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ４　Ｐ２)
                    JISYFDW2(37, CurRec + RecStep) = buffRec.Substring(468, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（大気圧力　Ｐ２)
                    JISYFDW2(38, CurRec + RecStep) = buffRec.Substring(481, 10).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（大気圧力　Ｐａ)
                    JISYFDW2(39, CurRec + RecStep) = buffRec.Substring(491, 13).TrimEnd(Nothing)     '垂直（Ｚ）方向　（最大値）
                    JISYFDW2(40, CurRec + RecStep) = buffRec.Substring(504, 13).TrimEnd(Nothing)     '垂直（Ｚ）方向　（最小値）
                    JISYFDW2(41, CurRec + RecStep) = buffRec.Substring(517, 13).TrimEnd(Nothing)     '横（Ｙ）方向　（最大値）
                    JISYFDW2(42, CurRec + RecStep) = buffRec.Substring(530, 13).TrimEnd(Nothing)     '横（Ｙ）方向　（最小値）
                    JISYFDW2(43, CurRec + RecStep) = buffRec.Substring(543, 13).TrimEnd(Nothing)     '前後（Ｘ）方向　（最大値）
                    JISYFDW2(44, CurRec + RecStep) = buffRec.Substring(556, 13).TrimEnd(Nothing)     '前後（Ｘ）方向　（最小値）
                    JISYFDW2(45, CurRec + RecStep) = buffRec.Substring(569, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ１）（最大値）
                    JISYFDW2(46, CurRec + RecStep) = buffRec.Substring(582, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ１）（最小値）
                    JISYFDW2(47, CurRec + RecStep) = buffRec.Substring(595, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ２）（最大値）
                    JISYFDW2(48, CurRec + RecStep) = buffRec.Substring(608, 10).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ２）（最小値）
                    JISYFDW2(49, CurRec + RecStep) = buffRec.Substring(618, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ３）（最大値）
                    JISYFDW2(50, CurRec + RecStep) = buffRec.Substring(631, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ３）（最小値）
                    JISYFDW2(51, CurRec + RecStep) = buffRec.Substring(644, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ４）（最大値）
                    JISYFDW2(52, CurRec + RecStep) = buffRec.Substring(657, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ４）（最小値）
                    JISYFDW2(53, CurRec + RecStep) = buffRec.Substring(670, 13).TrimEnd(Nothing)     '大気温度　（最大値）
                    JISYFDW2(54, CurRec + RecStep) = buffRec.Substring(683, 13).TrimEnd(Nothing)     '大気温度　（最小値）
                    JISYFDW2(55, CurRec + RecStep) = buffRec.Substring(696, 13).TrimEnd(Nothing)     'ＥＮＧ１　Ｎ１　（最大値）
                    JISYFDW2(56, CurRec + RecStep) = buffRec.Substring(709, 13).TrimEnd(Nothing)     'ＥＮＧ１　Ｎ１　（最小値）
                    JISYFDW2(57, CurRec + RecStep) = buffRec.Substring(722, 13).TrimEnd(Nothing)     'ＥＮＧ１　Ｎ２　（最大値）
                    JISYFDW2(58, CurRec + RecStep) = buffRec.Substring(735, 10).TrimEnd(Nothing)     'ＥＮＧ１　Ｎ２　（最小値）
                    JISYFDW2(59, CurRec + RecStep) = buffRec.Substring(745, 13).TrimEnd(Nothing)     'ＥＮＧ１　Ｎ３　（最大値）
                    JISYFDW2(60, CurRec + RecStep) = buffRec.Substring(758, 13).TrimEnd(Nothing)     'ＥＮＧ１　Ｎ３　（最小値）
                    JISYFDW2(61, CurRec + RecStep) = buffRec.Substring(771, 13).TrimEnd(Nothing)     'ＥＮＧ２　Ｎ１　（最大値）
                    JISYFDW2(62, CurRec + RecStep) = buffRec.Substring(784, 13).TrimEnd(Nothing)     'ＥＮＧ２　Ｎ１　（最小値）
                    JISYFDW2(63, CurRec + RecStep) = buffRec.Substring(797, 13).TrimEnd(Nothing)     'ＥＮＧ２　Ｎ２　（最大値）
                    JISYFDW2(64, CurRec + RecStep) = buffRec.Substring(810, 13).TrimEnd(Nothing)     'ＥＮＧ２　Ｎ２　（最小値）
                    JISYFDW2(65, CurRec + RecStep) = buffRec.Substring(823, 13).TrimEnd(Nothing)     'ＥＮＧ２　Ｎ３　（最大値）
                    JISYFDW2(66, CurRec + RecStep) = buffRec.Substring(836, 13).TrimEnd(Nothing)     'ＥＮＧ２　Ｎ３　（最小値）
                    JISYFDW2(67, CurRec + RecStep) = buffRec.Substring(849, 13).TrimEnd(Nothing)     'ＥＮＧ３　Ｎ１　（最大値）
                    JISYFDW2(68, CurRec + RecStep) = buffRec.Substring(862, 10).TrimEnd(Nothing)     'ＥＮＧ３　Ｎ１　（最小値）
                    JISYFDW2(69, CurRec + RecStep) = buffRec.Substring(872, 13).TrimEnd(Nothing)     'ＥＮＧ３　Ｎ２　（最大値）
                    JISYFDW2(70, CurRec + RecStep) = buffRec.Substring(885, 13).TrimEnd(Nothing)     'ＥＮＧ３　Ｎ２　（最小値）
                    JISYFDW2(71, CurRec + RecStep) = buffRec.Substring(898, 13).TrimEnd(Nothing)     'ＥＮＧ３　Ｎ３　（最大値）
                    JISYFDW2(72, CurRec + RecStep) = buffRec.Substring(911, 13).TrimEnd(Nothing)     'ＥＮＧ３　Ｎ３　（最小値）
                    JISYFDW2(73, CurRec + RecStep) = buffRec.Substring(924, 13).TrimEnd(Nothing)     'ＥＮＧ４　Ｎ１　（最大値）
                    JISYFDW2(74, CurRec + RecStep) = buffRec.Substring(937, 13).TrimEnd(Nothing)     'ＥＮＧ４　Ｎ１　（最小値）
                    JISYFDW2(75, CurRec + RecStep) = buffRec.Substring(950, 13).TrimEnd(Nothing)     'ＥＮＧ４　Ｎ２　（最大値）
                    JISYFDW2(76, CurRec + RecStep) = buffRec.Substring(963, 13).TrimEnd(Nothing)     'ＥＮＧ４　Ｎ２　（最小値）
                    ' A matching line must reach at least 976 + 13 = 989 characters. A shorter one
                    ' throws, the Catch returns False, and the table is put back as it was.
                    JISYFDW2(77, CurRec + RecStep) = buffRec.Substring(976, 13).TrimEnd(Nothing)     'ＥＮＧ４　Ｎ３　（最大値）

                End If
            Next

            ' icnt was above zero, yet True comes back only if at least one row was written before
            ' the scan stopped. Otherwise ret stays False.
            If CurRec >= 0 Then
                ret = True
            End If

            Exit Try
        Catch ex As Exception
            ' Errors are not rethrown. A failure after the resize puts the table back as it was
            ' before the call.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ret = False
        Finally
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Same flow as DJIY0702FZ02, for record types 03 and 06, filling fields 0 to 6 and 8 to 25 of
    ''' one row per record.
    ''' </summary>
    Public Function DJIY0702FZ03(gFILE As String) As Boolean

        'ファイルの取り込み
        Dim ret As Boolean = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            'ファイルの存在チェック
            If System.IO.File.Exists(gFILE) = False Then
                ' A missing file returns False, while a file without matching records returns
                ' True.
                ret = False
                Exit Try
            End If

            '事前データテーブルのRecordを読む

            'レコードを読み込むためのデータセット 
            Dim buff As String() = Nothing
            Dim buffRec As String = ""

            'ファイルを開く
            Dim sr As New System.IO.StreamReader(gFILE, System.Text.Encoding.GetEncoding(932))

            'ファイルの最後まで
            Dim strstrmALL As String = sr.ReadToEnd()
            Dim RecStep As Integer = 0
            Dim CurRec As Integer = -1

            sr.Close()
            buff = Split(strstrmALL, vbCrLf)

            'レコード数をカウント
            Dim icnt As Integer = 0
            ' Matching rows are counted first so the table grows once by exactly that many.
            For R As Integer = 0 To buff.Length - 1
                If buff(R) <> "" Then
                    ' A non-empty line shorter than 9 characters throws, and False is returned
                    ' before the table changes.
                    Dim RECID As String = buff(R).Substring(7, 2)
                    ' Must match the record types tested in the fill loop below, or rows would be
                    ' counted but never filled, or filled past the bound.
                    If RECID = "03" OrElse RECID = "06" Then

                        icnt += 1
                    End If
                End If
            Next

            'レコードがない
            If icnt = 0 Then
                ' No matching record counts as success, and the table is left unchanged.
                ret = True
                Exit Try
            End If

            '配列が未作成なら新規に作成
            If JISYFDW2 Is Nothing Then
                ' The first call sizes the table to 201 fields by icnt rows, with icnt at least 1.
                ReDim JISYFDW2(200, icnt - 1)
                wKEEP = -1
                RecStep = 0
            Else
                'フィールド数（列)を取得
                RecStep = JISYFDW2.GetLength(1)

                ' ReDim Preserve may only grow the last dimension, so the first bound stays 200
                ' and RecStep, the old row count, is where the new rows start.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + icnt)
                wKEEP = RecStep
            End If


            'ファイルの最後まで
            For R As Integer = 0 To buff.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If buff(R) = "" Then Continue For

                buffRec = buff(R)
                Dim RECID As String = buffRec.Substring(7, 2)

                If RECID = "03" Or
                                RECID = "06" Then

                    CurRec += 1
                    'レコードごとに初期化
                    For col As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        ' Resets all 201 fields, so indexes 7 and 26 to 200 stay "".
                        JISYFDW2(col, CurRec + RecStep) = ""
                    Next

                    buffRec = PadNameField(buffRec, System.Text.Encoding.GetEncoding(932))
                    JISYFDW2(0, CurRec + RecStep) = buffRec.Substring(0, 2).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   'データ区分
                    JISYFDW2(1, CurRec + RecStep) = buffRec.Substring(2, 2).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '処理区分
                    JISYFDW2(2, CurRec + RecStep) = buffRec.Substring(4, 3).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '運行番号
                    JISYFDW2(3, CurRec + RecStep) = buffRec.Substring(7, 2).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   'Record区分
                    JISYFDW2(4, CurRec + RecStep) = buffRec.Substring(9, 6).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '伝送年月日
                    JISYFDW2(5, CurRec + RecStep) = buffRec.Substring(15, 1).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '変換区分
                    JISYFDW2(6, CurRec + RecStep) = buffRec.Substring(16, 84).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '予備１　／／項目ここから保有燃料・・・が８４バイト
                    JISYFDW2(8, CurRec + RecStep) = buffRec.Substring(100, 10).TrimEnd(Nothing)     '航空機航行距離
                    JISYFDW2(9, CurRec + RecStep) = buffRec.Substring(110, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＨＯＵ)
                    JISYFDW2(10, CurRec + RecStep) = buffRec.Substring(123, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＮＵ)
                    JISYFDW2(11, CurRec + RecStep) = buffRec.Substring(136, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＡＩＬＲＯＮ)
                    JISYFDW2(12, CurRec + RecStep) = buffRec.Substring(149, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｎ１)
                    JISYFDW2(13, CurRec + RecStep) = buffRec.Substring(162, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｎ２)
                    JISYFDW2(14, CurRec + RecStep) = buffRec.Substring(175, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｎ３)
                    JISYFDW2(15, CurRec + RecStep) = buffRec.Substring(188, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　ＴＧＴ)
                    JISYFDW2(16, CurRec + RecStep) = buffRec.Substring(201, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｐ３)
                    JISYFDW2(17, CurRec + RecStep) = buffRec.Substring(214, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｐ２)
                    ' Here this field is 13 wide (227 + 13 = 240). This layout has only one
                    ' 10-wide field, at 100.
                    JISYFDW2(18, CurRec + RecStep) = buffRec.Substring(227, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（大気温度　ＮＵ)
                    JISYFDW2(19, CurRec + RecStep) = buffRec.Substring(240, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｎ１)
                    JISYFDW2(20, CurRec + RecStep) = buffRec.Substring(253, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｎ２)
                    JISYFDW2(21, CurRec + RecStep) = buffRec.Substring(266, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｎ３)
                    JISYFDW2(22, CurRec + RecStep) = buffRec.Substring(279, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　ＴＧＴ)
                    JISYFDW2(23, CurRec + RecStep) = buffRec.Substring(292, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｐ３)
                    JISYFDW2(24, CurRec + RecStep) = buffRec.Substring(305, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｐ２)
                    ' A matching line must reach at least 318 + 13 = 331 characters, or the Catch
                    ' returns False and puts the table back as it was before the call.
                    JISYFDW2(25, CurRec + RecStep) = buffRec.Substring(318, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　Ｎ１)

                End If
            Next

            ' True only if at least one row was written before the scan stopped.
            If CurRec >= 0 Then
                ret = True
            End If

            Exit Try
        Catch ex As Exception
            ' Errors are not rethrown, and a failure after the resize puts the table back as it was.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ret = False
        Finally
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Same flow as DJIY0702FZ02, for record types 07, 08, 10 and 11, filling fields 0 to 6 and 8
    ''' to 70 of one row per record.
    ''' </summary>
    Public Function DJIY0702FZ04(gFILE As String) As Boolean
        'ファイルの取り込み
        Dim ret As Boolean = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            'ファイルの存在チェック
            If System.IO.File.Exists(gFILE) = False Then
                ' A missing file returns False, while a file without matching records returns
                ' True.
                ret = False
                Exit Try
            End If

            '事前データテーブルのRecordを読む

            'レコードを読み込むためのデータセット 
            Dim buff As String() = Nothing
            Dim buffRec As String = ""

            'ファイルを開く
            Dim sr As New System.IO.StreamReader(gFILE, System.Text.Encoding.GetEncoding(932))

            'ファイルの最後まで
            Dim strstrmALL As String = sr.ReadToEnd()
            Dim RecStep As Integer = 0
            Dim CurRec As Integer = -1

            sr.Close()
            buff = Split(strstrmALL, vbCrLf)

            'レコード数をカウント
            Dim icnt As Integer = 0
            ' Matching rows are counted first so the table grows once by exactly that many.
            For R As Integer = 0 To buff.Length - 1
                If buff(R) <> "" Then
                    ' A non-empty line shorter than 9 characters throws, and False is returned
                    ' before the table changes.
                    Dim RECID As String = buff(R).Substring(7, 2)
                    ' Must match the record types tested in the fill loop below, or rows would be
                    ' counted but never filled, or filled past the bound.
                    If RECID = "07" OrElse RECID = "08" OrElse
                    RECID = "10" OrElse RECID = "11" Then

                        icnt += 1
                    End If
                End If
            Next

            'レコードがない
            If icnt = 0 Then
                ' No matching record counts as success, and the table is left unchanged.
                ret = True
                Exit Try
            End If

            '配列が未作成なら新規に作成
            If JISYFDW2 Is Nothing Then
                ' The first call sizes the table to 201 fields by icnt rows, with icnt at least 1.
                ReDim JISYFDW2(200, icnt - 1)
                wKEEP = -1
                RecStep = 0
            Else
                'フィールド数（列)を取得
                RecStep = JISYFDW2.GetLength(1)

                ' ReDim Preserve may only grow the last dimension, so the first bound stays 200
                ' and RecStep, the old row count, is where the new rows start.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + icnt)
                wKEEP = RecStep
            End If


            'ファイルの最後まで
            For R As Integer = 0 To buff.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If buff(R) = "" Then Continue For

                buffRec = buff(R)
                Dim RECID As String = buffRec.Substring(7, 2)

                If RECID = "07" Or
                                RECID = "08" Or
                                RECID = "10" Or
                                RECID = "11" Then

                    CurRec += 1
                    'レコードごとに初期化
                    For col As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        ' Resets all 201 fields, so indexes 7 and 71 to 200 stay "".
                        JISYFDW2(col, CurRec + RecStep) = ""
                    Next

                    buffRec = PadNameField(buffRec, System.Text.Encoding.GetEncoding(932))
                    JISYFDW2(0, CurRec + RecStep) = buffRec.Substring(0, 2).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   'データ区分
                    JISYFDW2(1, CurRec + RecStep) = buffRec.Substring(2, 2).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '処理区分
                    JISYFDW2(2, CurRec + RecStep) = buffRec.Substring(4, 3).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '運行番号
                    JISYFDW2(3, CurRec + RecStep) = buffRec.Substring(7, 2).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   'Record区分
                    JISYFDW2(4, CurRec + RecStep) = buffRec.Substring(9, 6).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '伝送年月日
                    JISYFDW2(5, CurRec + RecStep) = buffRec.Substring(15, 1).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '変換区分
                    JISYFDW2(6, CurRec + RecStep) = buffRec.Substring(16, 84).TrimEnd(Nothing).Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")   '予備１　／／項目ここから保有燃料・・・が８４バイト
                    JISYFDW2(8, CurRec + RecStep) = buffRec.Substring(100, 10).TrimEnd(Nothing)     '航空機航行距離
                    JISYFDW2(9, CurRec + RecStep) = buffRec.Substring(110, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＨＯＵ)
                    JISYFDW2(10, CurRec + RecStep) = buffRec.Substring(123, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＮＵ)
                    JISYFDW2(11, CurRec + RecStep) = buffRec.Substring(136, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＡＩＬＲＯＮ)
                    JISYFDW2(12, CurRec + RecStep) = buffRec.Substring(149, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｎ１)
                    JISYFDW2(13, CurRec + RecStep) = buffRec.Substring(162, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｎ２)
                    JISYFDW2(14, CurRec + RecStep) = buffRec.Substring(175, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｎ３)
                    JISYFDW2(15, CurRec + RecStep) = buffRec.Substring(188, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　ＴＧＴ)
                    JISYFDW2(16, CurRec + RecStep) = buffRec.Substring(201, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｐ３)
                    ' In this layout the 10-wide fields start at 100, 214, 328, 442, 556, 670 and
                    ' 784.
                    JISYFDW2(17, CurRec + RecStep) = buffRec.Substring(214, 10).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ１　Ｐ２)
                    JISYFDW2(18, CurRec + RecStep) = buffRec.Substring(224, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（大気温度　ＮＵ)
                    JISYFDW2(19, CurRec + RecStep) = buffRec.Substring(237, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｎ１)
                    JISYFDW2(20, CurRec + RecStep) = buffRec.Substring(250, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｎ２)
                    JISYFDW2(21, CurRec + RecStep) = buffRec.Substring(263, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｎ３)
                    JISYFDW2(22, CurRec + RecStep) = buffRec.Substring(276, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　ＴＧＴ)
                    JISYFDW2(23, CurRec + RecStep) = buffRec.Substring(289, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｐ３)
                    JISYFDW2(24, CurRec + RecStep) = buffRec.Substring(302, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ２　Ｐ２)
                    JISYFDW2(25, CurRec + RecStep) = buffRec.Substring(315, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　Ｎ１)
                    JISYFDW2(26, CurRec + RecStep) = buffRec.Substring(328, 10).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　Ｎ２)
                    JISYFDW2(27, CurRec + RecStep) = buffRec.Substring(338, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　Ｎ３)
                    JISYFDW2(28, CurRec + RecStep) = buffRec.Substring(351, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　ＴＧＴ)
                    JISYFDW2(29, CurRec + RecStep) = buffRec.Substring(364, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　Ｐ３)
                    JISYFDW2(30, CurRec + RecStep) = buffRec.Substring(377, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ３　Ｐ２)
                    JISYFDW2(31, CurRec + RecStep) = buffRec.Substring(390, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ４　Ｎ１)
                    JISYFDW2(32, CurRec + RecStep) = buffRec.Substring(403, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ４　Ｎ２)
                    JISYFDW2(33, CurRec + RecStep) = buffRec.Substring(416, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ４　Ｎ３)
                    JISYFDW2(34, CurRec + RecStep) = buffRec.Substring(429, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ４　ＴＧＴ)
                    JISYFDW2(35, CurRec + RecStep) = buffRec.Substring(442, 10).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ４　Ｐ３)
                    JISYFDW2(36, CurRec + RecStep) = buffRec.Substring(452, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（ＥＮＧ４　Ｐ２)
                    JISYFDW2(37, CurRec + RecStep) = buffRec.Substring(465, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（大気圧力　Ｐ２)
                    JISYFDW2(38, CurRec + RecStep) = buffRec.Substring(478, 13).TrimEnd(Nothing)     'ＰＴＴ　デ－タ（大気圧力　Ｐａ)
                    JISYFDW2(39, CurRec + RecStep) = buffRec.Substring(491, 13).TrimEnd(Nothing)     '垂直（Ｚ）方向　（最大値）
                    JISYFDW2(40, CurRec + RecStep) = buffRec.Substring(504, 13).TrimEnd(Nothing)     '垂直（Ｚ）方向　（最小値）
                    JISYFDW2(41, CurRec + RecStep) = buffRec.Substring(517, 13).TrimEnd(Nothing)     '横（Ｙ）方向　（最大値）
                    JISYFDW2(42, CurRec + RecStep) = buffRec.Substring(530, 13).TrimEnd(Nothing)     '横（Ｙ）方向　（最小値）
                    JISYFDW2(43, CurRec + RecStep) = buffRec.Substring(543, 13).TrimEnd(Nothing)     '前後（Ｘ）方向　（最大値）
                    JISYFDW2(44, CurRec + RecStep) = buffRec.Substring(556, 10).TrimEnd(Nothing)     '前後（Ｘ）方向　（最小値）
                    JISYFDW2(45, CurRec + RecStep) = buffRec.Substring(566, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ１）（最大値）
                    JISYFDW2(46, CurRec + RecStep) = buffRec.Substring(579, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ１）（最小値）
                    JISYFDW2(47, CurRec + RecStep) = buffRec.Substring(592, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ２）（最大値）
                    JISYFDW2(48, CurRec + RecStep) = buffRec.Substring(605, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ２）（最小値）
                    JISYFDW2(49, CurRec + RecStep) = buffRec.Substring(618, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ３）（最大値）
                    JISYFDW2(50, CurRec + RecStep) = buffRec.Substring(631, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ３）（最小値）
                    JISYFDW2(51, CurRec + RecStep) = buffRec.Substring(644, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ４）（最大値）
                    JISYFDW2(52, CurRec + RecStep) = buffRec.Substring(657, 13).TrimEnd(Nothing)     'ＥＧＴ（ＥＮＧ４）（最小値）
                    JISYFDW2(53, CurRec + RecStep) = buffRec.Substring(670, 10).TrimEnd(Nothing)     '大気温度　（最大値）
                    JISYFDW2(54, CurRec + RecStep) = buffRec.Substring(680, 13).TrimEnd(Nothing)     '大気温度　（最小値）
                    JISYFDW2(55, CurRec + RecStep) = buffRec.Substring(693, 13).TrimEnd(Nothing)     'ＥＮＧ１　Ｎ１　（最大値）
                    JISYFDW2(56, CurRec + RecStep) = buffRec.Substring(706, 13).TrimEnd(Nothing)     'ＥＮＧ１　Ｎ１　（最小値）
                    JISYFDW2(57, CurRec + RecStep) = buffRec.Substring(719, 13).TrimEnd(Nothing)     'ＥＮＧ１　Ｎ２　（最大値）
                    JISYFDW2(58, CurRec + RecStep) = buffRec.Substring(732, 13).TrimEnd(Nothing)     'ＥＮＧ１　Ｎ２　（最小値）
                    JISYFDW2(59, CurRec + RecStep) = buffRec.Substring(745, 13).TrimEnd(Nothing)     'ＥＮＧ１　Ｎ３　（最大値）
                    JISYFDW2(60, CurRec + RecStep) = buffRec.Substring(758, 13).TrimEnd(Nothing)     'ＥＮＧ１　Ｎ３　（最小値）
                    JISYFDW2(61, CurRec + RecStep) = buffRec.Substring(771, 13).TrimEnd(Nothing)     'ＥＮＧ２　Ｎ１　（最大値）
                    JISYFDW2(62, CurRec + RecStep) = buffRec.Substring(784, 10).TrimEnd(Nothing)     'ＥＮＧ２　Ｎ１　（最小値）
                    JISYFDW2(63, CurRec + RecStep) = buffRec.Substring(794, 13).TrimEnd(Nothing)     'ＥＮＧ２　Ｎ２　（最大値）
                    JISYFDW2(64, CurRec + RecStep) = buffRec.Substring(807, 13).TrimEnd(Nothing)     'ＥＮＧ２　Ｎ２　（最小値）
                    JISYFDW2(65, CurRec + RecStep) = buffRec.Substring(820, 13).TrimEnd(Nothing)     'ＥＮＧ２　Ｎ３　（最大値）
                    JISYFDW2(66, CurRec + RecStep) = buffRec.Substring(833, 13).TrimEnd(Nothing)     'ＥＮＧ２　Ｎ３　（最小値）
                    JISYFDW2(67, CurRec + RecStep) = buffRec.Substring(846, 13).TrimEnd(Nothing)     'ＥＮＧ３　Ｎ１　（最大値）
                    JISYFDW2(68, CurRec + RecStep) = buffRec.Substring(859, 13).TrimEnd(Nothing)     'ＥＮＧ３　Ｎ１　（最小値）
                    JISYFDW2(69, CurRec + RecStep) = buffRec.Substring(872, 13).TrimEnd(Nothing)     'ＥＮＧ３　Ｎ２　（最大値）
                    ' A matching line must reach at least 885 + 13 = 898 characters, or the Catch
                    ' returns False and puts the table back as it was before the call.
                    JISYFDW2(70, CurRec + RecStep) = buffRec.Substring(885, 13).TrimEnd(Nothing)     'ＥＮＧ３　Ｎ２　（最小値）

                End If
            Next

            ' True only if at least one row was written before the scan stopped.
            If CurRec >= 0 Then
                ret = True
            End If

            Exit Try
        Catch ex As Exception
            ' Errors are not rethrown, and a failure after the resize puts the table back as it was.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ret = False
        Finally
        End Try

        Return ret
    End Function

End Class
