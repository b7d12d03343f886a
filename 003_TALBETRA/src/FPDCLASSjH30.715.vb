' Writes one fixed-layout text record in code page 932 for each row of the class-level table
' JISYFDW to the file at gPATH, ordered by a composite key. For each row it resolves an insurer
' number through a lookup in 保険者マスタ, falling back to column 2. It then builds eight candidate
' bodies from different column sequences and lets the code in column 3 pick one. Records and their
' keys are collected in the class-level arrays ary and keys0 to keys5, which are reset on entry.
' The two arrays are sorted together and written out. JISYFDW and OUTCNT must be filled before the
' call, and the written row count is added to JISCNT.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text
Imports System.Data.OleDb
Imports System.Web.HttpContext

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Rows 0 to OUTCNT of JISYFDW are read with the column index first and the row index second.
    ''' The function either returns True or throws an exception whose message is prefixed with its
    ''' own name.
    ''' </summary>
    Public Function DJOY07046F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim R_Byte As Long
        Dim I As Integer
        Dim II As Integer
        Dim cm As System.Data.Odbc.OdbcCommand = Nothing
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim FILEOUT As String = ""


        ' Resets the class-level key and record arrays to a single empty element, so nothing from
        ' an earlier call leaks into this sort. With OUTCNT = -1 they stay at one "" element each.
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

        DJOY07046F09 = False

        Dim NewFile As System.IO.StreamWriter = Nothing
        Try

            ' Code page 932 is Shift_JIS. Padding below counts characters rather than bytes, so a
            ' record with double-byte text is longer in bytes than in characters.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' False means an existing file at gPATH is overwritten, not appended to.
            NewFile = New System.IO.StreamWriter(gPATH, False, enc)


            For I = 0 To OUTCNT
                ' Refer's result is treated as a substitute insurer number. A result of "0" is
                ' treated like an empty one, so in both cases column 2 is used instead.
                Dim HokenjyaBango As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, I) & " and TCD=" & JISYFDW(1, I))
                If HokenjyaBango = "0" Then HokenjyaBango = ""
                Dim 保険者番号 As String = If(HokenjyaBango <> "", HokenjyaBango, JISYFDW(2, I))

                ' Builds all eight bodies for every row, whatever column 3 says. Body 1 is body 3
                ' with column 140 in front. Bodies 2 and 4 list the same 28 columns in the same
                ' order, as do bodies 5 and 7, and bodies 6 and 8.
                Dim KYOUTUU1 As String = JISYFDW(140, I) & JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) &
                                         JISYFDW(84, I) & JISYFDW(85, I) & JISYFDW(48, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) &
                                         JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(49, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) &
                                         JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(101, I) & JISYFDW(102, I) & JISYFDW(103, I) & JISYFDW(50, I) & JISYFDW(104, I) &
                                         JISYFDW(105, I) & JISYFDW(106, I) & JISYFDW(107, I) & JISYFDW(108, I) & JISYFDW(109, I) & JISYFDW(110, I) & JISYFDW(111, I) & JISYFDW(112, I) &
                                         JISYFDW(51, I) & JISYFDW(113, I) & JISYFDW(114, I) & JISYFDW(115, I) & JISYFDW(116, I) & JISYFDW(117, I) & JISYFDW(118, I) & JISYFDW(119, I) &
                                         JISYFDW(120, I) & JISYFDW(121, I) & JISYFDW(52, I) & JISYFDW(122, I) & JISYFDW(123, I) & JISYFDW(124, I) & JISYFDW(125, I) & JISYFDW(126, I) &
                                         JISYFDW(127, I) & JISYFDW(128, I) & JISYFDW(129, I) & JISYFDW(130, I) & JISYFDW(53, I) & JISYFDW(131, I) & JISYFDW(132, I) & JISYFDW(133, I) &
                                         JISYFDW(134, I) & JISYFDW(135, I) & JISYFDW(136, I) & JISYFDW(137, I) & JISYFDW(138, I) & JISYFDW(139, I)

                Dim KYOUTUU2 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) &
                                         JISYFDW(84, I) & JISYFDW(85, I) & JISYFDW(48, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) &
                                         JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) &
                                         JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(101, I) & JISYFDW(102, I)
                Dim KYOUTUU3 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) &
                                         JISYFDW(84, I) & JISYFDW(85, I) & JISYFDW(48, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) &
                                         JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(49, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) &
                                         JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(101, I) & JISYFDW(102, I) & JISYFDW(103, I) & JISYFDW(50, I) & JISYFDW(104, I) &
                                         JISYFDW(105, I) & JISYFDW(106, I) & JISYFDW(107, I) & JISYFDW(108, I) & JISYFDW(109, I) & JISYFDW(110, I) & JISYFDW(111, I) & JISYFDW(112, I) &
                                         JISYFDW(51, I) & JISYFDW(113, I) & JISYFDW(114, I) & JISYFDW(115, I) & JISYFDW(116, I) & JISYFDW(117, I) & JISYFDW(118, I) & JISYFDW(119, I) &
                                         JISYFDW(120, I) & JISYFDW(121, I) & JISYFDW(52, I) & JISYFDW(122, I) & JISYFDW(123, I) & JISYFDW(124, I) & JISYFDW(125, I) & JISYFDW(126, I) &
                                         JISYFDW(127, I) & JISYFDW(128, I) & JISYFDW(129, I) & JISYFDW(130, I) & JISYFDW(53, I) & JISYFDW(131, I) & JISYFDW(132, I) & JISYFDW(133, I) &
                                         JISYFDW(134, I) & JISYFDW(135, I) & JISYFDW(136, I) & JISYFDW(137, I) & JISYFDW(138, I) & JISYFDW(139, I)

                Dim KYOUTUU4 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) &
                                         JISYFDW(84, I) & JISYFDW(85, I) & JISYFDW(48, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) &
                                         JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) &
                                         JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(101, I) & JISYFDW(102, I)
                ' Bodies 5 to 8 place column 48 after column 84, whereas bodies 1 to 4 place it
                ' after column 85. The later group markers shift in the same way, for example
                ' column 49 after 92 instead of 94.
                Dim KYOUTUU5 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) &
                                         JISYFDW(84, I) & JISYFDW(48, I) & JISYFDW(85, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) &
                                         JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(49, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) &
                                         JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(50, I) & JISYFDW(101, I) & JISYFDW(102, I) & JISYFDW(103, I) & JISYFDW(104, I) &
                                         JISYFDW(105, I) & JISYFDW(106, I) & JISYFDW(107, I) & JISYFDW(108, I) & JISYFDW(51, I) & JISYFDW(109, I) & JISYFDW(110, I) & JISYFDW(111, I) &
                                         JISYFDW(112, I) & JISYFDW(113, I) & JISYFDW(114, I) & JISYFDW(115, I) & JISYFDW(116, I) & JISYFDW(52, I) & JISYFDW(117, I) & JISYFDW(118, I) &
                                         JISYFDW(119, I) & JISYFDW(120, I) & JISYFDW(121, I) & JISYFDW(122, I) & JISYFDW(123, I) & JISYFDW(124, I) & JISYFDW(53, I) & JISYFDW(125, I) &
                                         JISYFDW(126, I) & JISYFDW(127, I) & JISYFDW(128, I) & JISYFDW(129, I) & JISYFDW(130, I) & JISYFDW(131, I) & JISYFDW(132, I)
                Dim KYOUTUU6 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) &
                                         JISYFDW(84, I) & JISYFDW(48, I) & JISYFDW(85, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) &
                                         JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) &
                                         JISYFDW(99, I)
                Dim KYOUTUU7 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) &
                                         JISYFDW(84, I) & JISYFDW(48, I) & JISYFDW(85, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) &
                                         JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(49, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) &
                                         JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(50, I) & JISYFDW(101, I) & JISYFDW(102, I) & JISYFDW(103, I) & JISYFDW(104, I) &
                                         JISYFDW(105, I) & JISYFDW(106, I) & JISYFDW(107, I) & JISYFDW(108, I) & JISYFDW(51, I) & JISYFDW(109, I) & JISYFDW(110, I) & JISYFDW(111, I) &
                                         JISYFDW(112, I) & JISYFDW(113, I) & JISYFDW(114, I) & JISYFDW(115, I) & JISYFDW(116, I) & JISYFDW(52, I) & JISYFDW(117, I) & JISYFDW(118, I) &
                                         JISYFDW(119, I) & JISYFDW(120, I) & JISYFDW(121, I) & JISYFDW(122, I) & JISYFDW(123, I) & JISYFDW(124, I) & JISYFDW(53, I) & JISYFDW(125, I) &
                                         JISYFDW(126, I) & JISYFDW(127, I) & JISYFDW(128, I) & JISYFDW(129, I) & JISYFDW(130, I) & JISYFDW(131, I) & JISYFDW(132, I)
                Dim KYOUTUU8 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) &
                                         JISYFDW(84, I) & JISYFDW(48, I) & JISYFDW(85, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) &
                                         JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) &
                                         JISYFDW(99, I)
                ' Right-pads each body with spaces to at least 924 characters. A body of 900
                ' characters gets 24 spaces; one longer than 924 is left as is and makes the
                ' record longer.
                If KYOUTUU1.Length < 924 Then KYOUTUU1 &= New String(" ", 924 - KYOUTUU1.Length)
                If KYOUTUU2.Length < 924 Then KYOUTUU2 &= New String(" ", 924 - KYOUTUU2.Length)
                If KYOUTUU3.Length < 924 Then KYOUTUU3 &= New String(" ", 924 - KYOUTUU3.Length)
                If KYOUTUU4.Length < 924 Then KYOUTUU4 &= New String(" ", 924 - KYOUTUU4.Length)
                If KYOUTUU5.Length < 924 Then KYOUTUU5 &= New String(" ", 924 - KYOUTUU5.Length)
                If KYOUTUU6.Length < 924 Then KYOUTUU6 &= New String(" ", 924 - KYOUTUU6.Length)
                If KYOUTUU7.Length < 924 Then KYOUTUU7 &= New String(" ", 924 - KYOUTUU7.Length)
                If KYOUTUU8.Length < 924 Then KYOUTUU8 &= New String(" ", 924 - KYOUTUU8.Length)
                ' The record is columns 0 and 1, the three-digit insurer number, columns 3 to 5,
                ' 84 spaces, then the chosen body and a line break.
                FILEOUT = ""
                FILEOUT = FILEOUT & JISYFDW(0, I)
                FILEOUT = FILEOUT & JISYFDW(1, I)
                ' Val takes the leading number and ToString("000") zero-pads it. "12" becomes
                ' "012", "1234" stays "1234", and text with no leading digits becomes "000".
                FILEOUT = FILEOUT & Val(保険者番号).ToString("000")
                FILEOUT = FILEOUT & JISYFDW(3, I)
                FILEOUT = FILEOUT & JISYFDW(4, I)
                FILEOUT = FILEOUT & JISYFDW(5, I)
                FILEOUT = FILEOUT & New String(" ", 84)
                ' Picks the body by the code in column 3, "01" to "08". Any other value, such as
                ' "09", adds nothing, leaving only the header and the 84 spaces before the line
                ' break.
                FILEOUT = FILEOUT & If(JISYFDW(3, I) = "01", KYOUTUU1, If(JISYFDW(3, I) = "02", KYOUTUU2, If(JISYFDW(3, I) = "03", KYOUTUU3, If(JISYFDW(3, I) = "04", KYOUTUU4, If(JISYFDW(3, I) = "05", KYOUTUU5, If(JISYFDW(3, I) = "06", KYOUTUU6, If(JISYFDW(3, I) = "07", KYOUTUU7, If(JISYFDW(3, I) = "08", KYOUTUU8, ""))))))))
                FILEOUT = FILEOUT & vbNewLine

                ' Grows each array by one slot per row, keeping earlier entries. The new slots in
                ' keys0, keys4 and keys5 are never assigned in this loop and stay Nothing.
                ReDim Preserve keys0(I)
                ReDim Preserve keys1(I)
                ReDim Preserve keys2(I)
                ReDim Preserve keys3(I)
                ReDim Preserve keys4(I)
                ReDim Preserve keys5(I)
                ReDim Preserve ary(I)

                ' The sort key parts are column 1, the formatted insurer number and the code in
                ' column 3. keys4 and keys5 contribute nothing, because Nothing concatenates as an
                ' empty string.
                keys1(I) = JISYFDW(1, I)
                keys2(I) = Val(保険者番号).ToString("000")
                keys3(I) = JISYFDW(3, I)
                ary(I) = FILEOUT

            Next

            ' Joins the parts into one string per row. For example, column 1 "27", insurer "012"
            ' and code "03" give the key "2701203".
            For I = 0 To OUTCNT
                keys0(I) = keys0(I) & keys1(I)
                keys0(I) = keys0(I) & keys2(I)
                keys0(I) = keys0(I) & keys3(I)
                keys0(I) = keys0(I) & keys4(I)
                keys0(I) = keys0(I) & keys5(I)
            Next

            ' Reorders ary in step with keys0 using the default string comparison. The sort is not
            ' stable, so the relative order of records with equal keys may change.
            Array.Sort(keys0, ary)

            ' Skips empty entries, so the reset placeholder is never written.
            For I = 0 To OUTCNT
                If ary(I) <> "" Then NewFile.Write(ary(I))
            Next

            NewFile.Close()
        Catch ex As Exception
            ' Wraps any failure, keeping the original as the inner exception. Control then leaves
            ' through Finally without reaching the True assignment.
            Throw New Exception("DJOY07046F09 " & ex.Message, ex)
        Finally
            If NewFile IsNot Nothing Then NewFile.Dispose()
            ' Runs after both success and failure. When there were no rows (OUTCNT = -1), the
            ' empty file just created is deleted; otherwise OUTCNT + 1 rows are added to the
            ' running total JISCNT.
            If OUTCNT = -1 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT += OUTCNT + 1
            End If
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

        ' Reached only when no exception was thrown, so the function either returns True or
        ' throws.
        DJOY07046F09 = True

    End Function


End Class
