' Writes one text line per row of the shared JISYFDW table, for indexes 0 to OUTCNT, into a code
' page 932 file at gPATH. Each line has a header (row fields, a three-digit insurer code and 84
' blank columns) and then a body whose field order is picked by the two-character type in column
' 3. Lines are collected in the shared array ary, and a composite key for each line goes into
' keys0. Both arrays are sorted together and then written in key order. Afterwards the file is
' deleted if there were no rows; otherwise the row count is added to JISCNT.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 事業所データファイルの作成
    ''' </summary>
    Public Function DJOY070411F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim drJIGYOU As OdbcDataReader = Nothing

        Dim oSr As System.IO.StreamWriter = Nothing
        Dim oUniSt As System.Text.Encoding
        Dim wks As String = ""

        ' Resets the shared key and line arrays to one empty slot, so entries left by an earlier
        ' call cannot be sorted into this file.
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

        ' Only the final assignment sets True; any exception is rethrown by the Catch, so a
        ' failure reaches the caller as an exception rather than as False.
        DJOY070411F09 = False
        Try

            ' Code page 932 is Shift_JIS; opening with append set to False replaces any existing
            ' file at gPATH.
            oUniSt = System.Text.Encoding.GetEncoding(932)
            oSr = New System.IO.StreamWriter(gPATH, False, oUniSt)

            ' OUTCNT is the last row index, so -1 means no rows; in that case both loops are
            ' skipped and the Finally block deletes the empty file.
            For i As Integer = 0 To OUTCNT
                Dim inscd1 As String

                ' Looks up OLDHCD in 保険者マスタ, matching the row's column 2 as HCD and column 1 as
                ' TCD.
                inscd1 = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                ' A result of "0" counts as no old code, so the row's own column 2 is used
                ' instead.
                If inscd1 = "0" Then inscd1 = ""
                Dim inscd As String
                If inscd1 <> "" Then inscd = inscd1 Else inscd = JISYFDW(2, i)

                Dim ty01 As String
                ' Type 01 starts with column 140 and then uses the same column order as type 03;
                ' column 47 and columns 48 to 53 are placed between runs of the columns from 77 to
                ' 139.
                ty01 = JISYFDW(140, i) & JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) &
                       JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) &
                       JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) &
                       JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) &
                       JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) &
                       JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) &
                       JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) &
                       JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) &
                       JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) &
                       JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) &
                       JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) &
                       JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)

                Dim ty02 As String
                ' Types 02 and 04 are built from the same columns in the same order; types 06 and
                ' 08 also match each other, as do types 05 and 07. Editing one of a pair does not
                ' change its twin.
                ty02 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) &
                       JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) &
                       JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
                       JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) &
                       JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)

                Dim ty03 As String
                ty03 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) &
                       JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) &
                       JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) &
                       JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) &
                       JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) &
                       JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) &
                       JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) &
                       JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) &
                       JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) &
                       JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) &
                       JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) &
                       JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)

                Dim ty04 As String
                ty04 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) &
                       JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) &
                       JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
                       JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) &
                       JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)

                Dim ty05 As String
                ' Type 05 places column 48 before 85 and puts each of columns 49 to 53 at points
                ' that differ from type 03, so the two orders are not interchangeable.
                ty05 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) &
                       JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) &
                       JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
                       JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) &
                       JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) &
                       JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) &
                       JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) &
                       JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) &
                       JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) &
                       JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) &
                       JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)

                Dim ty06 As String
                ty06 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) &
                       JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) &
                       JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
                       JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) &
                       JISYFDW(99, i)

                Dim ty07 As String
                ty07 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) &
                       JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) &
                       JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
                       JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) &
                       JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) &
                       JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) &
                       JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) &
                       JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) &
                       JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) &
                       JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) &
                       JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)

                Dim ty08 As String
                ty08 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) &
                       JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) &
                       JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
                       JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) &
                       JISYFDW(99, i)

                ' Bodies are padded with spaces up to 924 characters but never cut. A
                ' 900-character body gains 24 spaces, while a 930-character body stays at 930 and
                ' makes that line longer.
                If ty01.Length < 924 Then ty01 &= New String(" "c, 924 - ty01.Length)
                If ty02.Length < 924 Then ty02 &= New String(" "c, 924 - ty02.Length)
                If ty03.Length < 924 Then ty03 &= New String(" "c, 924 - ty03.Length)
                If ty04.Length < 924 Then ty04 &= New String(" "c, 924 - ty04.Length)
                If ty05.Length < 924 Then ty05 &= New String(" "c, 924 - ty05.Length)
                If ty06.Length < 924 Then ty06 &= New String(" "c, 924 - ty06.Length)
                If ty07.Length < 924 Then ty07 &= New String(" "c, 924 - ty07.Length)
                If ty08.Length < 924 Then ty08 &= New String(" "c, 924 - ty08.Length)

                wks = ""
                wks = wks & JISYFDW(0, i)
                wks = wks & JISYFDW(1, i)
                ' Val turns the code into a number and the "000" format pads it to three digits:
                ' "7" becomes "007" and "1234" stays "1234". Text that is not numeric gives 0 and
                ' so "000".
                wks = wks & Val(inscd).ToString("000")
                wks = wks & JISYFDW(3, i)
                wks = wks & JISYFDW(4, i)
                wks = wks & JISYFDW(5, i)
                ' Fixed blank block between the header fields and the type-specific body.
                wks = wks & New String(" "c, 84)

                ' Only types "01" to "08" get a body; any other value in column 3 produces a line
                ' with just the header and blanks.
                wks = wks & If(JISYFDW(3, i) = "01", ty01, If(JISYFDW(3, i) = "02", ty02, If(JISYFDW(3, i) = "03", ty03, If(JISYFDW(3, i) = "04", ty04, If(JISYFDW(3, i) = "05", ty05, If(JISYFDW(3, i) = "06", ty06, If(JISYFDW(3, i) = "07", ty07, If(JISYFDW(3, i) = "08", ty08, ""))))))))

                ' Each stored line carries its own line break, so the lines are written back to
                ' back with no separator.
                wks = wks & vbNewLine

                ' The arrays grow by one slot per row. New slots hold Nothing; keys4 and keys5 are
                ' never filled, and in the concatenation below Nothing acts as an empty string.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' Key parts are column 1, the formatted insurer code and the type, in that order,
                ' so lines sort by column 1 first.
                keys1(i) = JISYFDW(1, i)
                keys2(i) = Val(inscd).ToString("000")
                keys3(i) = JISYFDW(3, i)

                ary(i) = wks

            Next

            ' Builds each sort key from its parts. For example, column 1 "13", code "007" and type
            ' "02" give the key "1300702".
            For i As Integer = 0 To OUTCNT
                keys0(i) &= keys1(i)
                keys0(i) &= keys2(i)
                keys0(i) &= keys3(i)
                keys0(i) &= keys4(i)
                keys0(i) &= keys5(i)
            Next

            ' Sorts keys0 and moves each ary entry with its key, so the lines come out ordered by
            ' column 1, then insurer code, then type.
            Array.Sort(keys0, ary)

            For i As Integer = 0 To OUTCNT
                ' With at least one row every entry ends in a line break, so this test skips only
                ' slots that hold no line.
                If ary(i) <> "" Then
                    oSr.Write(ary(i))
                End If
            Next

            ' Closing here flushes the buffered text before the Finally block checks the file.
            oSr.Close()
        Catch ex As Exception
            ' Keeps the original exception as the inner exception and prefixes the method name to
            ' its message.
            Throw New Exception("DJOY070411F09 " & ex.Message, ex)
        Finally
            ' Runs on failure too, so the file handle is released before the delete below is
            ' tried.
            If oSr IsNot Nothing Then oSr.Dispose()
            ' OUTCNT = -1 means nothing was written, so the empty file opened above is removed and
            ' JISCNT is left as it was.
            If OUTCNT = -1 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                ' Adds the row count, OUTCNT + 1. For example, three rows give OUTCNT = 2
                ' and add 3.
                JISCNT = JISCNT + OUTCNT + 1
            End If
            ' Disposes the reader if one was assigned; it starts as Nothing.
            If drJIGYOU IsNot Nothing Then
                drJIGYOU.Dispose()
            End If
        End Try

        ' Reached only when the Try block finishes without an exception.
        DJOY070411F09 = True
    End Function

End Class
