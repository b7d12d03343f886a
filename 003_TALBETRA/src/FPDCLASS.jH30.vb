' Turns the rows of the shared table JISYFDW, indexes 0 through OUTCNT, into fixed-layout text
' lines and writes them, sorted by a composed key, to a file encoded in code page 932 (Shift_JIS).
' For each row it resolves the insurer number through a Refer lookup, writes a header from the
' leading columns, then appends one of six column orderings chosen by the record kind held in
' column 3. The class fields keys0 to keys5 and ary are reset at the start of each call and carry
' the keys and lines until the sort, while JISCNT accumulates record counts across calls. JISYFDW
' and OUTCNT must already be filled before the call.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' gPATH names the output file; the rows, the last row index OUTCNT and the running total
    ''' JISCNT come from class state rather than from the parameters.
    ''' </summary>
    Public Function DJOY060317(g開始年度 As String, g終了年度 As String, gPATH As String,
                    gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim 出力ﾊﾞｯﾌｧ As String = ""
        Dim objWriter As System.IO.StreamWriter = Nothing
        ' Reset the class-level key and line arrays to one empty element so keys and lines from an
        ' earlier call cannot reach this sort; when OUTCNT is -1 they stay at this size and the
        ' sort below works on that single empty pair.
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

        ' This False is never returned: an error leaves through the rethrow in the Catch, and a
        ' normal run ends by setting True.
        DJOY060317 = False
        Try
            'ファイル書込み
            Dim MS932 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            'ファイルＯＰＥＮ(引数２はOverWriteかどうか False=OverWrite)
            objWriter = New System.IO.StreamWriter(gPATH, False, MS932)
            ' OUTCNT is the last row index, not a count: OUTCNT 2 processes rows 0, 1 and 2.
            For i As Integer = 0 To OUTCNT
                Dim w保険者番号 As String
                ' The lookup uses column 2 as HCD and column 1 as TCD, placed into the condition
                ' text by plain concatenation, so both must hold values that form a valid
                ' condition.
                Dim w旧保険者 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                ' A stored "0" means no old code, so it is mapped to empty and the current code in
                ' column 2 is used instead.
                If w旧保険者 = "0" Then w旧保険者 = ""
                ' Example: column 2 "15" with old code "7" gives "7", written below as "007"; with
                ' old code "0" it gives "15".
                w保険者番号 = If(w旧保険者 <> "", w旧保険者, JISYFDW(2, i))
                Dim wSW01 As String
                Dim wSW0102 As String
                Dim wSW0103 As String
                Dim wSW0104 As String
                Dim wSW02 As String
                Dim wSW03 As String

                ' Kind "01": columns 27 to 30, 7 and 8 are mixed into the opening run, column 47
                ' follows 81, and columns 48 to 55 each follow a run of six columns starting at
                ' 82; the layout ends with 130 to 136.
                wSW01 = JISYFDW(77, i) & JISYFDW(27, i) & JISYFDW(78, i) & JISYFDW(28, i) &
                        JISYFDW(7, i) & JISYFDW(8, i) & JISYFDW(29, i) & JISYFDW(79, i) & JISYFDW(30, i) & JISYFDW(80, i) &
                        JISYFDW(81, i) &
                        JISYFDW(47, i) &
                        JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) &
                        JISYFDW(87, i) &
                        JISYFDW(48, i) &
                        JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
                        JISYFDW(93, i) &
                        JISYFDW(49, i) &
                        JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) &
                        JISYFDW(99, i) &
                        JISYFDW(50, i) &
                        JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) &
                        JISYFDW(105, i) &
                        JISYFDW(51, i) &
                        JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) &
                        JISYFDW(111, i) &
                        JISYFDW(52, i) &
                        JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) &
                        JISYFDW(117, i) &
                        JISYFDW(53, i) &
                        JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) &
                        JISYFDW(123, i) &
                        JISYFDW(54, i) &
                        JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) &
                        JISYFDW(129, i) &
                        JISYFDW(55, i) &
                        JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) &
                        JISYFDW(135, i) & JISYFDW(136, i)

                ' Kind "02": columns 77 to 136 in order, with 47 to 54 inserted after 88, 94, 100
                ' and every sixth column after that, up to 130.
                wSW0102 = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) &
                        JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) &
                        JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) &
                        JISYFDW(88, i) & JISYFDW(47, i) & JISYFDW(89, i) & JISYFDW(90, i) &
                        JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                        JISYFDW(48, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) &
                        JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(49, i) &
                        JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) &
                        JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(50, i) & JISYFDW(107, i) &
                        JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) &
                        JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) &
                        JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) &
                        JISYFDW(52, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) &
                        JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) &
                        JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) &
                        JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(54, i) & JISYFDW(131, i) &
                        JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) &
                        JISYFDW(136, i)
                ' Kind "03" is short, column 47 then 77 to 83; the padding below fills the rest of
                ' the width with spaces.
                wSW0103 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) &
                        JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) &
                        JISYFDW(83, i)
                ' Kind "04" follows the kind "02" order but stops after column 131, so column 54
                ' and columns 132 to 136 are left out; kind "05" below is built identically.
                wSW0104 = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) &
                        JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) &
                        JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) &
                        JISYFDW(88, i) & JISYFDW(47, i) & JISYFDW(89, i) & JISYFDW(90, i) &
                        JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                        JISYFDW(48, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) &
                        JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(49, i) &
                        JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) &
                        JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(50, i) & JISYFDW(107, i) &
                        JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) &
                        JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) &
                        JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) &
                        JISYFDW(52, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) &
                        JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) &
                        JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) &
                        JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i)
                wSW02 = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) &
                        JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) &
                        JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) &
                        JISYFDW(88, i) & JISYFDW(47, i) & JISYFDW(89, i) & JISYFDW(90, i) &
                        JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                        JISYFDW(48, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) &
                        JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(49, i) &
                        JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) &
                        JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(50, i) & JISYFDW(107, i) &
                        JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) &
                        JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) &
                        JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) &
                        JISYFDW(52, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) &
                        JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) &
                        JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) &
                        JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i)
                ' Kind "06" runs 77 to 92 with 67, 68 and 69 inserted after 89, 91 and 92.
                wSW03 = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) &
                        JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) &
                        JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) &
                        JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(67, i) & JISYFDW(90, i) &
                        JISYFDW(91, i) & JISYFDW(68, i) & JISYFDW(92, i) & JISYFDW(69, i)
                ' Pad each body to at least 924 characters so short columns still give a
                ' full-width line; a longer body is kept whole, not cut. Length counts characters,
                ' not the bytes written in code page 932, so full-width text makes the written
                ' line longer in bytes.
                If wSW01.Length < 924 Then
                    wSW01 = wSW01 & Space(924 - wSW01.Length)
                End If
                If wSW0102.Length < 924 Then
                    wSW0102 = wSW0102 & Space(924 - wSW0102.Length)
                End If
                If wSW0103.Length < 924 Then
                    wSW0103 = wSW0103 & Space(924 - wSW0103.Length)
                End If
                If wSW0104.Length < 924 Then
                    wSW0104 = wSW0104 & Space(924 - wSW0104.Length)
                End If
                If wSW02.Length < 924 Then
                    wSW02 = wSW02 & Space(924 - wSW02.Length)
                End If
                If wSW03.Length < 924 Then
                    wSW03 = wSW03 & Space(924 - wSW03.Length)
                End If
                出力ﾊﾞｯﾌｧ = ""
                出力ﾊﾞｯﾌｧ = 出力ﾊﾞｯﾌｧ & JISYFDW(0, i)
                出力ﾊﾞｯﾌｧ = 出力ﾊﾞｯﾌｧ & JISYFDW(1, i)
                出力ﾊﾞｯﾌｧ = 出力ﾊﾞｯﾌｧ & Val(w保険者番号).ToString("000")
                出力ﾊﾞｯﾌｧ = 出力ﾊﾞｯﾌｧ & JISYFDW(3, i)
                出力ﾊﾞｯﾌｧ = 出力ﾊﾞｯﾌｧ & JISYFDW(4, i)
                出力ﾊﾞｯﾌｧ = 出力ﾊﾞｯﾌｧ & JISYFDW(5, i)
                出力ﾊﾞｯﾌｧ = 出力ﾊﾞｯﾌｧ & Space(84)
                出力ﾊﾞｯﾌｧ = 出力ﾊﾞｯﾌｧ & If(JISYFDW(3, i) = "01", wSW01,
                           If(JISYFDW(3, i) = "02", wSW0102,
                           If(JISYFDW(3, i) = "03", wSW0103,
                           If(JISYFDW(3, i) = "04", wSW0104,
                           If(JISYFDW(3, i) = "05", wSW02,
                           If(JISYFDW(3, i) = "06", wSW03, ""))))))
                出力ﾊﾞｯﾌｧ = 出力ﾊﾞｯﾌｧ & vbCrLf
                ' The line now holds columns 0 and 1, the three-digit insurer number, columns 3 to
                ' 5, 84 spaces, the body for its kind (nothing for a kind outside "01" to "06")
                ' and CRLF. The arrays grow by one so index i exists; keys4 and keys5 are grown
                ' but never filled, so they add nothing to the key.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)
                keys1(i) = JISYFDW(1, i)
                ' Val reads the leading number, so "7" becomes "007" and an empty code becomes
                ' "000"; this is the same text written into the line, so the sort follows the
                ' printed number.
                keys2(i) = Val(w保険者番号).ToString("000")
                keys3(i) = JISYFDW(3, i)
                ary(i) = 出力ﾊﾞｯﾌｧ
            Next i
            ' Build the sort key as column 1, three-digit insurer and kind; elements added by
            ' ReDim Preserve start as Nothing, which concatenates as empty. Example: column 1
            ' "13", insurer "007", kind "02" give "1300702".
            For i As Integer = 0 To OUTCNT
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next i
            ' Sorts ary in place into keys0 order, moving each line together with its key;
            ' Array.Sort is not stable, so lines with equal keys may come out in any order.
            Array.Sort(keys0, ary)
            ' Each line already ends in CRLF, so the lines are written back to back with no
            ' separator.
            For i As Integer = 0 To OUTCNT
                If ary(i) <> "" Then
                    objWriter.Write(ary(i))
                End If
            Next
            'ファイルＣｌｏｓｅ
            objWriter.Close()
        Catch ex As Exception
            ' objWriter is Nothing only if opening the file failed; otherwise the partly written
            ' file is closed and removed so no incomplete output stays at gPATH.
            If objWriter IsNot Nothing Then
                objWriter.Dispose()
                System.IO.File.Delete(gPATH)
            End If
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner one; the Finally block still runs before the exception leaves.
            Throw New Exception("DJOY060317 " & ex.Message, ex)
        Finally
            ' With OUTCNT at -1 the loops never run and the file opened above is left empty, so it
            ' is deleted. Otherwise JISCNT grows by OUTCNT + 1, the number of records.
            If OUTCNT = -1 And
                System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' This branch also runs after the Catch has rethrown, so JISCNT grows even for a
                ' run whose file was deleted; with OUTCNT at -1 and no file present it adds zero.
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
        DJOY060317 = True
    End Function
End Class
