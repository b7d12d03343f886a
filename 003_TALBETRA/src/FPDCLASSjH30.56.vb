' Loads a Shift-JIS fixed-width text file into the shared string table JISYFDW2, whose first index
' is a field slot from 0 to 200 and whose second index is a row. The whole file is read, split on
' CRLF and cut at fixed character positions after PadNameField has adjusted each line. Each
' non-empty line becomes one row. Rows are appended after any rows that earlier calls left, so
' repeated calls accumulate. On any exception, the rows added by the failing call are removed
' again.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class FPDCLASSjH30

#Region "JISYM040 測定機種区分マスタ"
#End Region


    ''' <summary>
    ''' Returns False when the file is missing or any step throws. It returns True when the file
    ''' holds no non-empty line, and True once every non-empty line is stored.
    ''' </summary>
    Public Function DJIY06011Z01(ByVal gFILE As String) As Boolean
        Dim wRESULT As Boolean
        ' -2: table untouched, -1: table was created here, otherwise the previous row count.
        Dim wKEEP As Integer = -2
        Try

            wRESULT = False

            If System.IO.File.Exists(gFILE) = False Then
                wRESULT = False
                Return wRESULT
            End If


            Dim wREC() As String = Nothing
            Dim w As String = ""

            '文字コード指定
            Dim SJIS As System.Text.Encoding =
                          System.Text.Encoding.GetEncoding(932)

            'ファイル読込
            Dim objReader As New System.IO.StreamReader(gFILE,
                                                         SJIS)
            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim wALL As String = objReader.ReadToEnd()
            ' Row index where this call's first line goes: 0 for a new table, otherwise the row
            ' count the table already had.
            Dim wSTART As Integer = 0


            ' Zero-based index of the current line among those stored by this call; the row
            ' written is wMAX + wSTART.
            Dim wMAX As Integer = -1

            objReader.Close()

            'データー分割
            wREC = Split(wALL, vbCrLf)


            '件数確認
            Dim wCount As Integer = 0
            ' Split breaks only on CRLF, so a file with bare LF line ends arrives as one long
            ' line. Counting uses the same empty test as the parse loop, so the table gets exactly
            ' one row per stored line.
            For i As Integer = 0 To wREC.Length - 1
                If wREC(i) <> "" Then
                    wCount += 1
                End If
            Next

            ' An empty file, or one with only empty lines, counts as success and leaves JISYFDW2
            ' as it was.
            If wCount = 0 Then
                wRESULT = True
                Return wRESULT
            End If

            '配列確保（既存データがあれば追加）
            If JISYFDW2 Is Nothing Then
                ' The new table has 201 field slots by wCount rows.
                ReDim JISYFDW2(200, wCount - 1)
                wKEEP = -1

                wSTART = 0
            Else
                ' GetLength(1) is the current row count. With 5 rows and 3 new lines, wSTART is 5
                ' and the table grows to rows 0 to 7. ReDim Preserve keeps rows 0 to 4, which the
                ' Catch can cut back to.
                wSTART = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + wCount)
                wKEEP = wSTART
            End If

            For i As Integer = 0 To wREC.Length - 1

                ' Empty lines are skipped, including the one a final CRLF leaves.
                If wREC(i) = "" Then Continue For

                w = wREC(i)

                'レコードカウント
                wMAX = wMAX + 1

                '初期化
                For c As Integer = 0 To JISYFDW2.GetLength(0) - 1
                    ' Every slot of the row starts as an empty string. Slot 7 and slots 46 to 200,
                    ' which no Substring fills, therefore hold "" rather than Nothing.
                    JISYFDW2(c, wMAX + wSTART) = ""
                Next

                w = PadNameField(w, SJIS)
                ' Only the first seven fields lose commas, apostrophes, semicolons and double
                ' quotes; the later fields are only right-trimmed.
                JISYFDW2(0, wMAX + wSTART) = w.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '~メーカーコード (2)				2
                JISYFDW2(1, wMAX + wSTART) = w.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '~測定項目区分            (2)  4
                JISYFDW2(2, wMAX + wSTART) = w.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '~機種区分                (3)  7
                JISYFDW2(3, wMAX + wSTART) = w.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '~グループ番号              (2)  9
                JISYFDW2(4, wMAX + wSTART) = w.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '~履歴インデックス          (6)  15
                JISYFDW2(5, wMAX + wSTART) = w.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '~履歴区分                (1)  16
                JISYFDW2(6, wMAX + wSTART) = w.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '~機種名１６文字            (84) 100
                ' From position 100 the line repeats nine 49-character groups: a 6-character
                ' field, 4 skipped characters, then three 13-character fields. For example, the
                ' second group starts at 149, skips 155 to 158, and has its 13-character fields at
                ' 159, 172 and 185.
                JISYFDW2(8, wMAX + wSTART) = w.Substring(100, 6).TrimEnd '~日付                      6	106
                JISYFDW2(9, wMAX + wSTART) = w.Substring(110, 13).TrimEnd '～検査項目名　 	13	123
                JISYFDW2(10, wMAX + wSTART) = w.Substring(123, 13).TrimEnd '～検査項目小数点	13	136
                JISYFDW2(11, wMAX + wSTART) = w.Substring(136, 13).TrimEnd '～検査項目単位	13	149
                JISYFDW2(12, wMAX + wSTART) = w.Substring(149, 6).TrimEnd '～日付	6	155
                JISYFDW2(13, wMAX + wSTART) = w.Substring(159, 13).TrimEnd '～検査項目名　 	13	172
                JISYFDW2(14, wMAX + wSTART) = w.Substring(172, 13).TrimEnd '～検査項目小数点	13	185
                JISYFDW2(15, wMAX + wSTART) = w.Substring(185, 13).TrimEnd '～検査項目単位	13	198
                JISYFDW2(16, wMAX + wSTART) = w.Substring(198, 6).TrimEnd '～日付	6	204
                JISYFDW2(17, wMAX + wSTART) = w.Substring(208, 13).TrimEnd '～検査項目名　 	13	221
                JISYFDW2(18, wMAX + wSTART) = w.Substring(221, 13).TrimEnd '～検査項目小数点	13	234
                JISYFDW2(19, wMAX + wSTART) = w.Substring(234, 13).TrimEnd '～検査項目単位	13	247
                JISYFDW2(20, wMAX + wSTART) = w.Substring(247, 6).TrimEnd '～日付	6	253
                JISYFDW2(21, wMAX + wSTART) = w.Substring(257, 13).TrimEnd '～検査項目名　 	13	270
                JISYFDW2(22, wMAX + wSTART) = w.Substring(270, 13).TrimEnd '～検査項目小数点	13	283
                JISYFDW2(23, wMAX + wSTART) = w.Substring(283, 13).TrimEnd '～検査項目単位	13	296
                JISYFDW2(24, wMAX + wSTART) = w.Substring(296, 6).TrimEnd '～日付    6    	302
                JISYFDW2(25, wMAX + wSTART) = w.Substring(306, 13).TrimEnd '～検査項目名　 	13	319
                JISYFDW2(26, wMAX + wSTART) = w.Substring(319, 13).TrimEnd '～検査項目小数点	13	332
                JISYFDW2(27, wMAX + wSTART) = w.Substring(332, 13).TrimEnd '～検査項目単位	13	345
                JISYFDW2(28, wMAX + wSTART) = w.Substring(345, 6).TrimEnd '～日付    6    	351
                JISYFDW2(29, wMAX + wSTART) = w.Substring(355, 13).TrimEnd '～検査項目名　 	13	368
                JISYFDW2(30, wMAX + wSTART) = w.Substring(368, 13).TrimEnd '～検査項目小数点	13	381
                JISYFDW2(31, wMAX + wSTART) = w.Substring(381, 13).TrimEnd '～検査項目単位	13	394
                JISYFDW2(32, wMAX + wSTART) = w.Substring(394, 6).TrimEnd '～日付    6    	400
                JISYFDW2(33, wMAX + wSTART) = w.Substring(404, 13).TrimEnd '～検査項目名　 	13	417
                JISYFDW2(34, wMAX + wSTART) = w.Substring(417, 13).TrimEnd '～検査項目小数点	13	430
                JISYFDW2(35, wMAX + wSTART) = w.Substring(430, 13).TrimEnd '～検査項目単位	13	443
                JISYFDW2(36, wMAX + wSTART) = w.Substring(443, 6).TrimEnd '～日付    6   	449
                JISYFDW2(37, wMAX + wSTART) = w.Substring(453, 13).TrimEnd '～検査項目名　 	13	466
                JISYFDW2(38, wMAX + wSTART) = w.Substring(466, 13).TrimEnd '～検査項目小数点	13	479
                JISYFDW2(39, wMAX + wSTART) = w.Substring(479, 13).TrimEnd '～検査項目単位	13	492
                JISYFDW2(40, wMAX + wSTART) = w.Substring(492, 6).TrimEnd '～日付    6    	498
                JISYFDW2(41, wMAX + wSTART) = w.Substring(502, 13).TrimEnd '～検査項目名　 	13	515
                JISYFDW2(42, wMAX + wSTART) = w.Substring(515, 13).TrimEnd '～検査項目小数点	13	528
                JISYFDW2(43, wMAX + wSTART) = w.Substring(528, 13).TrimEnd '～検査項目単位	13	541
                ' Each line must be at least 567 characters (554 + 13). A shorter one throws and
                ' the call returns False, and the table is put back as it was before the call.
                JISYFDW2(44, wMAX + wSTART) = w.Substring(541, 13).TrimEnd '～	13	554
                JISYFDW2(45, wMAX + wSTART) = w.Substring(554, 13).TrimEnd '～	13	567

            Next

            ' Once the loop has run, wMAX is at least 0, because wCount found at least one
            ' non-empty line and each such line raises wMAX.
            If wMAX >= 0 Then
                wRESULT = True
            End If

            Return wRESULT

        Catch ex As Exception

            ' Rows from earlier calls survive this rollback because ReDim Preserve keeps the first
            ' wKEEP rows with their content. With -2 the error struck before the table changed, so
            ' nothing is undone.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If

            wRESULT = False

            Return wRESULT

        Finally

        End Try

    End Function
End Class
