' Writes one fixed-layout text line per row of JISYFDW (rows 0 to OUTCNT) to gPATH in code page
' 932, sorted by a key built from each row. Each line is made of columns 0 and 1, a three-digit
' insurer code, columns 3 to 5, 84 spaces, and a body padded to 924 characters. The body's columns
' are chosen by the type code in column 3. The lines go into ary with their keys in keys0, and
' Array.Sort puts them in order before they are written. Afterwards JISCNT grows by the row count,
' or, when OUTCNT is -1, the created file is deleted.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 実績データの作成（情報提供用）
    ''' </summary>
    Public Function DJOY07045F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, _
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside Try so that Finally can dispose a writer that was opened before a
        ' failure.
        Dim sr As System.IO.StreamWriter = Nothing
        Dim myreader As System.Data.Odbc.OdbcDataReader = Nothing

        Dim i As Integer

        Dim buf As String = ""
        Dim wUF100 As String
        Dim wUF101 As String
        Dim wUF102 As String
        Dim wUF103 As String
        Dim wUF120 As String
        Dim wUF131 As String
        Dim wUF121 As String
        Dim wUF132 As String
        Dim 旧保険者 As String

        ' Resets the shared key and line arrays to one element so that entries from an earlier
        ' call do not reach this sort.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)

        ' Index 0 starts as an empty string. ReDim Preserve later keeps it, and the key
        ' concatenation builds on it.
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        ' Every failure is rethrown from Catch, so a call that returns normally always reaches the
        ' True at the end.
        DJOY07045F09 = False
        Try

            ' Code page 932 is Shift_JIS. Passing False to the writer overwrites any existing file
            ' at gPATH.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            sr = New System.IO.StreamWriter(gPATH, False, enc)

            ' OUTCNT is the last row index, so when it is -1 the loop body never runs.
            For i = 0 To OUTCNT

                旧保険者 = Refer("保険者マスタ", "OLDHCD", "HCD=" + JISYFDW(2, i) + " and TCD=" + JISYFDW(1, i))
                ' A stored "0" counts the same as having no old code.
                If 旧保険者 = "0" Then
                    旧保険者 = ""
                End If


                Dim 旧保険者コード As String

                ' If an old code exists, it replaces column 2 as the insurer code used in the line
                ' and in the sort key.
                If 旧保険者 <> "" Then
                    旧保険者コード = 旧保険者
                Else
                    旧保険者コード = JISYFDW(2, i)
                End If

                ' wUF100 is column 140 followed by exactly the column sequence of wUF102. wUF101
                ' and wUF103 are identical, wUF120 and wUF121 are identical, and wUF131 and wUF132
                ' are identical. So type codes 02/04, 05/07 and 06/08 give the same body.
                wUF100 = JISYFDW(140, i) + JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(49, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(50, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(51, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(52, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(53, i) + JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)
                wUF101 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i)
                wUF102 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(49, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(50, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(51, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(52, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(53, i) + JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)
                wUF103 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i)
                wUF120 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(49, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(50, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(51, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(52, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(53, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)
                wUF131 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i)
                wUF121 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(49, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(50, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(51, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(52, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(53, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)
                wUF132 = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i)

                ' Padding only lengthens a body: a 900-character body gets 24 spaces, and a body
                ' longer than 924 characters is left at full length.
                If wUF100.Length < 924 Then
                    wUF100 = wUF100 + Space(924 - wUF100.Length)
                End If
                If wUF101.Length < 924 Then
                    wUF101 = wUF101 + Space(924 - wUF101.Length)
                End If
                If wUF102.Length < 924 Then
                    wUF102 = wUF102 + Space(924 - wUF102.Length)
                End If
                If wUF103.Length < 924 Then
                    wUF103 = wUF103 + Space(924 - wUF103.Length)
                End If
                If wUF120.Length < 924 Then
                    wUF120 = wUF120 + Space(924 - wUF120.Length)
                End If
                If wUF131.Length < 924 Then
                    wUF131 = wUF131 + Space(924 - wUF131.Length)
                End If
                If wUF121.Length < 924 Then
                    wUF121 = wUF121 + Space(924 - wUF121.Length)
                End If
                If wUF132.Length < 924 Then
                    wUF132 = wUF132 + Space(924 - wUF132.Length)
                End If

                ' The fixed prefix is columns 0 and 1, the insurer code, then columns 3, 4 and 5.
                buf = ""
                buf = buf + JISYFDW(0, i)
                buf = buf + JISYFDW(1, i)
                ' Val keeps leading digits and gives 0 for text without them. So "7" becomes
                ' "007", "abc" becomes "000", and "1234" stays four digits.
                buf = buf + Val(旧保険者コード).ToString("000")
                buf = buf + JISYFDW(3, i)
                buf = buf + JISYFDW(4, i)
                buf = buf + JISYFDW(5, i)
                ' 84 spaces separate the prefix from the body.
                buf = buf + Space(84)

                ' Type codes "01" to "08" pick a body. Any other value adds nothing, so that line
                ' is only the prefix and CRLF.
                If JISYFDW(3, i) = "01" Then
                    buf = buf + wUF100
                ElseIf JISYFDW(3, i) = "02" Then
                    buf = buf + wUF101
                ElseIf JISYFDW(3, i) = "03" Then
                    buf = buf + wUF102
                ElseIf JISYFDW(3, i) = "04" Then
                    buf = buf + wUF103
                ElseIf JISYFDW(3, i) = "05" Then
                    buf = buf + wUF120
                ElseIf JISYFDW(3, i) = "06" Then
                    buf = buf + wUF131
                ElseIf JISYFDW(3, i) = "07" Then
                    buf = buf + wUF121
                ElseIf JISYFDW(3, i) = "08" Then
                    buf = buf + wUF132
                Else
                    buf = buf + ""
                End If

                ' Each entry is a complete CRLF-terminated line, so the output is the sorted
                ' entries written back to back.
                buf = buf + vbCrLf


                ' Grows every array by one slot per row and keeps the earlier values. New slots in
                ' keys0, keys4 and keys5 start as Nothing, and VB string concatenation treats
                ' Nothing as an empty string.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' Only keys1 to keys3 are filled per row, so the sort key is column 1, the
                ' three-digit insurer code, then the type code.
                keys1(i) = JISYFDW(1, i)
                keys2(i) = Val(旧保険者コード).ToString("000")
                keys3(i) = JISYFDW(3, i)

                ary(i) = buf
            Next

            ' For example, column 1 "13", code "012" and type "01" give the key "1301201". The
            ' keys are joined without separators, so their order depends on each part having a
            ' consistent width.
            For i = 0 To OUTCNT
                keys0(i) = keys0(i) + keys1(i)
                keys0(i) = keys0(i) + keys2(i)
                keys0(i) = keys0(i) + keys3(i)
                keys0(i) = keys0(i) + keys4(i)
                keys0(i) = keys0(i) + keys5(i)
            Next

            ' Sorts ary in step with keys0 using the default string comparer. Array.Sort is not
            ' stable, so rows with equal keys may come out in any order.
            Array.Sort(keys0, ary)

            For i = 0 To OUTCNT
                ' Empty entries are skipped. Every entry built above holds at least the prefix and
                ' CRLF.
                If ary(i) <> "" Then
                    sr.Write(ary(i))
                End If
            Next

            ' Closing here flushes the file before Finally runs. The later Dispose on the closed
            ' writer does nothing more.
            sr.Close()

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("DJOY07045F09 " & ex.Message, ex)
        Finally
            ' Finally also runs after an exception, so the steps below happen on failure too.
            If sr IsNot Nothing Then sr.Dispose()
            ' With no rows, the file that the writer created empty is removed. Because And
            ' evaluates both sides, File.Exists is always called.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' Adds this call's row count (OUTCNT + 1) to JISCNT. On a failure partway through,
                ' the full count is still added.
                JISCNT = JISCNT + OUTCNT + 1

            End If
            If Not myreader Is Nothing Then
                myreader.Dispose()
            End If
        End Try

        ' Reached only when no exception was thrown.
        DJOY07045F09 = True
    End Function
End Class
