' Writes one fixed-width, Shift-JIS text file of insurer statistics records: one record per row of
' the shared two-dimensional array JISYFDW (first index column, second index row) for rows 0 to
' OUTCNT. Each record carries header columns, an insurer number from the 保険者マスタ lookup, 84 blank
' characters and a body layout chosen by the code in column 3. Records are collected in the
' class-level array ary with sort keys in keys0 to keys5, reordered by key and then written out.
' Afterwards the file is deleted when there were no rows; otherwise the row count is added to
' JISCNT.
Partial Public Class FPDCLASSjH30

    '日時総括表

    '保険者マスタ

    Public Function DJOY070321F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '------------------------------------------------------------------------------------
        '   機能      : 保険者統計帳票出力（日時総括表）
        '   機能説明  : 保険者統計帳票出力を行う
        '------------------------------------------------------------------------------------
        Dim dcom As System.Data.Odbc.OdbcCommand = Nothing
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim i As Integer
        Dim j As Integer
        ' Holds the single record being assembled for the current row; it is reset at the start of
        ' each iteration.
        Dim outStr As String = ""


        ' ReDim without Preserve throws away anything left in these class-level arrays from an
        ' earlier call, leaving one element each.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)

        ReDim ary(0)

        ' ReDim leaves element 0 as Nothing, so it is set to an empty string here; later elements
        ' added by ReDim Preserve stay Nothing unless assigned.
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        ' An exception is rethrown rather than returned as False, so True is only set once every
        ' step has finished.
        DJOY070321F09 = False

        Dim objWriter_1 As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift-JIS, and passing False to the StreamWriter overwrites any
            ' existing file at gPATH instead of appending.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            objWriter_1 = New System.IO.StreamWriter(gPATH, False, enc)

            ' With OUTCNT = -1 this loop and the later ones never run, and the Finally block then
            ' deletes the empty file.
            For i = 0 To OUTCNT

                Dim strHokenja As String
                Dim strHokenja2 As String

                ' Looks up OLDHCD where HCD is column 2 and TCD is column 1 of this row; the two
                ' values go into the condition exactly as stored.
                strHokenja = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                ' A stored old number of "0" means there is none, so the row's own column 2 number
                ' is used instead.
                If strHokenja = "0" Then strHokenja = ""
                strHokenja2 = If(strHokenja <> "", strHokenja, JISYFDW(2, i))

                ' Column 140, then seven groups: lead column 47 with 77..85, 48 with 86..94, and
                ' so on up to 53 with 131..139. wk_shin2 is the same sequence without column 140.
                Dim wk_shin1 As String = JISYFDW(140, i) & JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                ' Columns 47, 77..85, 48, 86..94, then 95..102 with no lead column; wk_shin3
                ' concatenates exactly the same sequence.
                Dim wk_shin10 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                Dim wk_shin2 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                Dim wk_shin3 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                ' Seven groups of a lead column and eight columns: 47 with 77..84, 48 with 85..92,
                ' up to 53 with 125..132. wk_shin6 is identical.
                Dim wk_shin4 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                ' Columns 47, 77..84, 48, then 85..99; wk_shin7 is identical.
                Dim wk_shin5 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)
                Dim wk_shin6 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                Dim wk_shin7 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)

                ' Bodies are padded with spaces to 924 characters but never cut, so a longer body
                ' makes the record wider. Example: a 900-character body gets 24 spaces.
                If wk_shin1.Length < 924 Then wk_shin1 += New String(" "c, 924 - wk_shin1.Length)
                If wk_shin10.Length < 924 Then wk_shin10 += New String(" "c, 924 - wk_shin10.Length)
                If wk_shin2.Length < 924 Then wk_shin2 += New String(" "c, 924 - wk_shin2.Length)
                If wk_shin3.Length < 924 Then wk_shin3 += New String(" "c, 924 - wk_shin3.Length)
                If wk_shin4.Length < 924 Then wk_shin4 += New String(" "c, 924 - wk_shin4.Length)
                If wk_shin5.Length < 924 Then wk_shin5 += New String(" "c, 924 - wk_shin5.Length)
                If wk_shin6.Length < 924 Then wk_shin6 += New String(" "c, 924 - wk_shin6.Length)
                If wk_shin7.Length < 924 Then wk_shin7 += New String(" "c, 924 - wk_shin7.Length)

                '日時総括表
                'データ
                outStr = ""

                'レコード識別区分
                outStr += JISYFDW(0, i)

                '保険者種別
                outStr += JISYFDW(1, i)

                '保険者番号
                outStr += Val(strHokenja2).ToString("000")

                '社保レコード区分
                outStr += JISYFDW(3, i)

                'レコード番号
                outStr += JISYFDW(4, i)

                'データ区分コード
                outStr += JISYFDW(5, i)

                'バッファー
                outStr += New String(" "c, 84)

                ' Codes "01" to "08" in column 3 choose wk_shin1, wk_shin10, wk_shin2, wk_shin3,
                ' wk_shin4, wk_shin5, wk_shin6 and wk_shin7 in that order. Any other code gives an
                ' empty body. Codes 02 and 04, 05 and 07, and 06 and 08 produce the same body
                ' text.
                outStr += If(JISYFDW(3, i) = "01", wk_shin1, If(JISYFDW(3, i) = "02", wk_shin10, If(JISYFDW(3, i) = "03", wk_shin2, If(JISYFDW(3, i) = "04", wk_shin3, If(JISYFDW(3, i) = "05", wk_shin4, If(JISYFDW(3, i) = "06", wk_shin5, If(JISYFDW(3, i) = "07", wk_shin6, If(JISYFDW(3, i) = "08", wk_shin7, ""))))))))

                ' Ending with CRLF means every stored record is a non-empty string.
                outStr += vbCrLf

                ' Each array grows by one slot per row and keeps what it already holds. New slots
                ' in keys0, keys4 and keys5 stay Nothing, which the & operator later treats as an
                ' empty string.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)

                ReDim Preserve ary(i)
                keys1(i) = JISYFDW(1, i)
                ' Val reads the leading number and the format gives three digits. Example: "12"
                ' becomes "012", and an empty string becomes "000".
                keys2(i) = Val(strHokenja2).ToString("000")
                keys3(i) = JISYFDW(3, i)
                ary(i) = outStr
            Next i

            For i = 0 To OUTCNT
                ' The sort key is column 1, then the three-digit insurer number, then column 3.
                ' keys4 and keys5 add nothing. Example: "1", "012" and "03" give "101203".
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next i

            ' The two-array form of Array.Sort moves each ary entry along with its key. The sort
            ' is not stable, so rows with equal keys can change their relative order.
            Array.Sort(keys0, ary)

            ' Records are written in sorted-key order. Each one already ends in CRLF, so no
            ' separator is added.
            For i = 0 To OUTCNT
                If ary(i) <> "" Then
                    objWriter_1.Write(ary(i))
                End If
            Next i

            ' Close flushes the buffered Shift-JIS text to the file before the Finally block runs.
            objWriter_1.Close()


        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOY070321F09 " & ex.Message, ex)
        Finally
            ' This block runs after both success and failure, so the file is released in either
            ' case.
            If objWriter_1 IsNot Nothing Then objWriter_1.Dispose()

            ' With no rows, the empty file created above is deleted instead of being left at
            ' gPATH.
            If OUTCNT = -1 And IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT keeps a running total across calls (OUTCNT 4 adds 5). Being in Finally,
                ' it is also increased when an exception is rethrown.
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Reached only when no exception was thrown.
        DJOY070321F09 = True

    End Function


End Class
