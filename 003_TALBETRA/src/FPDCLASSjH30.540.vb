' Writes the rows held in the shared JISYFDW table, rows 0 through OUTCNT, to a cp932 text file as
' fixed-layout lines ending in CRLF. For each row, the insurer code is swapped for the OLDHCD
' value from 保険者マスタ when a non-zero one is found. The record body is picked from eight layouts by
' the row's field 3 code. Lines are held in the shared ary array under keys built in keys0 from
' field 1, the 3-digit code and field 3, then sorted together and written in key order. JISCNT
' keeps a running row total, and a run with no rows leaves no file behind, so callers must fill
' JISYFDW and OUTCNT first.
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True only when every line was written; any failure is rethrown with the function
    ''' name prefixed, so the caller never sees False. The file at gPATH is overwritten on each
    ''' call.
    ''' </summary>
    Public Function DJOY070221F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        ' The shared key and line arrays are reset so entries from an earlier call cannot mix into
        ' this sort. Each array keeps one "" element so that Array.Sort and the final loop still
        ' work when OUTCNT is -1.
        keys0 = New String() {""}
        keys1 = New String() {""}
        keys2 = New String() {""}
        keys3 = New String() {""}
        keys4 = New String() {""}
        keys5 = New String() {""}
        ary = New String() {""}
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        DJOY070221F09 = False

        Dim swB As System.IO.StreamWriter = Nothing
        Try
            Dim enc As Encoding
            enc = Encoding.GetEncoding(932)  '932はcp932の番号

            ' Passing False for append truncates any existing file, and the file is created even
            ' when there are no rows to write.
            swB = New System.IO.StreamWriter(gPATH, False, enc)


            ' One output line is built per row, so OUTCNT is the index of the last row and -1
            ' means none.
            For cnt = 0 To OUTCNT

                ' Looks up OLDHCD in the master table, matched on this row's HCD (field 2) and TCD
                ' (field 1).
                Dim ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String
                ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, cnt) & " and TCD=" & JISYFDW(1, cnt))
                ' A stored "0" means no old code, so it is treated the same as an empty result.
                If ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "0" Then ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = ""
                ' Falls back to the row's own field 2 when no old code is found.
                Dim ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ1 As String
                ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ1 = If(ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <> "", ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, JISYFDW(2, cnt))

                Dim rec1 As String
                ' rec1 is field 140 followed by exactly the same field sequence as rec3.
                rec1 = JISYFDW(140, cnt) & JISYFDW(47, cnt) & JISYFDW(77, cnt) & JISYFDW(78, cnt) & JISYFDW(79, cnt) & JISYFDW(80, cnt) & JISYFDW(81, cnt) & JISYFDW(82, cnt) & JISYFDW(83, cnt) & JISYFDW(84, cnt) & JISYFDW(85, cnt) & JISYFDW(48, cnt) & JISYFDW(86, cnt) & JISYFDW(87, cnt) & JISYFDW(88, cnt) & JISYFDW(89, cnt) & JISYFDW(90, cnt) & JISYFDW(91, cnt) & JISYFDW(92, cnt) & JISYFDW(93, cnt) & JISYFDW(94, cnt) & JISYFDW(49, cnt) & JISYFDW(95, cnt) & JISYFDW(96, cnt) & JISYFDW(97, cnt) & JISYFDW(98, cnt) & JISYFDW(99, cnt) & JISYFDW(100, cnt) & JISYFDW(101, cnt) & JISYFDW(102, cnt) & JISYFDW(103, cnt) & JISYFDW(50, cnt) & JISYFDW(104, cnt) & JISYFDW(105, cnt) & JISYFDW(106, cnt) & JISYFDW(107, cnt) & JISYFDW(108, cnt) & JISYFDW(109, cnt) & JISYFDW(110, cnt) & JISYFDW(111, cnt) & JISYFDW(112, cnt) & JISYFDW(51, cnt) & JISYFDW(113, cnt) & JISYFDW(114, cnt) & JISYFDW(115, cnt) & JISYFDW(116, cnt) & JISYFDW(117, cnt) & JISYFDW(118, cnt) & JISYFDW(119, cnt) & JISYFDW(120, cnt) & JISYFDW(121, cnt) & JISYFDW(52, cnt) & JISYFDW(122, cnt) & JISYFDW(123, cnt) & JISYFDW(124, cnt) & JISYFDW(125, cnt) & JISYFDW(126, cnt) & JISYFDW(127, cnt) & JISYFDW(128, cnt) & JISYFDW(129, cnt) & JISYFDW(130, cnt) & JISYFDW(53, cnt) & JISYFDW(131, cnt) & JISYFDW(132, cnt) & JISYFDW(133, cnt) & JISYFDW(134, cnt) & JISYFDW(135, cnt) & JISYFDW(136, cnt) & JISYFDW(137, cnt) & JISYFDW(138, cnt) & JISYFDW(139, cnt)
                Dim rec2 As String
                ' rec2 and rec4 are built from the same 28 fields in the same order, and leave out
                ' fields 49 to 53 and 103 onward.
                rec2 = JISYFDW(47, cnt) & JISYFDW(77, cnt) & JISYFDW(78, cnt) & JISYFDW(79, cnt) & JISYFDW(80, cnt) & JISYFDW(81, cnt) & JISYFDW(82, cnt) & JISYFDW(83, cnt) & JISYFDW(84, cnt) & JISYFDW(85, cnt) & JISYFDW(48, cnt) & JISYFDW(86, cnt) & JISYFDW(87, cnt) & JISYFDW(88, cnt) & JISYFDW(89, cnt) & JISYFDW(90, cnt) & JISYFDW(91, cnt) & JISYFDW(92, cnt) & JISYFDW(93, cnt) & JISYFDW(94, cnt) & JISYFDW(95, cnt) & JISYFDW(96, cnt) & JISYFDW(97, cnt) & JISYFDW(98, cnt) & JISYFDW(99, cnt) & JISYFDW(100, cnt) & JISYFDW(101, cnt) & JISYFDW(102, cnt)
                Dim rec3 As String
                rec3 = JISYFDW(47, cnt) & JISYFDW(77, cnt) & JISYFDW(78, cnt) & JISYFDW(79, cnt) & JISYFDW(80, cnt) & JISYFDW(81, cnt) & JISYFDW(82, cnt) & JISYFDW(83, cnt) & JISYFDW(84, cnt) & JISYFDW(85, cnt) & JISYFDW(48, cnt) & JISYFDW(86, cnt) & JISYFDW(87, cnt) & JISYFDW(88, cnt) & JISYFDW(89, cnt) & JISYFDW(90, cnt) & JISYFDW(91, cnt) & JISYFDW(92, cnt) & JISYFDW(93, cnt) & JISYFDW(94, cnt) & JISYFDW(49, cnt) & JISYFDW(95, cnt) & JISYFDW(96, cnt) & JISYFDW(97, cnt) & JISYFDW(98, cnt) & JISYFDW(99, cnt) & JISYFDW(100, cnt) & JISYFDW(101, cnt) & JISYFDW(102, cnt) & JISYFDW(103, cnt) & JISYFDW(50, cnt) & JISYFDW(104, cnt) & JISYFDW(105, cnt) & JISYFDW(106, cnt) & JISYFDW(107, cnt) & JISYFDW(108, cnt) & JISYFDW(109, cnt) & JISYFDW(110, cnt) & JISYFDW(111, cnt) & JISYFDW(112, cnt) & JISYFDW(51, cnt) & JISYFDW(113, cnt) & JISYFDW(114, cnt) & JISYFDW(115, cnt) & JISYFDW(116, cnt) & JISYFDW(117, cnt) & JISYFDW(118, cnt) & JISYFDW(119, cnt) & JISYFDW(120, cnt) & JISYFDW(121, cnt) & JISYFDW(52, cnt) & JISYFDW(122, cnt) & JISYFDW(123, cnt) & JISYFDW(124, cnt) & JISYFDW(125, cnt) & JISYFDW(126, cnt) & JISYFDW(127, cnt) & JISYFDW(128, cnt) & JISYFDW(129, cnt) & JISYFDW(130, cnt) & JISYFDW(53, cnt) & JISYFDW(131, cnt) & JISYFDW(132, cnt) & JISYFDW(133, cnt) & JISYFDW(134, cnt) & JISYFDW(135, cnt) & JISYFDW(136, cnt) & JISYFDW(137, cnt) & JISYFDW(138, cnt) & JISYFDW(139, cnt)
                Dim rec4 As String
                rec4 = JISYFDW(47, cnt) & JISYFDW(77, cnt) & JISYFDW(78, cnt) & JISYFDW(79, cnt) & JISYFDW(80, cnt) & JISYFDW(81, cnt) & JISYFDW(82, cnt) & JISYFDW(83, cnt) & JISYFDW(84, cnt) & JISYFDW(85, cnt) & JISYFDW(48, cnt) & JISYFDW(86, cnt) & JISYFDW(87, cnt) & JISYFDW(88, cnt) & JISYFDW(89, cnt) & JISYFDW(90, cnt) & JISYFDW(91, cnt) & JISYFDW(92, cnt) & JISYFDW(93, cnt) & JISYFDW(94, cnt) & JISYFDW(95, cnt) & JISYFDW(96, cnt) & JISYFDW(97, cnt) & JISYFDW(98, cnt) & JISYFDW(99, cnt) & JISYFDW(100, cnt) & JISYFDW(101, cnt) & JISYFDW(102, cnt)
                Dim rec5 As String
                ' rec5 to rec8 put field 48 after field 84 rather than after 85. rec5 matches
                ' rec7, and rec6 matches rec8.
                rec5 = JISYFDW(47, cnt) & JISYFDW(77, cnt) & JISYFDW(78, cnt) & JISYFDW(79, cnt) & JISYFDW(80, cnt) & JISYFDW(81, cnt) & JISYFDW(82, cnt) & JISYFDW(83, cnt) & JISYFDW(84, cnt) & JISYFDW(48, cnt) & JISYFDW(85, cnt) & JISYFDW(86, cnt) & JISYFDW(87, cnt) & JISYFDW(88, cnt) & JISYFDW(89, cnt) & JISYFDW(90, cnt) & JISYFDW(91, cnt) & JISYFDW(92, cnt) & JISYFDW(49, cnt) & JISYFDW(93, cnt) & JISYFDW(94, cnt) & JISYFDW(95, cnt) & JISYFDW(96, cnt) & JISYFDW(97, cnt) & JISYFDW(98, cnt) & JISYFDW(99, cnt) & JISYFDW(100, cnt) & JISYFDW(50, cnt) & JISYFDW(101, cnt) & JISYFDW(102, cnt) & JISYFDW(103, cnt) & JISYFDW(104, cnt) & JISYFDW(105, cnt) & JISYFDW(106, cnt) & JISYFDW(107, cnt) & JISYFDW(108, cnt) & JISYFDW(51, cnt) & JISYFDW(109, cnt) & JISYFDW(110, cnt) & JISYFDW(111, cnt) & JISYFDW(112, cnt) & JISYFDW(113, cnt) & JISYFDW(114, cnt) & JISYFDW(115, cnt) & JISYFDW(116, cnt) & JISYFDW(52, cnt) & JISYFDW(117, cnt) & JISYFDW(118, cnt) & JISYFDW(119, cnt) & JISYFDW(120, cnt) & JISYFDW(121, cnt) & JISYFDW(122, cnt) & JISYFDW(123, cnt) & JISYFDW(124, cnt) & JISYFDW(53, cnt) & JISYFDW(125, cnt) & JISYFDW(126, cnt) & JISYFDW(127, cnt) & JISYFDW(128, cnt) & JISYFDW(129, cnt) & JISYFDW(130, cnt) & JISYFDW(131, cnt) & JISYFDW(132, cnt)
                Dim rec6 As String
                rec6 = JISYFDW(47, cnt) & JISYFDW(77, cnt) & JISYFDW(78, cnt) & JISYFDW(79, cnt) & JISYFDW(80, cnt) & JISYFDW(81, cnt) & JISYFDW(82, cnt) & JISYFDW(83, cnt) & JISYFDW(84, cnt) & JISYFDW(48, cnt) & JISYFDW(85, cnt) & JISYFDW(86, cnt) & JISYFDW(87, cnt) & JISYFDW(88, cnt) & JISYFDW(89, cnt) & JISYFDW(90, cnt) & JISYFDW(91, cnt) & JISYFDW(92, cnt) & JISYFDW(93, cnt) & JISYFDW(94, cnt) & JISYFDW(95, cnt) & JISYFDW(96, cnt) & JISYFDW(97, cnt) & JISYFDW(98, cnt) & JISYFDW(99, cnt)
                Dim rec7 As String
                rec7 = JISYFDW(47, cnt) & JISYFDW(77, cnt) & JISYFDW(78, cnt) & JISYFDW(79, cnt) & JISYFDW(80, cnt) & JISYFDW(81, cnt) & JISYFDW(82, cnt) & JISYFDW(83, cnt) & JISYFDW(84, cnt) & JISYFDW(48, cnt) & JISYFDW(85, cnt) & JISYFDW(86, cnt) & JISYFDW(87, cnt) & JISYFDW(88, cnt) & JISYFDW(89, cnt) & JISYFDW(90, cnt) & JISYFDW(91, cnt) & JISYFDW(92, cnt) & JISYFDW(49, cnt) & JISYFDW(93, cnt) & JISYFDW(94, cnt) & JISYFDW(95, cnt) & JISYFDW(96, cnt) & JISYFDW(97, cnt) & JISYFDW(98, cnt) & JISYFDW(99, cnt) & JISYFDW(100, cnt) & JISYFDW(50, cnt) & JISYFDW(101, cnt) & JISYFDW(102, cnt) & JISYFDW(103, cnt) & JISYFDW(104, cnt) & JISYFDW(105, cnt) & JISYFDW(106, cnt) & JISYFDW(107, cnt) & JISYFDW(108, cnt) & JISYFDW(51, cnt) & JISYFDW(109, cnt) & JISYFDW(110, cnt) & JISYFDW(111, cnt) & JISYFDW(112, cnt) & JISYFDW(113, cnt) & JISYFDW(114, cnt) & JISYFDW(115, cnt) & JISYFDW(116, cnt) & JISYFDW(52, cnt) & JISYFDW(117, cnt) & JISYFDW(118, cnt) & JISYFDW(119, cnt) & JISYFDW(120, cnt) & JISYFDW(121, cnt) & JISYFDW(122, cnt) & JISYFDW(123, cnt) & JISYFDW(124, cnt) & JISYFDW(53, cnt) & JISYFDW(125, cnt) & JISYFDW(126, cnt) & JISYFDW(127, cnt) & JISYFDW(128, cnt) & JISYFDW(129, cnt) & JISYFDW(130, cnt) & JISYFDW(131, cnt) & JISYFDW(132, cnt)
                Dim rec8 As String
                rec8 = JISYFDW(47, cnt) & JISYFDW(77, cnt) & JISYFDW(78, cnt) & JISYFDW(79, cnt) & JISYFDW(80, cnt) & JISYFDW(81, cnt) & JISYFDW(82, cnt) & JISYFDW(83, cnt) & JISYFDW(84, cnt) & JISYFDW(48, cnt) & JISYFDW(85, cnt) & JISYFDW(86, cnt) & JISYFDW(87, cnt) & JISYFDW(88, cnt) & JISYFDW(89, cnt) & JISYFDW(90, cnt) & JISYFDW(91, cnt) & JISYFDW(92, cnt) & JISYFDW(93, cnt) & JISYFDW(94, cnt) & JISYFDW(95, cnt) & JISYFDW(96, cnt) & JISYFDW(97, cnt) & JISYFDW(98, cnt) & JISYFDW(99, cnt)

                ' Each body is padded with spaces to 924 characters, and a longer body is left as
                ' it is. For example, a 600-character body gets 324 spaces. Length here counts
                ' characters, not cp932 bytes.
                If rec1.Length < 924 Then rec1 &= New String(" "c, 924 - rec1.Length)
                If rec2.Length < 924 Then rec2 &= New String(" "c, 924 - rec2.Length)
                If rec3.Length < 924 Then rec3 &= New String(" "c, 924 - rec3.Length)
                If rec4.Length < 924 Then rec4 &= New String(" "c, 924 - rec4.Length)
                If rec5.Length < 924 Then rec5 &= New String(" "c, 924 - rec5.Length)
                If rec6.Length < 924 Then rec6 &= New String(" "c, 924 - rec6.Length)
                If rec7.Length < 924 Then rec7 &= New String(" "c, 924 - rec7.Length)
                If rec8.Length < 924 Then rec8 &= New String(" "c, 924 - rec8.Length)

                Dim writeLine1 As String = ""
                writeLine1 &= JISYFDW(0, cnt)
                writeLine1 &= JISYFDW(1, cnt)
                ' Val turns the code into a number and "000" pads it to three digits. For example,
                ' "12" gives "012", and an empty or non-numeric value gives "000".
                writeLine1 &= Val(ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ1).ToString("000")
                writeLine1 &= JISYFDW(3, cnt)
                writeLine1 &= JISYFDW(4, cnt)
                writeLine1 &= JISYFDW(5, cnt)
                ' This is a fixed 84-space filler between the header fields and the body.
                writeLine1 &= New String(" "c, 84)

                ' The body is chosen by the code in field 3, "01" to "08". Any other code gives an
                ' empty body, but the header and line break are still written.
                writeLine1 &= If(JISYFDW(3, cnt) = "01", rec1, If(JISYFDW(3, cnt) = "02", rec2, If(JISYFDW(3, cnt) = "03", rec3, If(JISYFDW(3, cnt) = "04", rec4, If(JISYFDW(3, cnt) = "05", rec5, If(JISYFDW(3, cnt) = "06", rec6, If(JISYFDW(3, cnt) = "07", rec7, If(JISYFDW(3, cnt) = "08", rec8, ""))))))))
                writeLine1 &= vbCrLf

                ' ReDim Preserve grows each array to cnt+1 elements while keeping earlier ones.
                ' The new elements of keys0, keys4 and keys5 stay Nothing, because only keys1 to
                ' keys3 and ary are set below.
                ReDim Preserve keys0(cnt)
                ReDim Preserve keys1(cnt)
                ReDim Preserve keys2(cnt)
                ReDim Preserve keys3(cnt)
                ReDim Preserve keys4(cnt)
                ReDim Preserve keys5(cnt)
                ReDim Preserve ary(cnt)

                keys1(cnt) = JISYFDW(1, cnt)
                keys2(cnt) = Val(ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ1).ToString("000")
                keys3(cnt) = JISYFDW(3, cnt)
                ary(cnt) = writeLine1

            Next

            ' Builds the sort key for each row. Nothing elements concatenate as empty strings, so
            ' keys4 and keys5 add nothing. For example, field 1 "13", code "012" and field 3 "02"
            ' give "1301202".
            For cnt = 0 To OUTCNT
                keys0(cnt) &= keys1(cnt)
                keys0(cnt) &= keys2(cnt)
                keys0(cnt) &= keys3(cnt)
                keys0(cnt) &= keys4(cnt)
                keys0(cnt) &= keys5(cnt)
            Next

            ' Sorts ary in place along with keys0, using the default string comparer. Rows with
            ' equal keys are not guaranteed to keep their input order.
            Array.Sort(keys0, ary)

            For cnt = 0 To OUTCNT
                ' Only non-empty entries are written, which also skips the placeholder "" left
                ' when no rows were built.
                If ary(cnt) <> "" Then
                    swB.Write(ary(cnt))
                End If
            Next

            ' Closing here flushes the writer before the Finally block checks or deletes the file.
            swB.Close()

        Catch ex As Exception
            ' The original exception is kept as the inner exception, so its stack trace is not
            ' lost.
            Throw New Exception("DJOY070221F09 " & ex.Message, ex)
        Finally
            If swB IsNot Nothing Then swB.Dispose()

            ' With no rows, the empty file created by the writer is deleted. Otherwise the row
            ' count is added to JISCNT. This block also runs when an exception is propagating, so
            ' the count is updated in that case too.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT += OUTCNT + 1
            End If

            If Not (myReader Is Nothing) Then
                myReader.Dispose()
            End If

        End Try

        ' This line is reached only when no exception was thrown.
        DJOY070221F09 = True

    End Function

End Class
