' Loads fixed-width insurer records from a Shift JIS text file into the shared two-dimensional
' string array JISY01W1, then writes the loaded rows to table JISY01 as update-or-insert
' statements. DJIY01001 fills the array, and DJIY01002 reads it, so DJIY01001 must run first. The
' first index of the array is a column slot from 0 to 200 and the second is a record row. Repeated
' loads append after the rows already present, and a row whose column 0 is Nothing or "" ends the
' data for both methods. DJIY01002 builds each SQL statement by string concatenation and runs it
' through dbj.ExecuteSql5.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Parses gFILE into JISY01W1, one row per line up to the first empty line. It returns True
    ''' only when at least one record was stored. It returns False if the file is missing, if it has
    ''' no records, or if any step throws; on a throw the array is restored to its earlier shape.
    ''' </summary>
    Public Function DJIY01001(ByVal gFILE As String) As Boolean
        'FILEﾅｲﾖｳ ｸﾘｺｼ
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            ' A missing file returns before anything is read or resized, so JISY01W1 is untouched.
            If File.Exists(gFILE) = False Then
                Return False
            End If

            Dim wTXTRecord() As String = Nothing    'ﾃｷｽﾄﾚｺｰﾄﾞ
            Dim wLine As String = ""                '99

            'Encoding を Shift JISに設定
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            'ﾃｷｽﾄの読み込み
            Dim sr As System.IO.StreamReader = New System.IO.StreamReader(gFILE, enc)
            ' The whole file is read at once, then split into lines.
            Dim strAll As String = sr.ReadToEnd()

            Dim wMax As Integer = 0
            Dim wCount As Integer = -1

            ' The reader is closed before parsing, so the file is no longer held open while the
            ' array is filled.
            sr.Close()
            'すべて改行で分割する
            wTXTRecord = Split(strAll, vbCrLf)

            ' The array is first created here with one row per split line. For example,
            ' "A\r\nB\r\n" splits into three elements (A, B and a trailing empty one), which gives
            ' three rows.
            If JISY01W1 Is Nothing Then
                ReDim JISY01W1(200, wTXTRecord.Length - 1)
                wKEEP = -1
                wMax = 0
            Else
                wMax = 0
                ' Counts the leading filled rows by checking column 0 only. The new records start
                ' at that row and overwrite any empty rows that follow it.
                Do While wMax < JISY01W1.GetLength(1) AndAlso JISY01W1(0, wMax) IsNot Nothing AndAlso JISY01W1(0, wMax) <> ""
                    wMax += 1
                Loop
                ' ReDim Preserve may only change the last dimension, which is why rows are the
                ' second index. The array grows by the number of split lines, so for 5 existing
                ' rows, 3 of them filled, and 4 lines, the array becomes 9 rows and the new
                ' records land at rows 3, 4 and 5.
                ReDim Preserve JISY01W1(200, JISY01W1.GetLength(1) + wTXTRecord.Length - 1)
                ' wKEEP is set only after the resize succeeds, so the catch block knows which
                ' shape to restore.
                wKEEP = wMax
            End If

            'JISY01W1へのセット
            For INP_LOOP As Integer = 0 To wTXTRecord.Length - 1
                'ファイルから読み込んだレコードに空白しかなかった場合
                'ループを抜ける
                '(Exce接続で空白以降にも存在する可能性があるため)
                If wTXTRecord(INP_LOOP) = "" Then
                    ' The trailing empty element left by a final CRLF also stops the loop here. A
                    ' blank line inside the file therefore drops every record after it.
                    Exit For
                End If

                '一行を99で分けて（）に入れる
                wLine = wTXTRecord(INP_LOOP)
                ' wCount is the zero-based index of the record within this file, and wCount + wMax
                ' is its row in the array.
                wCount += 1

                'まずクリア
                For wCol As Integer = 0 To JISY01W1.GetLength(0) - 1
                    ' All 201 slots are reset to "" first. Columns the record does not fill end up
                    ' empty rather than Nothing, and values left from an earlier load in the same
                    ' row are cleared.
                    JISY01W1(wCol, wCount + wMax) = ""
                Next

                ' The character offsets below apply to the string PadNameField returns, not to the
                ' raw line.
                wLine = PadNameField(wLine, enc)
                ' Each field is a fixed slice with trailing spaces trimmed. Commas, single quotes,
                ' semicolons and double quotes are removed so that field text cannot bring those
                ' characters into the SQL that DJIY01002 builds. For example, a slice "1,234 "
                ' becomes "1234".
                JISY01W1(0, wCount + wMax) = wLine.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                '年度
                JISY01W1(1, wCount + wMax) = wLine.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                '表番号
                JISY01W1(2, wCount + wMax) = wLine.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                '保険者番号
                JISY01W1(3, wCount + wMax) = wLine.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                '年度内管理N
                JISY01W1(4, wCount + wMax) = wLine.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")                '旧保険者N
                JISY01W1(5, wCount + wMax) = wLine.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")               '保険者種別
                ' This slice is 84 characters wide, the widest in the record; every later offset
                ' assumes that width.
                JISY01W1(6, wCount + wMax) = wLine.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")              '保険者名
                JISY01W1(7, wCount + wMax) = wLine.Substring(100, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")             '経過割合
                JISY01W1(8, wCount + wMax) = wLine.Substring(106, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")            '財源調整特例交付金（％）
                JISY01W1(9, wCount + wMax) = wLine.Substring(119, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")            '全国特定教育・保育施設及び地域型保育給付費負担金（％）
                ' Array slots are not contiguous: 10, 13 to 15, 17 and others are skipped and keep
                ' "". DJIY01002 reads the same slot numbers, so both methods must change together.
                JISY01W1(11, wCount + wMax) = wLine.Substring(132, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")            '入力フラグ
                JISY01W1(12, wCount + wMax) = wLine.Substring(134, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '財政安定化活用交付金繰出(%)
                JISY01W1(16, wCount + wMax) = wLine.Substring(147, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '保険者機能強化推進交付金（％）
                JISY01W1(18, wCount + wMax) = wLine.Substring(160, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '保険者努力支援交付金繰出（％）
                JISY01W1(21, wCount + wMax) = wLine.Substring(173, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")            '医療給付費割合（％）
                JISY01W1(23, wCount + wMax) = wLine.Substring(174, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '国（給付費）（千円）
                JISY01W1(25, wCount + wMax) = wLine.Substring(187, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '都道府県（給付費）（千円）
                JISY01W1(31, wCount + wMax) = wLine.Substring(200, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '普通調整交付金（千円）
                JISY01W1(33, wCount + wMax) = wLine.Substring(213, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '特別調整交付金（千円）
                JISY01W1(34, wCount + wMax) = wLine.Substring(226, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '特定財政調整交付金率(%)
                JISY01W1(36, wCount + wMax) = wLine.Substring(239, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '財政安定化支援事業費交付金（千円）
                JISY01W1(37, wCount + wMax) = wLine.Substring(252, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '財政安定化支援基金（国）
                JISY01W1(38, wCount + wMax) = wLine.Substring(265, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '財政安定化支援基金（国）
                JISY01W1(39, wCount + wMax) = wLine.Substring(278, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '高額医療費負担金（千円）
                JISY01W1(40, wCount + wMax) = wLine.Substring(291, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '出産育児一時金等補助金（千円）
                JISY01W1(41, wCount + wMax) = wLine.Substring(304, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '普通調整交付金（準備金残高）（千円）
                JISY01W1(42, wCount + wMax) = wLine.Substring(317, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '特別調整交付金（当該年度発生額分）（千円
                JISY01W1(43, wCount + wMax) = wLine.Substring(330, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '特別調整交付金（過年度発生額分）（千円）
                JISY01W1(44, wCount + wMax) = wLine.Substring(343, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '都道府県繰入金(高額医療費負担金に対する繰入金①)
                ' Slot 87 is filled out of sequence here, between slots 44 and 45. DJIY01002
                ' writes it to J0066 in the same position.
                JISY01W1(87, wCount + wMax) = wLine.Substring(356, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '都道府県繰入金(国庫補助金等特別調整対象交付金の繰入金③)　
                JISY01W1(45, wCount + wMax) = wLine.Substring(369, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '都道府県繰入金(高額医療費負担金①の選定基準外)　
                JISY01W1(46, wCount + wMax) = wLine.Substring(382, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '都道府県繰入金(調整対象基準額を超える収入額①)　
                JISY01W1(47, wCount + wMax) = wLine.Substring(395, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '都道府県繰入金(出産育児一時金等補助金繰入金②)　
                JISY01W1(48, wCount + wMax) = wLine.Substring(408, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '都道府県繰入金　うち特別調整交付金（再掲）
                JISY01W1(50, wCount + wMax) = wLine.Substring(421, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '市町村繰入金　法定（①×法定繰入金率）
                JISY01W1(51, wCount + wMax) = wLine.Substring(434, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '市町村繰入金　特別（19-21）
                JISY01W1(52, wCount + wMax) = wLine.Substring(447, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '市町村繰入金（介護納付金に係る決算補填等目的の法定外一般会計繰入）
                JISY01W1(53, wCount + wMax) = wLine.Substring(460, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '市町村繰入金（保険料の負担緩和を図ることを目的とした法定外一般会計繰入）
                JISY01W1(54, wCount + wMax) = wLine.Substring(473, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '市町村繰入金（財政安定化基金拠出金への繰入以外の理由による法定外一般会計繰入）
                JISY01W1(55, wCount + wMax) = wLine.Substring(486, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '市町村繰入金　特別調整交付金（①×18/100）
                JISY01W1(56, wCount + wMax) = wLine.Substring(499, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '市町村繰入金（非該当者に係る財政安定化基金拠出金の返納金に充てるための法定外一般会計繰入）
                JISY01W1(57, wCount + wMax) = wLine.Substring(512, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '市町村繰入金　　の　うち　保険者機能強化推進交付金等
                JISY01W1(58, wCount + wMax) = wLine.Substring(525, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '市町村繰入金(②のうち低所得者の保険料軽減分)
                JISY01W1(62, wCount + wMax) = wLine.Substring(538, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '特別対策補助金（円）[後期高齢者交付金のみ]
                JISY01W1(64, wCount + wMax) = wLine.Substring(551, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '介護給付費（千円）
                JISY01W1(65, wCount + wMax) = wLine.Substring(564, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '介護予防・日常生活支援総合事業（千円）
                JISY01W1(66, wCount + wMax) = wLine.Substring(577, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '保険給付費（国）
                JISY01W1(67, wCount + wMax) = wLine.Substring(590, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '保険給付費（都道府県）
                JISY01W1(68, wCount + wMax) = wLine.Substring(603, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '保険給付費（市町村）
                JISY01W1(69, wCount + wMax) = wLine.Substring(616, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")            '保険給付費（市町村）入力フラグ
                JISY01W1(70, wCount + wMax) = wLine.Substring(618, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '地域支援事業費（国）
                JISY01W1(71, wCount + wMax) = wLine.Substring(631, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '地域支援事業費（都道府県）
                ' Slot 73 is a one-character flag at offset 644, unlike the two-character flag in
                ' slot 69.
                JISY01W1(73, wCount + wMax) = wLine.Substring(644, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")            '地域支援事業費（市町村）入力フラグ
                JISY01W1(74, wCount + wMax) = wLine.Substring(645, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '地域支援事業費（市町村）
                JISY01W1(75, wCount + wMax) = wLine.Substring(658, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '被保険者数（３月末時点の住民基本台帳該当者数）
                JISY01W1(76, wCount + wMax) = wLine.Substring(671, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '１号被保険者数（３月末時点の住民基本台帳該当者数）
                JISY01W1(77, wCount + wMax) = wLine.Substring(684, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '特別高齢者保険料平均額（年額）
                JISY01W1(78, wCount + wMax) = wLine.Substring(697, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '全国の被保険者数
                JISY01W1(79, wCount + wMax) = wLine.Substring(710, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '全国の１号被保険者数
                JISY01W1(80, wCount + wMax) = wLine.Substring(723, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '全国の特別高額保険料の平均額（年額）
                JISY01W1(85, wCount + wMax) = wLine.Substring(736, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")            '審査支払機関番号
                JISY01W1(88, wCount + wMax) = wLine.Substring(739, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '償還給付（再掲）（千円）
                JISY01W1(89, wCount + wMax) = wLine.Substring(752, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '公費負担医療（再掲）（千円）
                JISY01W1(90, wCount + wMax) = wLine.Substring(765, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '二次予防事業費
                JISY01W1(91, wCount + wMax) = wLine.Substring(778, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")           '介護作業療法士
                ' The last slice ends at offset 792, so a shorter string makes Substring throw,
                ' and the catch block undoes the whole load.
                JISY01W1(86, wCount + wMax) = wLine.Substring(791, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "")            '衛生材料等を介護給付費の対象とした場合における控除金額（千円）

            Next

            ' When no record was stored, control falls past this check and the function returns
            ' the Boolean default, False. The array keeps the extra empty rows added above.
            If wCount >= 0 Then
                Return True
            End If

        Catch ex As Exception
            ' The array was created by this call, so it is discarded entirely.
            If wKEEP = -1 Then
                JISY01W1 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Shrinks back to the wKEEP leading filled rows and removes the rows this call
                ' added. With wKEEP = 0 the upper bound is -1, which leaves zero rows. Any empty
                ' rows that existed before the call are trimmed as well. When wKEEP is still -2,
                ' the failure happened before the resize and the array is left as it was.
                ReDim Preserve JISY01W1(200, wKEEP - 1)
            End If
            Return False

        Finally

        End Try

    End Function
    ''' <summary>
    ''' Saves each filled row of JISY01W1 whose year falls inside the given range and passes the
    ''' ワーク有 check. It tries an UPDATE keyed on CHKKEY and falls back to an INSERT when the update
    ''' result is zero or less. It returns False only when nothing was loaded, and errors are
    ''' rethrown with the method name prefixed.
    ''' </summary>
    Public Function DJIY01002(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        'ｾｰﾌﾞ
        Try
            ' DJIY01001 must have loaded data first; without it there is nothing to save.
            If JISY01W1 Is Nothing Then
                Return False
            End If

            Dim strSQL As String = ""
            Dim wRESULT As Integer
            For wINP_LOOP As Integer = 0 To JISY01W1.GetLength(1) - 1
                ' As in DJIY01001, an empty column 0 marks the end of the loaded rows.
                If JISY01W1(0, wINP_LOOP) Is Nothing OrElse JISY01W1(0, wINP_LOOP) = "" Then
                    Exit For
                End If
                ' The two-digit year is offset by 2000 and padded to a January 1 date string. For
                ' example, "30" gives 30 + 2000 = 2030 and "20300101". Val of non-numeric text is
                ' 0, which gives "20000101".
                Dim wDATE As String = (Val(JISY01W1(0, wINP_LOOP)) + 2000).ToString("0000") & "0101"

                ' With Option Strict Off the parsed DateTime is converted back into the String
                ' wDATE. The text therefore follows the current culture's date format, and that
                ' text is what is stored in NENDO.
                wDATE = DateTime.Parse(wDATE.Substring(0, 4) & "/" & wDATE.Substring(4, 2) & "/" & wDATE.Substring(6, 2))

                ' This is a text comparison, not a date comparison, so g開始年度 and g終了年度 must be in
                ' the same text format as wDATE. Because And is used rather than AndAlso, both
                ' sides are always evaluated.
                If wDATE >= g開始年度 And wDATE <= g終了年度 Then

                    Dim W更新後都道府県 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The branch number is fixed at "00", so each key ends in 00.
                    Dim W更新後枝番 As String = "00"
                    ' Builds the 17-character row key from year, six zeros, prefecture code,
                    ' three-digit insurer number and branch. For example, year 2030, prefecture
                    ' "13" and insurer "5" give "2030" & "000000" & "13" & "005" & "00" =
                    ' "20300000001300500". This assumes a two-character prefecture code.
                    Dim wCHKKEY As String = DateTime.Parse(wDATE).ToString("yyyy") & "000000" & W更新後都道府県 & Val(JISY01W1(2, wINP_LOOP)).ToString("000") & Integer.Parse(W更新後枝番).ToString("00")

                    ' Only rows for which ワーク有 returns True for this insurer number, under the
                    ' condition TCD equal to the given prefecture and SEL=1, are written. All
                    ' other rows are skipped silently.
                    If ワーク有(JISY01W1(2, wINP_LOOP), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then

                        'SQL ｾｯﾄ
                        'UPD
                        strSQL = ""
                        ' Values are spliced directly into the SQL text. Numeric columns are
                        ' unquoted, so each of their fields must hold a numeric literal; an empty
                        ' field produces invalid SQL, and the resulting exception ends the loop.
                        strSQL += "UPDATE JISY01"
                        strSQL += "   SET "
                        strSQL += "NENDO = '" & wDATE & "'"
                        strSQL += ",TUKI = null"
                        strSQL += ",TCD = " & W更新後都道府県
                        strSQL += ",HCD = " & Val(JISY01W1(2, wINP_LOOP)).ToString("000")
                        strSQL += ",DIV = 00"
                        strSQL += ",CHKKEY = '" & wCHKKEY & "'"
                        strSQL += ",J0021 = " & JISY01W1(8, wINP_LOOP)         '財源調整特例交付金（％）
                        strSQL += ",J0022 = " & JISY01W1(9, wINP_LOOP)         '全国特定教育・保育施設及び地域型保育給付費負担金（％）
                        ' The flag columns J0023_A and J0132 are quoted as text, while J0136 below
                        ' is written unquoted.
                        strSQL += ",J0023_A = '" & JISY01W1(11, wINP_LOOP) & "'"           '入力フラグ
                        strSQL += ",J0024 = " & JISY01W1(12, wINP_LOOP)        '財政安定化活用交付金繰出(%)
                        strSQL += ",J0031 = " & JISY01W1(16, wINP_LOOP)        '保険者機能強化推進交付金（％）
                        strSQL += ",J0032_A = " & JISY01W1(18, wINP_LOOP)      '保険者努力支援交付金繰出（％）
                        ' Substring(0, 1) throws if slot 21 is empty, and that aborts the save.
                        strSQL += ",J0034 = " & JISY01W1(21, wINP_LOOP).Substring(0, 1)           '医療給付費割合（％）
                        strSQL += ",J0035_A = " & JISY01W1(23, wINP_LOOP)      '国（給付費）（千円）
                        strSQL += ",J0036_A = " & JISY01W1(25, wINP_LOOP)      '都道府県（給付費）（千円）
                        strSQL += ",J0041_A = " & JISY01W1(31, wINP_LOOP)      '普通調整交付金（千円）
                        strSQL += ",J0042_A = " & JISY01W1(33, wINP_LOOP)      '特別調整交付金（千円）
                        strSQL += ",J0043 = " & JISY01W1(34, wINP_LOOP)        '特定財政調整交付金率(%)
                        strSQL += ",J0051 = " & JISY01W1(36, wINP_LOOP)        '財政安定化支援事業費交付金（千円）
                        strSQL += ",J0052 = " & JISY01W1(37, wINP_LOOP)        '財政安定化支援基金（国）
                        strSQL += ",J0053 = " & JISY01W1(38, wINP_LOOP)        '財政安定化支援基金（国）
                        strSQL += ",J0054 = " & JISY01W1(39, wINP_LOOP)        '高額医療費負担金（千円）
                        strSQL += ",J0061 = " & JISY01W1(40, wINP_LOOP)        '出産育児一時金等補助金（千円）
                        strSQL += ",J0062 = " & JISY01W1(41, wINP_LOOP)        '普通調整交付金（準備金残高）（千円）
                        strSQL += ",J0063 = " & JISY01W1(42, wINP_LOOP)        '特別調整交付金（当該年度発生額分）（千円
                        strSQL += ",J0064 = " & JISY01W1(43, wINP_LOOP)        '特別調整交付金（過年度発生額分）（千円）
                        strSQL += ",J0065 = " & JISY01W1(44, wINP_LOOP)        '都道府県繰入金(高額医療費負担金に対する繰入金①)
                        strSQL += ",J0066 = " & JISY01W1(87, wINP_LOOP)        '都道府県繰入金(国庫補助金等特別調整対象交付金の繰入金③)　
                        strSQL += ",J0071 = " & JISY01W1(45, wINP_LOOP)        '都道府県繰入金(高額医療費負担金①の選定基準外)　
                        strSQL += ",J0072 = " & JISY01W1(46, wINP_LOOP)        '都道府県繰入金(調整対象基準額を超える収入額①)　
                        strSQL += ",J0073 = " & JISY01W1(47, wINP_LOOP)        '都道府県繰入金(出産育児一時金等補助金繰入金②)　
                        strSQL += ",J0074 = " & JISY01W1(48, wINP_LOOP)        '都道府県繰入金　うち特別調整交付金（再掲）
                        strSQL += ",J0081 = " & JISY01W1(50, wINP_LOOP)        '市町村繰入金　法定（①×法定繰入金率）
                        strSQL += ",J0082 = " & JISY01W1(51, wINP_LOOP)        '市町村繰入金　特別（19-21）
                        strSQL += ",J0083 = " & JISY01W1(52, wINP_LOOP)        '市町村繰入金（介護納付金に係る決算補填等目的の法定外一般会計繰入）
                        strSQL += ",J0084 = " & JISY01W1(53, wINP_LOOP)        '市町村繰入金（保険料の負担緩和を図ることを目的とした法定外一般会計繰入）
                        strSQL += ",J0091 = " & JISY01W1(54, wINP_LOOP)        '市町村繰入金（財政安定化基金拠出金への繰入以外の理由による法定外一般会計繰入）
                        strSQL += ",J0092 = " & JISY01W1(55, wINP_LOOP)        '市町村繰入金　特別調整交付金（①×18/100）
                        strSQL += ",J0093 = " & JISY01W1(56, wINP_LOOP)        '市町村繰入金（非該当者に係る財政安定化基金拠出金の返納金に充てるための法定外一般会計繰入）
                        strSQL += ",J0094 = " & JISY01W1(57, wINP_LOOP)        '市町村繰入金　　の　うち　保険者機能強化推進交付金等
                        strSQL += ",J0101 = " & JISY01W1(58, wINP_LOOP)        '市町村繰入金(②のうち低所得者の保険料軽減分)
                        strSQL += ",J0111 = " & JISY01W1(62, wINP_LOOP)        '特別対策補助金（円）[後期高齢者交付金のみ]
                        strSQL += ",J0121 = " & JISY01W1(64, wINP_LOOP)        '介護給付費（千円）
                        strSQL += ",J0122 = " & JISY01W1(65, wINP_LOOP)        '介護予防・日常生活支援総合事業（千円）
                        strSQL += ",J0123 = " & JISY01W1(66, wINP_LOOP)        '保険給付費（国）
                        strSQL += ",J0124 = " & JISY01W1(67, wINP_LOOP)        '保険給付費（都道府県）
                        strSQL += ",J0131 = " & JISY01W1(68, wINP_LOOP)        '保険給付費（市町村）
                        strSQL += ",J0132 = '" & JISY01W1(69, wINP_LOOP) & "'"            '保険給付費（市町村）入力フラグ
                        strSQL += ",J0133 = " & JISY01W1(70, wINP_LOOP)        '地域支援事業費（国）
                        strSQL += ",J0134 = " & JISY01W1(71, wINP_LOOP)        '地域支援事業費（都道府県）
                        strSQL += ",J0136 = " & JISY01W1(73, wINP_LOOP)        '地域支援事業費（市町村）入力フラグ
                        strSQL += ",J0137 = " & JISY01W1(74, wINP_LOOP)        '地域支援事業費（市町村）
                        strSQL += ",J0138 = " & JISY01W1(75, wINP_LOOP)        '被保険者数（３月末時点の住民基本台帳該当者数）
                        strSQL += ",J0139 = " & JISY01W1(76, wINP_LOOP)        '１号被保険者数（３月末時点の住民基本台帳該当者数）
                        strSQL += ",J0141 = " & JISY01W1(77, wINP_LOOP)        '特別高齢者保険料平均額（年額）
                        strSQL += ",J0142 = " & JISY01W1(78, wINP_LOOP)        '全国の被保険者数
                        strSQL += ",J0143 = " & JISY01W1(79, wINP_LOOP)        '全国の１号被保険者数
                        strSQL += ",J0144 = " & JISY01W1(80, wINP_LOOP)        '全国の特別高額保険料の平均額（年額）
                        ' Val with format "000" turns an empty or non-numeric field into "000"
                        ' instead of leaving a gap in the SQL.
                        strSQL += ",J0160 = " & Val(JISY01W1(85, wINP_LOOP)).ToString("000")                   '審査支払機関番号
                        strSQL += ",J0171 = " & JISY01W1(88, wINP_LOOP)        '償還給付（再掲）（千円）
                        strSQL += ",J0172 = " & JISY01W1(89, wINP_LOOP)        '公費負担医療（再掲）（千円）
                        strSQL += ",J0173 = " & JISY01W1(90, wINP_LOOP)        '二次予防事業費
                        strSQL += ",J0174 = " & JISY01W1(91, wINP_LOOP)        '介護作業療法士
                        ' Val with format "0" turns an empty field into 0, so this column never
                        ' gets an empty value.
                        strSQL += ",J0901 = " & Val(JISY01W1(86, wINP_LOOP)).ToString("0")        '衛生材料等を介護給付費の対象とした場合における控除金額（千円）
                        ' Every saved row is written with SEL = 0, while the ワーク有 condition above
                        ' looks for SEL=1 in 保険者マスタ.
                        strSQL += ",SEL = 0"
                        ' The current date is written in the current culture's text format.
                        strSQL += ",CDATE = '" & DateTime.Today & "'"
                        strSQL += " WHERE "
                        ' CHKKEY alone identifies the row to update.
                        strSQL += "CHKKEY = '" & wCHKKEY & "'"

                        ' The result of the UPDATE decides whether an INSERT follows.
                        wRESULT = dbj.ExecuteSql5(strSQL)

                        ' When the result is zero or less, no row with this key was updated, so
                        ' the same values are inserted as a new row.
                        If wRESULT <= 0 Then
                            'INS
                            strSQL = ""
                            strSQL += "Insert Into JISY01"
                            strSQL += "  ("
                            strSQL += "NENDO"
                            strSQL += ",TUKI"
                            strSQL += ",TCD"
                            strSQL += ",HCD"
                            strSQL += ",DIV"
                            strSQL += ",CHKKEY"
                            strSQL += ",J0021"
                            strSQL += ",J0022"
                            strSQL += ",J0023_A"
                            strSQL += ",J0024"
                            strSQL += ",J0031"
                            strSQL += ",J0032_A"
                            strSQL += ",J0034"
                            strSQL += ",J0035_A"
                            strSQL += ",J0036_A"
                            strSQL += ",J0041_A"
                            strSQL += ",J0042_A"
                            strSQL += ",J0043"
                            strSQL += ",J0051"
                            strSQL += ",J0052"
                            strSQL += ",J0053"
                            strSQL += ",J0054"
                            strSQL += ",J0061"
                            strSQL += ",J0062"
                            strSQL += ",J0063"
                            strSQL += ",J0064"
                            strSQL += ",J0065"
                            strSQL += ",J0066"
                            strSQL += ",J0071"
                            strSQL += ",J0072"
                            strSQL += ",J0073"
                            strSQL += ",J0074"
                            strSQL += ",J0081"
                            strSQL += ",J0082"
                            strSQL += ",J0083"
                            strSQL += ",J0084"
                            strSQL += ",J0091"
                            strSQL += ",J0092"
                            strSQL += ",J0093"
                            strSQL += ",J0094"
                            strSQL += ",J0101"
                            strSQL += ",J0111"
                            strSQL += ",J0121"
                            strSQL += ",J0122"
                            strSQL += ",J0123"
                            strSQL += ",J0124"
                            strSQL += ",J0131"
                            strSQL += ",J0132"
                            strSQL += ",J0133"
                            strSQL += ",J0134"
                            strSQL += ",J0136"
                            strSQL += ",J0137"
                            strSQL += ",J0138"
                            strSQL += ",J0139"
                            strSQL += ",J0141"
                            strSQL += ",J0142"
                            strSQL += ",J0143"
                            strSQL += ",J0144"
                            strSQL += ",J0160"
                            strSQL += ",J0171"
                            strSQL += ",J0172"
                            strSQL += ",J0173"
                            strSQL += ",J0174"
                            strSQL += ",J0901"
                            strSQL += ",SEL"
                            strSQL += ",CDATE"
                            strSQL += ") Values  ("
                            ' The value order here must match the column list above one for one;
                            ' adding a column means adding it to the UPDATE, the column list and
                            ' this list.
                            strSQL += " '" & wDATE & "'"
                            strSQL += ", null"
                            strSQL += "," & W更新後都道府県
                            strSQL += "," & Val(JISY01W1(2, wINP_LOOP)).ToString("000")
                            strSQL += "," & "00"
                            strSQL += ",'" & wCHKKEY & "'"
                            strSQL += "," & JISY01W1(8, wINP_LOOP)         '財源調整特例交付金（％）
                            strSQL += "," & JISY01W1(9, wINP_LOOP)         '全国特定教育・保育施設及び地域型保育給付費負担金（％）
                            strSQL += ", '" & JISY01W1(11, wINP_LOOP) & "'"           '入力フラグ
                            strSQL += "," & JISY01W1(12, wINP_LOOP)        '財政安定化活用交付金繰出(%)
                            strSQL += "," & JISY01W1(16, wINP_LOOP)        '保険者機能強化推進交付金（％）
                            strSQL += "," & JISY01W1(18, wINP_LOOP)        '保険者努力支援交付金繰出（％）
                            strSQL += "," & JISY01W1(21, wINP_LOOP).Substring(0, 1)           '医療給付費割合（％）
                            strSQL += "," & JISY01W1(23, wINP_LOOP)        '国（給付費）（千円）
                            strSQL += "," & JISY01W1(25, wINP_LOOP)        '都道府県（給付費）（千円）
                            strSQL += "," & JISY01W1(31, wINP_LOOP)        '普通調整交付金（千円）
                            strSQL += "," & JISY01W1(33, wINP_LOOP)        '特別調整交付金（千円）
                            strSQL += "," & JISY01W1(34, wINP_LOOP)        '特定財政調整交付金率(%)
                            strSQL += "," & JISY01W1(36, wINP_LOOP)        '財政安定化支援事業費交付金（千円）
                            strSQL += "," & JISY01W1(37, wINP_LOOP)        '財政安定化支援基金（国）
                            strSQL += "," & JISY01W1(38, wINP_LOOP)        '財政安定化支援基金（国）
                            strSQL += "," & JISY01W1(39, wINP_LOOP)        '高額医療費負担金（千円）
                            strSQL += "," & JISY01W1(40, wINP_LOOP)        '出産育児一時金等補助金（千円）
                            strSQL += "," & JISY01W1(41, wINP_LOOP)        '普通調整交付金（準備金残高）（千円）
                            strSQL += "," & JISY01W1(42, wINP_LOOP)        '特別調整交付金（当該年度発生額分）（千円
                            strSQL += "," & JISY01W1(43, wINP_LOOP)        '特別調整交付金（過年度発生額分）（千円）
                            strSQL += "," & JISY01W1(44, wINP_LOOP)        '都道府県繰入金(高額医療費負担金に対する繰入金①)
                            strSQL += "," & JISY01W1(87, wINP_LOOP)        '都道府県繰入金(国庫補助金等特別調整対象交付金の繰入金③)　
                            strSQL += "," & JISY01W1(45, wINP_LOOP)        '都道府県繰入金(高額医療費負担金①の選定基準外)　
                            strSQL += "," & JISY01W1(46, wINP_LOOP)        '都道府県繰入金(調整対象基準額を超える収入額①)　
                            strSQL += "," & JISY01W1(47, wINP_LOOP)        '都道府県繰入金(出産育児一時金等補助金繰入金②)　
                            strSQL += "," & JISY01W1(48, wINP_LOOP)        '都道府県繰入金　うち特別調整交付金（再掲）
                            strSQL += "," & JISY01W1(50, wINP_LOOP)        '市町村繰入金　法定（①×法定繰入金率）
                            strSQL += "," & JISY01W1(51, wINP_LOOP)        '市町村繰入金　特別（19-21）
                            strSQL += "," & JISY01W1(52, wINP_LOOP)        '市町村繰入金（介護納付金に係る決算補填等目的の法定外一般会計繰入）
                            strSQL += "," & JISY01W1(53, wINP_LOOP)        '市町村繰入金（保険料の負担緩和を図ることを目的とした法定外一般会計繰入）
                            strSQL += "," & JISY01W1(54, wINP_LOOP)        '市町村繰入金（財政安定化基金拠出金への繰入以外の理由による法定外一般会計繰入）
                            strSQL += "," & JISY01W1(55, wINP_LOOP)        '市町村繰入金　特別調整交付金（①×18/100）
                            strSQL += "," & JISY01W1(56, wINP_LOOP)        '市町村繰入金（非該当者に係る財政安定化基金拠出金の返納金に充てるための法定外一般会計繰入）
                            strSQL += "," & JISY01W1(57, wINP_LOOP)        '市町村繰入金　　の　うち　保険者機能強化推進交付金等
                            strSQL += "," & JISY01W1(58, wINP_LOOP)        '市町村繰入金(②のうち低所得者の保険料軽減分)
                            strSQL += "," & JISY01W1(62, wINP_LOOP)        '特別対策補助金（円）[後期高齢者交付金のみ]
                            strSQL += "," & JISY01W1(64, wINP_LOOP)        '介護給付費（千円）
                            strSQL += "," & JISY01W1(65, wINP_LOOP)        '介護予防・日常生活支援総合事業（千円）
                            strSQL += "," & JISY01W1(66, wINP_LOOP)        '保険給付費（国）
                            strSQL += "," & JISY01W1(67, wINP_LOOP)        '保険給付費（都道府県）
                            strSQL += "," & JISY01W1(68, wINP_LOOP)        '保険給付費（市町村）
                            strSQL += ", '" & JISY01W1(69, wINP_LOOP) & "'"            '保険給付費（市町村）入力フラグ
                            strSQL += "," & JISY01W1(70, wINP_LOOP)        '地域支援事業費（国）
                            strSQL += "," & JISY01W1(71, wINP_LOOP)        '地域支援事業費（都道府県）
                            strSQL += "," & JISY01W1(73, wINP_LOOP)        '地域支援事業費（市町村）入力フラグ
                            strSQL += "," & JISY01W1(74, wINP_LOOP)        '地域支援事業費（市町村）
                            strSQL += "," & JISY01W1(75, wINP_LOOP)        '被保険者数（３月末時点の住民基本台帳該当者数）
                            strSQL += "," & JISY01W1(76, wINP_LOOP)        '１号被保険者数（３月末時点の住民基本台帳該当者数）
                            strSQL += "," & JISY01W1(77, wINP_LOOP)        '特別高齢者保険料平均額（年額）
                            strSQL += "," & JISY01W1(78, wINP_LOOP)        '全国の被保険者数
                            strSQL += "," & JISY01W1(79, wINP_LOOP)        '全国の１号被保険者数
                            strSQL += "," & JISY01W1(80, wINP_LOOP)        '全国の特別高額保険料の平均額（年額）
                            strSQL += "," & Val(JISY01W1(85, wINP_LOOP)).ToString("000") '審査支払機関番号
                            strSQL += "," & JISY01W1(88, wINP_LOOP)        '償還給付（再掲）（千円）
                            strSQL += "," & JISY01W1(89, wINP_LOOP)        '公費負担医療（再掲）（千円）
                            strSQL += "," & JISY01W1(90, wINP_LOOP)        '二次予防事業費
                            strSQL += "," & JISY01W1(91, wINP_LOOP)        '介護作業療法士
                            strSQL += "," & Val(JISY01W1(86, wINP_LOOP)).ToString("0") '衛生材料等を介護給付費の対象とした場合における控除金額（千円）
                            ' New rows get SEL 0, the same as updated rows.
                            strSQL += "," & "0"
                            strSQL += ", '" & DateTime.Today & "'"
                            strSQL += ")"

                            ' The INSERT result is not checked, and processing moves on to the
                            ' next row.
                            wRESULT = dbj.ExecuteSql5(strSQL)

                        End If
                    End If
                End If
            Next


        Catch ex As Exception
            ' The original exception is kept as the inner exception. Rows written before the
            ' failure are not undone here.
            Throw New Exception("DJIY01002 " & ex.Message, ex)
        End Try

        ' True is returned even when no row matched the year range or passed the check.
        Return True
    End Function
End Class
