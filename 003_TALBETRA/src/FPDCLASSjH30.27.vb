' Loads the "07" records of a fixed-width text file read as code page 932 (Shift-JIS) into the
' class-wide two-dimensional table JISYFDW2, one column per record and up to 201 rows per column.
' The function reads the whole file, counts the matching lines first so the table is resized once,
' then fills each new column by slicing the line, after PadNameField, at fixed character offsets.
' New columns are appended after any already present, so successive calls add to the same table.
' If any step throws, the column count is put back to what it was before this call.
Option Strict Off
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when the file holds no "07" records or at least one was stored. Returns False
    ''' when the file is missing or any step throws. After a throw, the table is put back as it was
    ''' before the call.
    ''' </summary>
    Function DJIY0600107(ByVal gFILE As String) As Boolean
        ' Starts as the failure result; the only paths that set True are the empty-count exit and
        ' the end of a run that stored at least one record.
        DJIY0600107 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            '[1]市町村別特例対象者台帳ヘッダー
            ' 0 DIR0600107_JRKB        　　　---, char//,1//,0//,2//,?//,レコードを識別するコード,1,2
            ' 1 DIR0600107_SKCD        　　　---, char//,3//,2//,4//,?//,市区町村コード,3,3
            ' 2 DIR0600107_SKYBT        　　　---, char//,5//,4//,6//,?//,"01:市町村, 02:東京都特別区",4,1
            ' 3 DIR0600107_RECID        　　　---, char//,7//,5//,8//,?//,レコード種類ID,5,2
            ' 4 DIR0600107_INDT        　　　---, char//,9//,6//,14//,?//,入力時点の年月日状態（TIMESTAMP）,6,8
            ' 5 DIR0600107_ERRCD        　　　---, char//,15//,14//,15//,?//,エラーコード,14,1
            ' 6 DIR0600107_DUMMY        　　　---, char//,16//,15//,99//,?//,項目なし,15,85
            '[2]市町村別特例(DIR0600107_RECID="07")レコード
            ' 0 DIR0600107_JSYYMMDD        　　　---, char//,8//,7//,14//,?//,異動処理年月日（西暦),7,8
            ' 1 DIR0600107_JSKYBT        　　　---, char//,16//,15//,2//,?//,異動旧-世帯状況区分,15,2
            ' 2 DIR0600107_JSYSDAIREN        　　　---, char//,18//,17//,2//,?//,異動後-世帯代表者連番,17,2
            ' 3 DIR0600107_JSYSKBT        　　　---, char//,20//,19//,?//,?//,異動後-世帯状況区分,19,
            ' 4 DIR0600107_JSYSREN        　　　---, char//,22//,21//,?//,?//,異動後-世帯員連番,21,
            ' 5 DIR0600107_JSYLSTFLG        　　　---, char//,24//,23//,?//,?//,異動後-リスト作成区分,23,
            ' 6 DIR0600107_JSYMNDAI        　　　---, char//,26//,25//,?//,?//,異動後-満年齢年代,25,
            ' 7 DIR0600107_EBLANK        　　　---, char//,28//,27//,?//,?//,"ブランク
            '  （前住所を発生できる場合）",27,
            ' 8 DIR0600107_ECD_KSNCBT        　　　---, char//,29//,28//,?//,?//,[エラー]//[MSG:エラーコード][制御]異動後-世帯単位識別コード,28,
            ' 9 DIR0600107_ECD_KSNCBT2        　　　---, char//,31//,30//,?//,?//,[エラー]//[MSG:エラーコード][制御]異動後-世帯単位識別コード,30,
            ' 10 DIR0600107_ECD_KSNSREN        　　　---, char//,33//,32//,?//,?//,[エラー]//[MSG:エラーコード][制御]異動後-個人単位区分,32,
            Dim WW_FILE As String = gFILE 'S_FIDJH00107.TEXT
            ' A missing file returns False before anything is read or resized.
            If System.IO.File.Exists(WW_FILE) = False Then
                DJIY0600107 = False
                Exit Function
            End If
            Dim aryLine1() As String    ' データ列を格納する配列
            Dim WW_LINE As String = ""
            ' Code page 932 is Shift-JIS, but every Substring offset below counts characters of
            ' the decoded string, not bytes.
            Dim objEnc As Encoding = Encoding.GetEncoding(932)
            Dim objReader As System.IO.StreamReader
            objReader = New System.IO.StreamReader(gFILE, objEnc)
            Dim WW_TEXT_W As String = objReader.ReadToEnd
            Dim WW_index_MAX As Integer = 0
            Dim WW_index_Cnt As Integer = -1
            objReader.Close()
            ' Lines are split only on CRLF pairs, so a file using bare LF endings arrives as one
            ' element and only its first line's record type is tested.
            aryLine1 = Strings.Split(WW_TEXT_W, vbCrLf)
            '[1]市町村毎特例(JYFDIM07=	 "07" ) 件数取得
            Dim MX2_Cnt As Integer = 0
            ' Counting pass used to size the table. A non-empty line shorter than 9 characters
            ' makes Substring throw here, while wKEEP is still -2, so Catch leaves the table alone
            ' and False is returned.
            For ZI = 0 To aryLine1.Length - 1
                If aryLine1(ZI) <> "" Then
                    Dim JYFDIM07 As String = aryLine1(ZI).Substring(7, 2)
                    If JYFDIM07 = "07" Then
                        MX2_Cnt += 1
                    End If
                End If
            Next
            ' With no "07" lines, JISYFDW2 is neither created nor resized.
            If MX2_Cnt = 0 Then
                DJIY0600107 = True
                Exit Function
            End If
            '[2]
            If JISYFDW2 Is Nothing Then
                ' Records are stored as columns because ReDim Preserve can change only the last
                ' dimension; this makes 201 rows (0 to 200) and one column per record. wKEEP is
                ' set after the ReDim, so a failed ReDim leaves it at -2.
                ReDim JISYFDW2(200, MX2_Cnt - 1)
                wKEEP = -1
                WW_index_MAX = 0
            Else
                ' WW_index_MAX becomes the column of the first new record. Example: 5 existing
                ' columns and 3 records give a new upper bound of 5 - 1 + 3 = 7, and the records
                ' go into columns 5, 6 and 7.
                WW_index_MAX = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + MX2_Cnt)
                wKEEP = WW_index_MAX
            End If


            '[3]市町村毎特例(JYFDIM07=	 "07" ) 取得 
            Dim LINE_D As String = ""
            For RC = 0 To aryLine1.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If aryLine1(RC) = "" Then
                    Continue For
                Else
                    LINE_D = aryLine1(RC)
                End If
                Dim JYFDIM07 As String = LINE_D.Substring(7, 2)
                If JYFDIM07 = "07" Then
                    ' The counter starts at -1, so the first record lands in column WW_index_MAX +
                    ' 0.
                    WW_index_Cnt += 1
                    ' Every row of the new column is set to an empty string, so rows never filled
                    ' below (7 and 43 to 200) hold "" rather than the default value a resize
                    ' leaves.
                    For C = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(C, WW_index_Cnt + WW_index_MAX) = ""
                    Next

                    ' All slices below are taken from the string PadNameField returns, not from
                    ' the raw file line.
                    LINE_D = PadNameField(LINE_D, objEnc)
                    ' Rows 0 to 6 cover characters 0 to 99 in contiguous slices; only these have
                    ' trailing spaces trimmed and commas, apostrophes, semicolons and double
                    ' quotes removed.
                    JISYFDW2(0, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '1	市町村レコードのレコード識別コード
                    JISYFDW2(1, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '2	市町村レコードの識別コード
                    JISYFDW2(2, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '3	市町村コード
                    JISYFDW2(3, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '4	レコード種類(07))
                    JISYFDW2(4, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '異動処理年月日（西暦)
                    JISYFDW2(5, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '異動理由
                    JISYFDW2(6, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '異動処理年月日（西暦)
                    ' Rows 8 to 42 continue contiguously from character 100 to character 543 and
                    ' are only trimmed at the end. A padded line shorter than 543 characters
                    ' throws at the first slice past its end, and Catch then discards every column
                    ' added in this call, including records already stored.
                    JISYFDW2(8, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(100, 10).TrimEnd '異動後-住所の全国住所コード
                    JISYFDW2(9, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(110, 13).TrimEnd '異動後-住所
                    JISYFDW2(10, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(123, 13).TrimEnd '異動後-住民票コードの内容
                    JISYFDW2(11, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(136, 13).TrimEnd '異動後-住民票には種が存在する年月日
                    JISYFDW2(12, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(149, 13).TrimEnd '異動後-住所を定めた日
                    JISYFDW2(13, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(162, 13).TrimEnd '異動後-その他
                    JISYFDW2(14, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(175, 13).TrimEnd '異動後－履歴を作った住所以外住所
                    JISYFDW2(15, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(188, 10).TrimEnd 'カナ(本人)性
                    JISYFDW2(16, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(198, 13).TrimEnd 'カナ(本人)名
                    JISYFDW2(17, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(211, 13).TrimEnd '漢字(本人)性
                    JISYFDW2(18, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(224, 13).TrimEnd '漢字(本人)名
                    JISYFDW2(19, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(237, 13).TrimEnd '性別
                    JISYFDW2(20, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(250, 13).TrimEnd '生年月日
                    JISYFDW2(21, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(263, 13).TrimEnd '世帯主(筆頭者)との続柄
                    JISYFDW2(22, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(276, 13).TrimEnd '国籍
                    JISYFDW2(23, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(289, 13).TrimEnd 'カナ(通称)性
                    JISYFDW2(24, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(302, 13).TrimEnd 'カナ(通称)名
                    JISYFDW2(25, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(315, 13).TrimEnd '漢字(通称)名
                    JISYFDW2(26, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(328, 13).TrimEnd '発生年月日
                    JISYFDW2(27, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(341, 13).TrimEnd '発生届出年月日
                    JISYFDW2(28, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(354, 13).TrimEnd '外国人-在留資格
                    JISYFDW2(29, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(367, 13).TrimEnd '外国人-在留期間年月日
                    JISYFDW2(30, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(380, 13).TrimEnd '外国人-在留カード等番号
                    JISYFDW2(31, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(393, 13).TrimEnd '東京都特別区通称
                    JISYFDW2(32, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(406, 13).TrimEnd 'カナ(世帯主)性
                    JISYFDW2(33, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(419, 13).TrimEnd 'カナ(世帯主)名
                    JISYFDW2(34, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(432, 13).TrimEnd '漢字(世帯主)性
                    JISYFDW2(35, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(445, 13).TrimEnd '漢字(世帯主)名
                    JISYFDW2(36, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(458, 13).TrimEnd '対象候補者の処分候補者のレコードのレコード識別コード
                    JISYFDW2(37, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(471, 11).TrimEnd '対象候補者の処分候補者のレコードの識別コード
                    JISYFDW2(38, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(482, 13).TrimEnd '対象候補者の処分候補者の世帯準備番号
                    JISYFDW2(39, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(495, 13).TrimEnd '対象候補者の処分候補者の連結準備番号
                    JISYFDW2(40, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(508, 11).TrimEnd '対象データ観点
                    JISYFDW2(41, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(519, 13).TrimEnd '異動後－行政区画変更の住所が特殊な住所か否か
                    JISYFDW2(42, WW_index_Cnt + WW_index_MAX) = LINE_D.Substring(532, 11).TrimEnd 'ブランク
                End If
            Next
            ' If nothing is stored, the call returns False, even though columns were already
            ' added.
            If WW_index_Cnt >= 0 Then
                DJIY0600107 = True
            End If
        Catch ex As Exception
            ' Rolls back the resize: -1 drops the table this call created, and a value of 0 or
            ' more shrinks it back to that many columns while ReDim Preserve keeps their contents
            ' (wKEEP 5 gives upper bound 4, which is 5 columns). At -2 the throw came before any
            ' resize, so there is nothing to undo.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0600107 = False
        Finally

        End Try
    End Function


End Class
