' Loads fixed-width records from a Shift-JIS text file into the shared two-dimensional string
' table JISYFDW2, one table row per selected line. DJIY0600401 takes lines whose characters 7–8
' are "01", and DJIY0600402 takes those whose characters 7–8 are "02". Each reads the whole file,
' counts the matching lines, grows the table once by that count, and then cuts each matching line
' into fields at fixed offsets. New rows go after any rows already present, so calling both
' methods in turn gathers both kinds of line in one table, in call order. If parsing fails
' partway, the table is put back to its size before the call and False is returned.
Option Strict Off
Imports System.IO
Imports System.Text


Partial Public Class FPDCLASSjH30

    '***************************************************************************
    '　処理概要　：　確定取得済みデータの作成（1～49）　（入力用データ） 
    '***************************************************************************

    Public Function DJIY0600401(ByVal gFILE As String) As Boolean
        '***************************************************************************
        '　処理概要　：　確定取得済みデータの作成（1～49）　（入力用データ）　取得データの作成(1)（取得）
        '***************************************************************************
        DJIY0600401 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            '２．入力データの読込み処理
            If File.Exists(gFILE) = False Then
                ' A missing file returns False before JISYFDW2 is touched, so wKEEP is still -2
                ' and the table keeps whatever an earlier call stored.
                Return False
            End If

            Dim fileIN As String()
            fileIN = Nothing
            Dim wTxtKMK As String = ""

            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim enc As Encoding = Encoding.GetEncoding(932) ' shift-jis
            ' バッファを指定してStreamReaderを開く
            Dim sr As New StreamReader(gFILE, enc)

            ' ファイルをして文字を読込み
            Dim strStream As String = sr.ReadToEnd()
            Dim wCountNo As Integer = 0
            ' wSetCN counts the rows stored by this call, starting from -1. The target row is
            ' always wSetCN + wCountNo, so the first matching line lands in row wCountNo, just
            ' past the rows that were already there.
            Dim wSetCN As Integer = -1

            sr.Close()
            ' 改行で分割する
            fileIN = Split(strStream, vbNewLine)

            '「種別０１」レコードのみ抽出する（件数のカウント）
            Dim wRecCount As Integer = 0
            ' The text is split on CR LF only, so a file with bare LF endings becomes one long
            ' line. This pass counts matches so the table is grown once; empty lines are skipped
            ' here and in the fill loop below.
            For j As Integer = 0 To fileIN.Length - 1
                If fileIN(j) <> "" Then
                    ' A non-empty line shorter than 9 characters makes this Substring throw. That
                    ' happens before the table is resized, while wKEEP is still -2, so the Catch
                    ' leaves JISYFDW2 alone and the method returns False.
                    Dim wSyubetsu As String = fileIN(j).Substring(7, 2)
                    '１．種別が「０１」（対象者）を選択する。
                    '　⇒種別が「０１」の（対象者）を見つけた場合、ワークにセットする （「０１」の取得データ(1)(取得)）
                    If wSyubetsu = "01" Then
                        wRecCount += 1
                    End If
                End If
            Next

            '該当データがない場合、領域設定なし
            If wRecCount = 0 Then
                ' With no matching line the result is True, even though nothing was added.
                ' JISYFDW2 is left as it was and may still be Nothing.
                Return True
            End If

            '取得区分
            If JISYFDW2 Is Nothing Then
                'ワークの領域設定
                ReDim JISYFDW2(200, wRecCount - 1)
                ' The new table has exactly wRecCount rows (indexes 0 to wRecCount - 1). Setting
                ' wKEEP to -1 tells the Catch to drop the whole table, because nothing existed
                ' before this call.
                wKEEP = -1
                wCountNo = 0
            Else
                wCountNo = JISYFDW2.GetLength(1)
                ' ReDim Preserve can only change the last dimension, which is why rows run along
                ' the second dimension. It also requires any existing table to have a
                ' first-dimension upper bound of 200, otherwise this line throws with wKEEP still
                ' -2. Example: 3 existing rows and 2 matching lines give wCountNo = 3 and a new
                ' upper bound of 3 - 1 + 2 = 4, so five rows, with rows 3 and 4 filled below.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + wRecCount)
                ' wKEEP is set only after the resize succeeds. The Catch then shrinks back to
                ' exactly this many rows, which keeps every row stored by earlier calls.
                wKEEP = wCountNo
            End If


            For j As Integer = 0 To fileIN.Length - 1
                '終端マーク
                If fileIN(j) = "" Then
                    ' Empty lines are skipped, including the one a final CRLF leaves.
                    Continue For
                Else
                    wTxtKMK = fileIN(j)
                    '１．種別が「０１」（対象者）を選択する。
                    '　⇒種別が「０１」の（対象者）を見つけた場合、ワークにセットする （「０１」の取得データ(1)(取得)）
                    If wTxtKMK.Substring(7, 2) = "01" Then
                        wSetCN += 1
                        ' All 201 columns of the new row are set to "". Elements added by ReDim or
                        ' ReDim Preserve start as Nothing, so after this reset the columns the
                        ' parser never writes (7 and 51 to 200) read as empty strings rather than
                        ' Nothing.
                        For k As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(k, wSetCN + wCountNo) = ""
                        Next


                        ' The type check just above used the raw line, so selection does not
                        ' depend on the padding. All the offsets below apply to the padded text.
                        wTxtKMK = PadNameField(wTxtKMK, enc)
                        ' Only the first seven fields (columns 0 to 6) have commas, apostrophes,
                        ' semicolons and double quotes removed after trailing spaces are trimmed.
                        ' Columns 8 onward are only trimmed.
                        JISYFDW2(0, wSetCN + wCountNo) = wTxtKMK.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")        '１１．レコード番号=1～11
                        JISYFDW2(1, wSetCN + wCountNo) = wTxtKMK.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")         '２．枝番号
                        JISYFDW2(2, wSetCN + wCountNo) = wTxtKMK.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '３．介護保険者番号
                        JISYFDW2(3, wSetCN + wCountNo) = wTxtKMK.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")  '１７．種別=01
                        JISYFDW2(4, wSetCN + wCountNo) = wTxtKMK.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")  '４．管理番号
                        JISYFDW2(5, wSetCN + wCountNo) = wTxtKMK.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")  '７．審査年
                        JISYFDW2(6, wSetCN + wCountNo) = wTxtKMK.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")  '１８．被保険者情報
                        ' From offset 100 the fields sit end to end, each start being the previous
                        ' start plus its width: 100 + 13 = 113, 113 + 13 = 126, and 126 + 10 =
                        ' 136. Column 7 is skipped and keeps the "" set above.
                        JISYFDW2(8, wSetCN + wCountNo) = wTxtKMK.Substring(100, 13).TrimEnd   '４０．調定年月
                        JISYFDW2(9, wSetCN + wCountNo) = wTxtKMK.Substring(113, 13).TrimEnd  '４１．収納年月
                        JISYFDW2(10, wSetCN + wCountNo) = wTxtKMK.Substring(126, 10).TrimEnd  '４２．更新年月日
                        JISYFDW2(11, wSetCN + wCountNo) = wTxtKMK.Substring(136, 13).TrimEnd  '４３．調定年月
                        JISYFDW2(12, wSetCN + wCountNo) = wTxtKMK.Substring(149, 13).TrimEnd  '４４．収納年月
                        JISYFDW2(13, wSetCN + wCountNo) = wTxtKMK.Substring(162, 13).TrimEnd  '４５．調定年月
                        JISYFDW2(14, wSetCN + wCountNo) = wTxtKMK.Substring(175, 10).TrimEnd   '４６．備考

                        '「工事費～取替工事費」より依頼分を抽出処理				
                        JISYFDW2(15, wSetCN + wCountNo) = wTxtKMK.Substring(185, 13).TrimEnd   '１．給付額（11）
                        JISYFDW2(16, wSetCN + wCountNo) = wTxtKMK.Substring(198, 13).TrimEnd  '２．決定額（12）
                        JISYFDW2(17, wSetCN + wCountNo) = wTxtKMK.Substring(211, 13).TrimEnd  '３．調定年月
                        JISYFDW2(18, wSetCN + wCountNo) = wTxtKMK.Substring(224, 10).TrimEnd  '４．備考
                        JISYFDW2(19, wSetCN + wCountNo) = wTxtKMK.Substring(234, 13).TrimEnd  '１．給付額
                        JISYFDW2(20, wSetCN + wCountNo) = wTxtKMK.Substring(247, 13).TrimEnd  '２．決定額
                        JISYFDW2(21, wSetCN + wCountNo) = wTxtKMK.Substring(260, 13).TrimEnd  '３．調定年月
                        JISYFDW2(22, wSetCN + wCountNo) = wTxtKMK.Substring(273, 10).TrimEnd   '４．備考
                        JISYFDW2(23, wSetCN + wCountNo) = wTxtKMK.Substring(283, 13).TrimEnd  '１．給付額
                        JISYFDW2(24, wSetCN + wCountNo) = wTxtKMK.Substring(296, 13).TrimEnd  '２．決定額
                        JISYFDW2(25, wSetCN + wCountNo) = wTxtKMK.Substring(309, 13).TrimEnd  '３．調定年月
                        JISYFDW2(26, wSetCN + wCountNo) = wTxtKMK.Substring(322, 10).TrimEnd  '４．備考
                        JISYFDW2(27, wSetCN + wCountNo) = wTxtKMK.Substring(332, 13).TrimEnd   '１．給付額
                        JISYFDW2(28, wSetCN + wCountNo) = wTxtKMK.Substring(345, 13).TrimEnd  '２．決定額
                        JISYFDW2(29, wSetCN + wCountNo) = wTxtKMK.Substring(358, 13).TrimEnd   '３．調定年月
                        JISYFDW2(30, wSetCN + wCountNo) = wTxtKMK.Substring(371, 10).TrimEnd  '４．備考
                        JISYFDW2(31, wSetCN + wCountNo) = wTxtKMK.Substring(381, 13).TrimEnd  '１．給付額
                        JISYFDW2(32, wSetCN + wCountNo) = wTxtKMK.Substring(394, 13).TrimEnd  '２．決定額
                        JISYFDW2(33, wSetCN + wCountNo) = wTxtKMK.Substring(407, 13).TrimEnd  '３．調定年月
                        JISYFDW2(34, wSetCN + wCountNo) = wTxtKMK.Substring(420, 10).TrimEnd  '４．備考
                        JISYFDW2(35, wSetCN + wCountNo) = wTxtKMK.Substring(430, 13).TrimEnd  '５．給付額
                        JISYFDW2(36, wSetCN + wCountNo) = wTxtKMK.Substring(443, 13).TrimEnd  '６．決定額
                        JISYFDW2(37, wSetCN + wCountNo) = wTxtKMK.Substring(456, 13).TrimEnd   '７．調定年月
                        JISYFDW2(38, wSetCN + wCountNo) = wTxtKMK.Substring(469, 10).TrimEnd  '８．備考
                        JISYFDW2(39, wSetCN + wCountNo) = wTxtKMK.Substring(479, 13).TrimEnd   '１．給付額
                        JISYFDW2(40, wSetCN + wCountNo) = wTxtKMK.Substring(492, 13).TrimEnd  '２．決定額
                        JISYFDW2(41, wSetCN + wCountNo) = wTxtKMK.Substring(505, 13).TrimEnd   '３．調定年月
                        JISYFDW2(42, wSetCN + wCountNo) = wTxtKMK.Substring(518, 10).TrimEnd  '４．備考
                        ' This block breaks the pattern. Its fourth field is 13 wide (567 + 13 =
                        ' 580), and every field from 580 to 619 is also 13 wide.
                        JISYFDW2(43, wSetCN + wCountNo) = wTxtKMK.Substring(528, 13).TrimEnd  '１．給付額
                        JISYFDW2(44, wSetCN + wCountNo) = wTxtKMK.Substring(541, 13).TrimEnd  '２．決定額
                        JISYFDW2(45, wSetCN + wCountNo) = wTxtKMK.Substring(554, 13).TrimEnd  '３．調定年月
                        JISYFDW2(46, wSetCN + wCountNo) = wTxtKMK.Substring(567, 13).TrimEnd  '４．備考
                        JISYFDW2(47, wSetCN + wCountNo) = wTxtKMK.Substring(580, 13).TrimEnd   '１．給付額
                        JISYFDW2(48, wSetCN + wCountNo) = wTxtKMK.Substring(593, 13).TrimEnd  '２．決定額
                        JISYFDW2(49, wSetCN + wCountNo) = wTxtKMK.Substring(606, 13).TrimEnd   '３．調定年月
                        ' A line must be at least 632 characters here (619 + 13). A shorter one
                        ' throws, the method returns False, and the table is put back as it was
                        ' before the call.
                        JISYFDW2(50, wSetCN + wCountNo) = wTxtKMK.Substring(619, 13).TrimEnd  '４．備考
                    End If
                End If
            Next

            ' wSetCN stays -1 when no type 01 line was stored, and the result is then False.
            If wSetCN >= 0 Then
                ' Each matching line found in the count pass is found again here, so when the loop
                ' finishes without an exception, wSetCN is wRecCount - 1.
                DJIY0600401 = True
            End If
            Exit Try
        Catch ex As Exception
            ' The rollback uses the marker set during the resize. -1 means the table was created
            ' by this call and is dropped. A value of 0 or more shrinks the table back to that
            ' many rows, which removes every row added by this call, including half-filled ones,
            ' while ReDim Preserve keeps the earlier rows. Example: wKEEP = 3 gives ReDim Preserve
            ' JISYFDW2(200, 2). With -2 nothing was resized, so nothing is undone.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0600401 = False
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Works like DJIY0600401, but it selects lines whose characters 7–8 are "02" and also reads
    ''' three more 13-character fields at 632, 645 and 658. Each selected line must therefore be at
    ''' least 671 characters (658 + 13), or the call fails and rolls back.
    ''' </summary>
    Public Function DJIY0600402(ByVal gFILE As String) As Boolean
        '***************************************************************************
        '　処理概要　：　確定取得済みデータの作成（1～49）　（入力用データ）　取得データの作成(1)（喪失）
        '***************************************************************************
        DJIY0600402 = False

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try

            '２．入力データの読込み処理
            If File.Exists(gFILE) = False Then
                ' As in the "01" reader, a missing file returns False with the table unchanged.
                Return False
            End If

            Dim fileIN As String()
            fileIN = Nothing
            Dim wTxtKMK As String = ""

            Dim enc As Encoding = Encoding.GetEncoding(932) ' shift-jis
            ' バッファを指定してStreamReaderを開く
            Dim sr As New StreamReader(gFILE, enc)

            ' ファイルをして文字を読込み
            Dim strStream As String = sr.ReadToEnd()
            Dim wCountNo As Integer = 0
            Dim wSetCN As Integer = -1

            ' The whole text is in memory before the reader is closed, and it is then split on CR
            ' LF only.
            sr.Close()
            ' 改行で分割する
            fileIN = Split(strStream, vbNewLine)

            '「種別０２」レコードのみ抽出する（件数のカウント）
            Dim wRecCount As Integer = 0
            For j As Integer = 0 To fileIN.Length - 1
                If fileIN(j) <> "" Then
                    ' The first pass only counts, so the table is grown once. A non-empty line
                    ' shorter than 9 characters throws here, before any resize, and the call
                    ' returns False.
                    Dim wSyubetsu As String = fileIN(j).Substring(7, 2)
                    '１．種別が「０２」（対象者）を選択する。
                    '　⇒種別が「０２」の（対象者）を見つけた場合、ワークにセットする （「０２」の取得データ(1)(喪失)）
                    If wSyubetsu = "02" Then
                        wRecCount += 1
                    End If
                End If
            Next

            '該当データがない場合、領域設定なし
            If wRecCount = 0 Then
                ' No "02" line gives True with the table untouched, just as in the "01" reader.
                Return True
            End If

            If JISYFDW2 Is Nothing Then
                'ワークの領域設定
                ReDim JISYFDW2(200, wRecCount - 1)
                wKEEP = -1
                wCountNo = 0
            Else
                wCountNo = JISYFDW2.GetLength(1)
                ' Rows from this call follow every row already stored, including any "01" rows
                ' added earlier. The first dimension must already have an upper bound of 200 for
                ' ReDim Preserve to succeed.
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + wRecCount)
                wKEEP = wCountNo
            End If


            For j As Integer = 0 To fileIN.Length - 1
                '終端マーク
                If fileIN(j) = "" Then
                    Continue For
                Else
                    wTxtKMK = fileIN(j)
                    '１．種別が「０２」（対象者）を選択する。
                    '　⇒種別が「０２」の（対象者）を見つけた場合、ワークにセットする （「０２」の取得データ(1)(喪失)）
                    If wTxtKMK.Substring(7, 2) = "02" Then
                        wSetCN += 1

                        For k As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            ' The new row is reset to "" across all 201 columns before any field
                            ' is written.
                            JISYFDW2(k, wSetCN + wCountNo) = ""
                        Next


                        ' The padded line is only used for field extraction. The "02" check above
                        ' ran on the raw line.
                        wTxtKMK = PadNameField(wTxtKMK, enc)
                        JISYFDW2(0, wSetCN + wCountNo) = wTxtKMK.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")        '１１．レコード番号=1～11
                        JISYFDW2(1, wSetCN + wCountNo) = wTxtKMK.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")         '２．枝番号
                        JISYFDW2(2, wSetCN + wCountNo) = wTxtKMK.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")     '３．介護保険者番号
                        JISYFDW2(3, wSetCN + wCountNo) = wTxtKMK.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")  '１７．種別=02
                        JISYFDW2(4, wSetCN + wCountNo) = wTxtKMK.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")  '４．管理番号
                        JISYFDW2(5, wSetCN + wCountNo) = wTxtKMK.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")  '７．審査年
                        JISYFDW2(6, wSetCN + wCountNo) = wTxtKMK.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")  '１８．被保険者情報
                        JISYFDW2(8, wSetCN + wCountNo) = wTxtKMK.Substring(100, 13).TrimEnd   '４０．調定年月
                        JISYFDW2(9, wSetCN + wCountNo) = wTxtKMK.Substring(113, 13).TrimEnd  '４１．収納年月
                        JISYFDW2(10, wSetCN + wCountNo) = wTxtKMK.Substring(126, 10).TrimEnd  '４２．更新年月日
                        JISYFDW2(11, wSetCN + wCountNo) = wTxtKMK.Substring(136, 13).TrimEnd  '４３．調定年月
                        JISYFDW2(12, wSetCN + wCountNo) = wTxtKMK.Substring(149, 13).TrimEnd  '４４．収納年月
                        JISYFDW2(13, wSetCN + wCountNo) = wTxtKMK.Substring(162, 13).TrimEnd  '４５．調定年月
                        JISYFDW2(14, wSetCN + wCountNo) = wTxtKMK.Substring(175, 10).TrimEnd   '４６．備考

                        '「工事費～取替工事費」より依頼分を抽出処理				
                        JISYFDW2(15, wSetCN + wCountNo) = wTxtKMK.Substring(185, 13).TrimEnd   '１．給付額（11）
                        JISYFDW2(16, wSetCN + wCountNo) = wTxtKMK.Substring(198, 13).TrimEnd  '２．決定額（12）
                        JISYFDW2(17, wSetCN + wCountNo) = wTxtKMK.Substring(211, 13).TrimEnd  '３．調定年月
                        JISYFDW2(18, wSetCN + wCountNo) = wTxtKMK.Substring(224, 10).TrimEnd  '４．備考
                        JISYFDW2(19, wSetCN + wCountNo) = wTxtKMK.Substring(234, 13).TrimEnd  '１．給付額
                        JISYFDW2(20, wSetCN + wCountNo) = wTxtKMK.Substring(247, 13).TrimEnd  '２．決定額
                        JISYFDW2(21, wSetCN + wCountNo) = wTxtKMK.Substring(260, 13).TrimEnd  '３．調定年月
                        JISYFDW2(22, wSetCN + wCountNo) = wTxtKMK.Substring(273, 10).TrimEnd   '４．備考
                        JISYFDW2(23, wSetCN + wCountNo) = wTxtKMK.Substring(283, 13).TrimEnd  '１．給付額
                        JISYFDW2(24, wSetCN + wCountNo) = wTxtKMK.Substring(296, 13).TrimEnd  '２．決定額
                        JISYFDW2(25, wSetCN + wCountNo) = wTxtKMK.Substring(309, 13).TrimEnd  '３．調定年月
                        JISYFDW2(26, wSetCN + wCountNo) = wTxtKMK.Substring(322, 10).TrimEnd  '４．備考
                        JISYFDW2(27, wSetCN + wCountNo) = wTxtKMK.Substring(332, 13).TrimEnd   '１．給付額
                        JISYFDW2(28, wSetCN + wCountNo) = wTxtKMK.Substring(345, 13).TrimEnd  '２．決定額
                        JISYFDW2(29, wSetCN + wCountNo) = wTxtKMK.Substring(358, 13).TrimEnd   '３．調定年月
                        JISYFDW2(30, wSetCN + wCountNo) = wTxtKMK.Substring(371, 10).TrimEnd  '４．備考
                        JISYFDW2(31, wSetCN + wCountNo) = wTxtKMK.Substring(381, 13).TrimEnd  '１．給付額
                        JISYFDW2(32, wSetCN + wCountNo) = wTxtKMK.Substring(394, 13).TrimEnd  '２．決定額
                        JISYFDW2(33, wSetCN + wCountNo) = wTxtKMK.Substring(407, 13).TrimEnd  '３．調定年月
                        JISYFDW2(34, wSetCN + wCountNo) = wTxtKMK.Substring(420, 10).TrimEnd  '４．備考
                        JISYFDW2(35, wSetCN + wCountNo) = wTxtKMK.Substring(430, 13).TrimEnd  '５．給付額
                        JISYFDW2(36, wSetCN + wCountNo) = wTxtKMK.Substring(443, 13).TrimEnd  '６．決定額
                        JISYFDW2(37, wSetCN + wCountNo) = wTxtKMK.Substring(456, 13).TrimEnd   '７．調定年月
                        JISYFDW2(38, wSetCN + wCountNo) = wTxtKMK.Substring(469, 10).TrimEnd  '８．備考
                        JISYFDW2(39, wSetCN + wCountNo) = wTxtKMK.Substring(479, 13).TrimEnd   '１．給付額
                        JISYFDW2(40, wSetCN + wCountNo) = wTxtKMK.Substring(492, 13).TrimEnd  '２．決定額
                        JISYFDW2(41, wSetCN + wCountNo) = wTxtKMK.Substring(505, 13).TrimEnd   '３．調定年月
                        JISYFDW2(42, wSetCN + wCountNo) = wTxtKMK.Substring(518, 10).TrimEnd  '４．備考
                        JISYFDW2(43, wSetCN + wCountNo) = wTxtKMK.Substring(528, 13).TrimEnd  '１．給付額
                        JISYFDW2(44, wSetCN + wCountNo) = wTxtKMK.Substring(541, 13).TrimEnd  '２．決定額
                        JISYFDW2(45, wSetCN + wCountNo) = wTxtKMK.Substring(554, 13).TrimEnd  '３．調定年月
                        JISYFDW2(46, wSetCN + wCountNo) = wTxtKMK.Substring(567, 13).TrimEnd  '４．備考
                        JISYFDW2(47, wSetCN + wCountNo) = wTxtKMK.Substring(580, 13).TrimEnd   '１．給付額
                        JISYFDW2(48, wSetCN + wCountNo) = wTxtKMK.Substring(593, 13).TrimEnd  '２．決定額
                        JISYFDW2(49, wSetCN + wCountNo) = wTxtKMK.Substring(606, 13).TrimEnd   '３．調定年月
                        JISYFDW2(50, wSetCN + wCountNo) = wTxtKMK.Substring(619, 13).TrimEnd  '４．備考

                        '取替工事費
                        JISYFDW2(51, wSetCN + wCountNo) = wTxtKMK.Substring(632, 13).TrimEnd  '１．給付額
                        JISYFDW2(52, wSetCN + wCountNo) = wTxtKMK.Substring(645, 13).TrimEnd  '２．決定額
                        JISYFDW2(53, wSetCN + wCountNo) = wTxtKMK.Substring(658, 13).TrimEnd  '３．調定年月

                    End If
                End If
            Next

            ' Reached only without an exception. Since wRecCount is above zero here, the fill loop
            ' has stored at least one row.
            If wSetCN >= 0 Then
                DJIY0600402 = True
            End If
            Exit Try
        Catch ex As Exception
            ' This is the same rollback as in the "01" reader, driven by wKEEP. A created table is
            ' discarded, and an extended one is cut back to its earlier row count.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0600402 = False
        Finally

        End Try

    End Function

End Class
