' Turns each row 0 to OUTCNT of the two-dimensional JISYFDW array into one text record and sorts
' the records by a key built from the insurer number, a three-digit code and the sequence column.
' It then writes them to gPATH in code page 932 with CRLF endings. The code for each row comes
' from a Refer lookup on the 保険者マスタ table, or from the row's own column 2 when the lookup gives
' nothing. The arrays keys0 to keys5 and ary are reset first, then grown row by row so that
' Array.Sort can reorder ary by keys0. A run with no rows deletes the output file; otherwise
' JISCNT grows by the row count.
Imports System.Data.Odbc
Imports System.Text
Imports System.IO


Partial Public Class FPDCLASSjH30

    '標記キー保存用

    Public Function DJOY060055(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '---------------------------------------------------------------------------------------------

        Dim RS As OdbcDataReader = Nothing
        ' HEAD2 holds one finished record at a time and is cleared at the start of each row before
        ' its pieces are appended.
        Dim HEAD2 As String = ""

        '標準キー
        ReDim keys0(0)  '０クリア
        ' Together with keys0 above, every key array shrinks to one element, so rows left from an
        ' earlier call cannot leak into this sort.
        ReDim keys1(0)  '０クリア
        ReDim keys2(0)  '０クリア
        ReDim keys3(0)  '０クリア
        ReDim keys4(0)  '０クリア
        ReDim keys5(0)  '０クリア
        '件数
        ReDim ary(0)    '０クリア
        ' Element 0 is set to an empty string rather than left as Nothing; when OUTCNT is -1 the
        ' loops below never run, and these single empty entries are all that Array.Sort sees.
        keys0(0) = ""   '空にする
        keys1(0) = ""   '空にする
        keys2(0) = ""   '空にする
        keys3(0) = ""   '空にする
        keys4(0) = ""   '空にする
        keys5(0) = ""   '空にする
        ary(0) = ""     '件数用


        ' The result stays False until the end, but a failure leaves as a wrapped exception rather
        ' than a False return, so a caller that gets a value gets True.
        DJOY060055 = False
        ' Declared outside the Try so the Finally block can dispose the writer when opening or
        ' writing fails.
        Dim sw As StreamWriter = Nothing

        Try
            ' Code page 932 is the Japanese Shift JIS family, so full-width characters take two
            ' bytes each in the file.
            Dim enc As Encoding = Encoding.GetEncoding(932)     '文字コード CP932（ANSI) = 932
            ' Append is False, so any existing file at gPATH is overwritten from the start.
            sw = New StreamWriter(gPATH, False, enc)

            ' OUTCNT is the last row index of JISYFDW, so OUTCNT = -1 means no rows and this loop
            ' body never runs.
            For I As Integer = 0 To OUTCNT
                '-----------------------------------------------------------------------------------------------------------------------------

                Dim MM As String
                ' Looks up OLDHCD for the row's code in column 2 and its number in column 1; a
                ' result of "0" is treated the same as no result.
                MM = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, I) & " and TCD=" & JISYFDW(1, I))
                If MM = "0" Then
                    MM = ""
                End If
                ' A non-empty lookup result is used as the code, otherwise the row's own column 2;
                ' for example, a lookup returning "0" falls back to JISYFDW(2, I).
                Dim data_hcd As String = If(MM = "", JISYFDW(2, I), MM)

                ' Segment for sequence "01": columns from 77 upward interleaved with columns from
                ' 47 upward (77, 78, 47, 79, 80, 81, 48, ...), ending with 121 to 128 in a row.
                Dim D01 As String = JISYFDW(77, I) _
                                    & JISYFDW(78, I) _
                                    & JISYFDW(47, I) _
                                    & JISYFDW(79, I) _
                                    & JISYFDW(80, I) _
                                    & JISYFDW(81, I) _
                                    & JISYFDW(48, I) _
                                    & JISYFDW(82, I) _
                                    & JISYFDW(83, I) _
                                    & JISYFDW(84, I) _
                                    & JISYFDW(49, I) _
                                    & JISYFDW(85, I) _
                                    & JISYFDW(86, I) _
                                    & JISYFDW(87, I) _
                                    & JISYFDW(50, I) _
                                    & JISYFDW(88, I) _
                                    & JISYFDW(89, I) _
                                    & JISYFDW(90, I) _
                                    & JISYFDW(51, I) _
                                    & JISYFDW(91, I) _
                                    & JISYFDW(92, I) _
                                    & JISYFDW(93, I) _
                                    & JISYFDW(52, I) _
                                    & JISYFDW(94, I) _
                                    & JISYFDW(95, I) _
                                    & JISYFDW(96, I) _
                                    & JISYFDW(53, I) _
                                    & JISYFDW(97, I) _
                                    & JISYFDW(98, I) _
                                    & JISYFDW(99, I) _
                                    & JISYFDW(54, I) _
                                    & JISYFDW(100, I) _
                                    & JISYFDW(101, I) _
                                    & JISYFDW(102, I) _
                                    & JISYFDW(55, I) _
                                    & JISYFDW(103, I) _
                                    & JISYFDW(104, I) _
                                    & JISYFDW(105, I) _
                                    & JISYFDW(56, I) _
                                    & JISYFDW(106, I) _
                                    & JISYFDW(107, I) _
                                    & JISYFDW(108, I) _
                                    & JISYFDW(57, I) _
                                    & JISYFDW(109, I) _
                                    & JISYFDW(110, I) _
                                    & JISYFDW(111, I) _
                                    & JISYFDW(58, I) _
                                    & JISYFDW(112, I) _
                                    & JISYFDW(113, I) _
                                    & JISYFDW(114, I) _
                                    & JISYFDW(59, I) _
                                    & JISYFDW(115, I) _
                                    & JISYFDW(116, I) _
                                    & JISYFDW(117, I) _
                                    & JISYFDW(60, I) _
                                    & JISYFDW(118, I) _
                                    & JISYFDW(119, I) _
                                    & JISYFDW(120, I) _
                                    & JISYFDW(61, I) _
                                    & JISYFDW(121, I) _
                                    & JISYFDW(122, I) _
                                    & JISYFDW(123, I) _
                                    & JISYFDW(124, I) _
                                    & JISYFDW(125, I) _
                                    & JISYFDW(126, I) _
                                    & JISYFDW(127, I) _
                                    & JISYFDW(128, I)

                ' Segment for sequence "02": the same interleaving, but the low side stops at
                ' column 55 and the segment ends with 106 to 110 in a row.
                Dim D02 As String = JISYFDW(77, I) _
                                    & JISYFDW(78, I) _
                                    & JISYFDW(47, I) _
                                    & JISYFDW(79, I) _
                                    & JISYFDW(80, I) _
                                    & JISYFDW(81, I) _
                                    & JISYFDW(48, I) _
                                    & JISYFDW(82, I) _
                                    & JISYFDW(83, I) _
                                    & JISYFDW(84, I) _
                                    & JISYFDW(49, I) _
                                    & JISYFDW(85, I) _
                                    & JISYFDW(86, I) _
                                    & JISYFDW(87, I) _
                                    & JISYFDW(50, I) _
                                    & JISYFDW(88, I) _
                                    & JISYFDW(89, I) _
                                    & JISYFDW(90, I) _
                                    & JISYFDW(51, I) _
                                    & JISYFDW(91, I) _
                                    & JISYFDW(92, I) _
                                    & JISYFDW(93, I) _
                                    & JISYFDW(52, I) _
                                    & JISYFDW(94, I) _
                                    & JISYFDW(95, I) _
                                    & JISYFDW(96, I) _
                                    & JISYFDW(53, I) _
                                    & JISYFDW(97, I) _
                                    & JISYFDW(98, I) _
                                    & JISYFDW(99, I) _
                                    & JISYFDW(54, I) _
                                    & JISYFDW(100, I) _
                                    & JISYFDW(101, I) _
                                    & JISYFDW(102, I) _
                                    & JISYFDW(55, I) _
                                    & JISYFDW(103, I) _
                                    & JISYFDW(104, I) _
                                    & JISYFDW(105, I) _
                                    & JISYFDW(106, I) _
                                    & JISYFDW(107, I) _
                                    & JISYFDW(108, I) _
                                    & JISYFDW(109, I) _
                                    & JISYFDW(110, I)

                ' Segment for "03" joins exactly the same columns in the same order as the "02"
                ' segment.
                Dim D03 As String = JISYFDW(77, I) _
                                    & JISYFDW(78, I) _
                                    & JISYFDW(47, I) _
                                    & JISYFDW(79, I) _
                                    & JISYFDW(80, I) _
                                    & JISYFDW(81, I) _
                                    & JISYFDW(48, I) _
                                    & JISYFDW(82, I) _
                                    & JISYFDW(83, I) _
                                    & JISYFDW(84, I) _
                                    & JISYFDW(49, I) _
                                    & JISYFDW(85, I) _
                                    & JISYFDW(86, I) _
                                    & JISYFDW(87, I) _
                                    & JISYFDW(50, I) _
                                    & JISYFDW(88, I) _
                                    & JISYFDW(89, I) _
                                    & JISYFDW(90, I) _
                                    & JISYFDW(51, I) _
                                    & JISYFDW(91, I) _
                                    & JISYFDW(92, I) _
                                    & JISYFDW(93, I) _
                                    & JISYFDW(52, I) _
                                    & JISYFDW(94, I) _
                                    & JISYFDW(95, I) _
                                    & JISYFDW(96, I) _
                                    & JISYFDW(53, I) _
                                    & JISYFDW(97, I) _
                                    & JISYFDW(98, I) _
                                    & JISYFDW(99, I) _
                                    & JISYFDW(54, I) _
                                    & JISYFDW(100, I) _
                                    & JISYFDW(101, I) _
                                    & JISYFDW(102, I) _
                                    & JISYFDW(55, I) _
                                    & JISYFDW(103, I) _
                                    & JISYFDW(104, I) _
                                    & JISYFDW(105, I) _
                                    & JISYFDW(106, I) _
                                    & JISYFDW(107, I) _
                                    & JISYFDW(108, I) _
                                    & JISYFDW(109, I) _
                                    & JISYFDW(110, I)

                ' Segment for "04" is the "02" column sequence extended by columns 111, 112 and
                ' 113.
                Dim D04 As String = JISYFDW(77, I) _
                                    & JISYFDW(78, I) _
                                    & JISYFDW(47, I) _
                                    & JISYFDW(79, I) _
                                    & JISYFDW(80, I) _
                                    & JISYFDW(81, I) _
                                    & JISYFDW(48, I) _
                                    & JISYFDW(82, I) _
                                    & JISYFDW(83, I) _
                                    & JISYFDW(84, I) _
                                    & JISYFDW(49, I) _
                                    & JISYFDW(85, I) _
                                    & JISYFDW(86, I) _
                                    & JISYFDW(87, I) _
                                    & JISYFDW(50, I) _
                                    & JISYFDW(88, I) _
                                    & JISYFDW(89, I) _
                                    & JISYFDW(90, I) _
                                    & JISYFDW(51, I) _
                                    & JISYFDW(91, I) _
                                    & JISYFDW(92, I) _
                                    & JISYFDW(93, I) _
                                    & JISYFDW(52, I) _
                                    & JISYFDW(94, I) _
                                    & JISYFDW(95, I) _
                                    & JISYFDW(96, I) _
                                    & JISYFDW(53, I) _
                                    & JISYFDW(97, I) _
                                    & JISYFDW(98, I) _
                                    & JISYFDW(99, I) _
                                    & JISYFDW(54, I) _
                                    & JISYFDW(100, I) _
                                    & JISYFDW(101, I) _
                                    & JISYFDW(102, I) _
                                    & JISYFDW(55, I) _
                                    & JISYFDW(103, I) _
                                    & JISYFDW(104, I) _
                                    & JISYFDW(105, I) _
                                    & JISYFDW(106, I) _
                                    & JISYFDW(107, I) _
                                    & JISYFDW(108, I) _
                                    & JISYFDW(109, I) _
                                    & JISYFDW(110, I) _
                                    & JISYFDW(111, I) _
                                    & JISYFDW(112, I) _
                                    & JISYFDW(113, I)

                ' Each segment is padded with spaces to 924 characters; for example, a
                ' 900-character D01 gets 24 spaces. A longer segment is left as it is, and the
                ' count is in .NET characters, not CP932 bytes. All four segments are built and
                ' padded for every row, though only one is written.
                If D01.Length < 924 Then
                    D01 = D01 & New String(" "c, 924 - D01.Length)
                End If
                If D02.Length < 924 Then
                    D02 = D02 & New String(" "c, 924 - D02.Length)
                End If
                If D03.Length < 924 Then
                    D03 = D03 & New String(" "c, 924 - D03.Length)
                End If
                If D04.Length < 924 Then
                    D04 = D04 & New String(" "c, 924 - D04.Length)
                End If

                '-----------------------------------------------------------------------------------------------------------------------------
                '各レコード編集
                HEAD2 = ""
                ' The record starts with columns 0 and 1, then the three-digit code, then columns
                ' 3, 4 and 5, then 84 spaces, then the segment chosen by column 3.
                HEAD2 = HEAD2 & JISYFDW(0, I)
                HEAD2 = HEAD2 & JISYFDW(1, I)   '保険者番号
                ' Val reads the leading number and ToString("000") pads it to three places, so "7"
                ' becomes "007" and "12" becomes "012"; text with no leading number gives "000".
                HEAD2 = HEAD2 & Val(data_hcd).ToString("000")   '管掌者
                HEAD2 = HEAD2 & JISYFDW(3, I)   '連番
                HEAD2 = HEAD2 & JISYFDW(4, I)   '資料1 or 仮資料2 or 確定3
                HEAD2 = HEAD2 & JISYFDW(5, I)   '施術年月

                HEAD2 = HEAD2 & New String(" "c, 84)

                ' Column 3 picks the data segment by exact text match, so "1" or " 1" does not
                ' equal "01".
                If JISYFDW(3, I) = "01" Then
                    HEAD2 = HEAD2 & D01     'データ段1
                ElseIf JISYFDW(3, I) = "02" Then
                    HEAD2 = HEAD2 & D02     'データ段2
                ElseIf JISYFDW(3, I) = "03" Then
                    HEAD2 = HEAD2 & D03     'データ段3
                ElseIf JISYFDW(3, I) = "04" Then
                    HEAD2 = HEAD2 & D04     'データ段4
                Else
                    ' Any other sequence value gives a record with the header only, which still
                    ' ends in CRLF.
                    HEAD2 = HEAD2 & ""
                End If
                ' CRLF is part of the stored record, so the write loop puts records back to back
                ' without adding line breaks.
                HEAD2 = HEAD2 & vbCrLf

                ReDim Preserve keys0(I) '１配列追加
                ReDim Preserve keys1(I) '１配列追加
                ReDim Preserve keys2(I) '１配列追加
                ReDim Preserve keys3(I) '１配列追加
                ReDim Preserve keys4(I) '１配列追加
                ReDim Preserve keys5(I) '１配列追加
                ReDim Preserve ary(I)   '１配列追加


                ' keys4 and keys5 are never filled here, so they add nothing to the key: index 0
                ' holds "" and later indexes hold Nothing, which & treats as empty.
                keys1(I) = JISYFDW(1, I)    '保険者番号
                keys2(I) = Val(data_hcd).ToString("000")    '管掌者
                keys3(I) = JISYFDW(3, I)    '連番
                ' ary(I) stays paired with the key parts at the same index until the sort.
                ary(I) = HEAD2
            Next

            ' A second pass builds the sort key as insurer number, three-digit code and sequence
            ' joined without separators; for example, "123456" & "007" & "01" gives "12345600701".
            For I As Integer = 0 To OUTCNT
                keys0(I) = keys0(I) & keys1(I)  '保険者番号
                keys0(I) = keys0(I) & keys2(I)  '管掌者
                keys0(I) = keys0(I) & keys3(I)  '連番
                keys0(I) = keys0(I) & keys4(I)
                keys0(I) = keys0(I) & keys5(I)
            Next
            ' Array.Sort reorders ary in step with keys0 using the default culture-aware string
            ' comparison; the sort is not stable, so records with equal keys may come out in any
            ' order.
            Array.Sort(keys0, ary)

            For I As Integer = 0 To OUTCNT
                ' Skips empty entries; in VB a Nothing string also compares equal to "".
                If ary(I) <> "" Then
                    sw.Write(ary(I))
                End If
            Next
            ' Close flushes the buffered text to the file before the Finally block runs.
            sw.Close()              'ファイルクローズ
        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as the inner exception.
            Throw New Exception("DJOY060055 " & ex.Message, ex)
        Finally
            ' Dispose after Close has no further effect; it matters when an exception skipped the
            ' Close.
            If sw IsNot Nothing Then sw.Dispose()
            ' And evaluates both sides; with no rows, the empty file just created is deleted so no
            ' zero-length output remains.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                ' Otherwise JISCNT grows by OUTCNT + 1, the number of rows processed; for example,
                ' OUTCNT = 4 adds 5. Being in Finally, this also runs when the method is leaving
                ' with an exception.
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If RS IsNot Nothing Then RS.Dispose()
        End Try

        ' Reached only when no exception left the Try block.
        DJOY060055 = True
    End Function

End Class
