' Writes one fixed-layout text record for each row 0 to OUTCNT of the class-level table JISYFDW to
' the file at gPATH, then adds the row count to JISCNT. For each row it may swap the field 2 code
' for one looked up via Refer in 保険者マスタ. It then builds a head from fields 0 to 5 and an 84-space
' filler, and appends a body whose field order depends on field 3. Records are gathered in the
' class-level array ary and sorted by keys built in keys0 from keys1 to keys5. They are written in
' that order. JISYFDW and OUTCNT are only read here, while the key arrays and ary are reset and
' left holding the sorted results.
Partial Public Class FPDCLASSjH30

    Public Function DJOY070311F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dtr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim outDW As String = ""

        ' Resets the class-level key and record arrays to a single empty element so entries from
        ' an earlier call cannot enter this sort; the loop below regrows them with ReDim Preserve.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        ' Errors are rethrown from the Catch rather than returned, so a normal return always
        ' yields True and this False never reaches the caller.
        DJOY070311F09 = False

        Dim sw As System.IO.StreamWriter = Nothing
        Try

            ' Passing False for append means any existing file at gPATH is overwritten; the
            ' 924-width padding below counts characters, not bytes in code page 932.
            Dim enc = System.Text.Encoding.GetEncoding(932)
            sw = New System.IO.StreamWriter(gPATH, False, enc)

            For j As Integer = 0 To OUTCNT
                Dim 新保険者番号 As String = ""
                新保険者番号 = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, j) & " and TCD=" & JISYFDW(1, j))
                If 新保険者番号 = "0" Then
                    新保険者番号 = ""
                End If
                ' Field 2 is kept unless the lookup gave a non-empty code, which then replaces it
                ' in both the written record and the sort key.
                Dim 新HCD As String = JISYFDW(2, j)
                If 新保険者番号 <> "" Then
                    新HCD = 新保険者番号
                End If

                ' All eight body layouts are built for every row although only one is used; they
                ' differ in field order and length: 01 is 03 with field 140 in front, 02 matches
                ' 04, 05 matches 07 and 06 matches 08.
                Dim strPrint01 As String
                strPrint01 = JISYFDW(140, j) & JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(85, j) & JISYFDW(48, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(49, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(50, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) & JISYFDW(109, j) & JISYFDW(110, j) & JISYFDW(111, j) & JISYFDW(112, j) & JISYFDW(51, j) & JISYFDW(113, j) & JISYFDW(114, j) & JISYFDW(115, j) & JISYFDW(116, j) & JISYFDW(117, j) & JISYFDW(118, j) & JISYFDW(119, j) & JISYFDW(120, j) & JISYFDW(121, j) & JISYFDW(52, j) & JISYFDW(122, j) & JISYFDW(123, j) & JISYFDW(124, j) & JISYFDW(125, j) & JISYFDW(126, j) & JISYFDW(127, j) & JISYFDW(128, j) & JISYFDW(129, j) & JISYFDW(130, j) & JISYFDW(53, j) & JISYFDW(131, j) & JISYFDW(132, j) & JISYFDW(133, j) & JISYFDW(134, j) & JISYFDW(135, j) & JISYFDW(136, j) & JISYFDW(137, j) & JISYFDW(138, j) & JISYFDW(139, j)
                Dim strPrint02 As String
                strPrint02 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(85, j) & JISYFDW(48, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) & JISYFDW(101, j) & JISYFDW(102, j)
                Dim strPrint03 As String
                strPrint03 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(85, j) & JISYFDW(48, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(49, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(50, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) & JISYFDW(109, j) & JISYFDW(110, j) & JISYFDW(111, j) & JISYFDW(112, j) & JISYFDW(51, j) & JISYFDW(113, j) & JISYFDW(114, j) & JISYFDW(115, j) & JISYFDW(116, j) & JISYFDW(117, j) & JISYFDW(118, j) & JISYFDW(119, j) & JISYFDW(120, j) & JISYFDW(121, j) & JISYFDW(52, j) & JISYFDW(122, j) & JISYFDW(123, j) & JISYFDW(124, j) & JISYFDW(125, j) & JISYFDW(126, j) & JISYFDW(127, j) & JISYFDW(128, j) & JISYFDW(129, j) & JISYFDW(130, j) & JISYFDW(53, j) & JISYFDW(131, j) & JISYFDW(132, j) & JISYFDW(133, j) & JISYFDW(134, j) & JISYFDW(135, j) & JISYFDW(136, j) & JISYFDW(137, j) & JISYFDW(138, j) & JISYFDW(139, j)
                Dim strPrint04 As String
                strPrint04 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(85, j) & JISYFDW(48, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) & JISYFDW(101, j) & JISYFDW(102, j)
                Dim strPrint05 As String
                strPrint05 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(48, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(49, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) & JISYFDW(50, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) & JISYFDW(51, j) & JISYFDW(109, j) & JISYFDW(110, j) & JISYFDW(111, j) & JISYFDW(112, j) & JISYFDW(113, j) & JISYFDW(114, j) & JISYFDW(115, j) & JISYFDW(116, j) & JISYFDW(52, j) & JISYFDW(117, j) & JISYFDW(118, j) & JISYFDW(119, j) & JISYFDW(120, j) & JISYFDW(121, j) & JISYFDW(122, j) & JISYFDW(123, j) & JISYFDW(124, j) & JISYFDW(53, j) & JISYFDW(125, j) & JISYFDW(126, j) & JISYFDW(127, j) & JISYFDW(128, j) & JISYFDW(129, j) & JISYFDW(130, j) & JISYFDW(131, j) & JISYFDW(132, j)
                Dim strPrint06 As String
                strPrint06 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(48, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j)
                Dim strPrint07 As String
                strPrint07 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(48, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(49, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) & JISYFDW(50, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) & JISYFDW(51, j) & JISYFDW(109, j) & JISYFDW(110, j) & JISYFDW(111, j) & JISYFDW(112, j) & JISYFDW(113, j) & JISYFDW(114, j) & JISYFDW(115, j) & JISYFDW(116, j) & JISYFDW(52, j) & JISYFDW(117, j) & JISYFDW(118, j) & JISYFDW(119, j) & JISYFDW(120, j) & JISYFDW(121, j) & JISYFDW(122, j) & JISYFDW(123, j) & JISYFDW(124, j) & JISYFDW(53, j) & JISYFDW(125, j) & JISYFDW(126, j) & JISYFDW(127, j) & JISYFDW(128, j) & JISYFDW(129, j) & JISYFDW(130, j) & JISYFDW(131, j) & JISYFDW(132, j)
                Dim strPrint08 As String
                strPrint08 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(48, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j)

                ' Each body is right-padded with spaces to 924 characters; a body already that
                ' long or longer is left as it is, not truncated, so the record grows.
                If strPrint01.Length < 924 Then
                    strPrint01 += New String(" "c, 924 - strPrint01.Length)
                End If
                If strPrint02.Length < 924 Then
                    strPrint02 += New String(" "c, 924 - strPrint02.Length)
                End If
                If strPrint03.Length < 924 Then
                    strPrint03 += New String(" "c, 924 - strPrint03.Length)
                End If
                If strPrint04.Length < 924 Then
                    strPrint04 += New String(" "c, 924 - strPrint04.Length)
                End If
                If strPrint05.Length < 924 Then
                    strPrint05 += New String(" "c, 924 - strPrint05.Length)
                End If
                If strPrint06.Length < 924 Then
                    strPrint06 += New String(" "c, 924 - strPrint06.Length)
                End If
                If strPrint07.Length < 924 Then
                    strPrint07 += New String(" "c, 924 - strPrint07.Length)
                End If
                If strPrint08.Length < 924 Then
                    strPrint08 += New String(" "c, 924 - strPrint08.Length)
                End If

                outDW = ""
                outDW = outDW & JISYFDW(0, j)
                outDW = outDW & JISYFDW(1, j)
                ' Val parses the leading number and "000" zero-pads it to at least three digits:
                ' "7" becomes "007", "" becomes "000", and 1234 stays "1234".
                outDW = outDW & Val(新HCD).ToString("000")
                outDW = outDW & JISYFDW(3, j)
                outDW = outDW & JISYFDW(4, j)
                outDW = outDW & JISYFDW(5, j)
                ' Fixed 84-space gap between the head fields and the body.
                outDW = outDW & New String(" "c, 84)
                ' The body is chosen by the exact text of field 3; a value outside "01" to "08",
                ' such as "1" or "09", gets no body, leaving only the head and filler.
                outDW = outDW & If(JISYFDW(3, j) = "01", strPrint01, If(JISYFDW(3, j) = "02", strPrint02, If(JISYFDW(3, j) = "03", strPrint03, If(JISYFDW(3, j) = "04", strPrint04, If(JISYFDW(3, j) = "05", strPrint05, If(JISYFDW(3, j) = "06", strPrint06, If(JISYFDW(3, j) = "07", strPrint07, If(JISYFDW(3, j) = "08", strPrint08, ""))))))))

                outDW = outDW & vbCrLf

                ' Grows each array to j+1 elements on every row; keys0, keys4 and keys5 are never
                ' assigned here, so their new elements stay Nothing, which concatenates as an
                ' empty string below.
                ReDim Preserve keys0(j)
                ReDim Preserve keys1(j)
                ReDim Preserve keys2(j)
                ReDim Preserve keys3(j)
                ReDim Preserve keys4(j)
                ReDim Preserve keys5(j)
                ReDim Preserve ary(j)
                keys1(j) = JISYFDW(1, j)
                ' Stores the same three-digit form that was written into the record, so the sort
                ' order matches the written text.
                keys2(j) = Val(新HCD).ToString("000")
                keys3(j) = JISYFDW(3, j)
                ary(j) = outDW

            Next

            For j As Integer = 0 To OUTCNT
                ' The sort key is field 1, then the three-digit code, then field 3. For example,
                ' "12" plus "007" plus "03" gives "1200703". Keys compare as strings, so fields of
                ' unequal length can sort out of numeric order.
                keys0(j) = keys0(j) & keys1(j)
                keys0(j) = keys0(j) & keys2(j)
                keys0(j) = keys0(j) & keys3(j)
                keys0(j) = keys0(j) & keys4(j)
                keys0(j) = keys0(j) & keys5(j)
            Next
            ' Reorders ary in step with keys0; Array.Sort is not stable, so rows with equal keys
            ' may come out in any relative order.
            Array.Sort(keys0, ary)

            For j As Integer = 0 To OUTCNT
                If Not ary(j) = "" Then
                    sw.Write(ary(j))
                End If
            Next

            ' Closing flushes the buffered text to disk; the Dispose in Finally also releases the
            ' file when an exception skipped this line.
            sw.Close()

        Catch ex As Exception
            ' Wraps any failure with the method name prefixed and keeps the original exception as
            ' InnerException.
            Throw New Exception("DJOY070311F09 " & ex.Message, ex)
        Finally
            If sw IsNot Nothing Then sw.Dispose()

            ' An OUTCNT of -1 means no rows, so the empty file just created is deleted. Otherwise
            ' the row count OUTCNT+1 is added to JISCNT; for example, OUTCNT 4 adds 5. Because
            ' this sits in Finally, it also runs when an exception was thrown partway through
            ' writing.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If dtr IsNot Nothing Then
                dtr.Dispose()
            End If

        End Try
        DJOY070311F09 = True
    End Function
End Class
