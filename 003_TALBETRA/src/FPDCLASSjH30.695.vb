' Builds a fixed-width text file in code page 932 with one record per row of the shared
' two-dimensional array JISYFDW, whose first index is the field and second the row, for rows 0
' through OUTCNT. Each record is a short header, 84 spaces and a body of at least 924 characters;
' field 3 of the row picks which of eight field layouts forms the body. Records are buffered in
' the shared array ary, sorted by a key built in the shared keys arrays, and only then written.
' Afterwards the shared counter JISCNT grows by the row count, or the file is deleted when there
' were no rows.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 保険者一覧表
    ''' </summary>
    Public Function DJOY07043F09(ByVal g開始年度 As String, ByVal g終了年度 As String,
    ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim DR1 As OdbcDataReader = Nothing
        Dim CRLF As String = ""

        ' Resets the class-level key and record buffers to a single empty element, so rows from an
        ' earlier call cannot leak into this sort.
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

        ' The False is only seen if the function is left before its end; every exception is
        ' rethrown below, so a caller that gets a result always gets True.
        DJOY07043F09 = False

        Dim objStreamWriter As System.IO.StreamWriter = Nothing
        Try

            ' Code page 932 is the Japanese Shift-JIS encoding, so one character may take one or
            ' two bytes in the file; the 924 padding below counts characters, not bytes.
            Const nlCODE = 932
            Dim objEncode As System.Text.Encoding

            objEncode = System.Text.Encoding.GetEncoding(nlCODE)
            ' False means any existing file at gPATH is overwritten, not appended to.
            objStreamWriter = New System.IO.StreamWriter(gPATH, False, objEncode)

            ' The loop bound is inclusive, so OUTCNT is the last row index; with OUTCNT = -1 the
            ' body never runs.
            For I As Integer = 0 To OUTCNT

                ' Looks up the OLDHCD column in the master row matched by the row's field 2 (HCD)
                ' and field 1 (TCD); both values are put into the condition without quotes.
                Dim JIGYOUSYA_SCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" + JISYFDW(2, I) + " and TCD=" + JISYFDW(1, I))
                ' A stored 0 is treated the same as no value, so the row's own field 2 is used
                ' next.
                If JIGYOUSYA_SCD = "0" Then
                    JIGYOUSYA_SCD = ""
                End If

                ' The code placed in the header and in the sort key is OLDHCD when it is set,
                ' otherwise the row's field 2.
                Dim JIGYOUSYA_SCD2 As String = If(JIGYOUSYA_SCD <> "", JIGYOUSYA_SCD, JISYFDW(2, I))

                '****　被保険者数　****************************************
                Dim str01 As String = JISYFDW(140, I) & JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(85, I) & JISYFDW(48, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) & JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(49, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(101, I) & JISYFDW(102, I) & JISYFDW(103, I) & JISYFDW(50, I) & JISYFDW(104, I) & JISYFDW(105, I) & JISYFDW(106, I) & JISYFDW(107, I) & JISYFDW(108, I) & JISYFDW(109, I) & JISYFDW(110, I) & JISYFDW(111, I) & JISYFDW(112, I) & JISYFDW(51, I) & JISYFDW(113, I) & JISYFDW(114, I) & JISYFDW(115, I) & JISYFDW(116, I) & JISYFDW(117, I) & JISYFDW(118, I) & JISYFDW(119, I) & JISYFDW(120, I) & JISYFDW(121, I) & JISYFDW(52, I) & JISYFDW(122, I) & JISYFDW(123, I) & JISYFDW(124, I) & JISYFDW(125, I) & JISYFDW(126, I) & JISYFDW(127, I) & JISYFDW(128, I) & JISYFDW(129, I) & JISYFDW(130, I) & JISYFDW(53, I) & JISYFDW(131, I) & JISYFDW(132, I) & JISYFDW(133, I) & JISYFDW(134, I) & JISYFDW(135, I) & JISYFDW(136, I) & JISYFDW(137, I) & JISYFDW(138, I) & JISYFDW(139, I)
                ' str02 takes only the first two groups plus fields 95 to 102, without field 49.
                ' str04 is exactly the same list, so a change to one must be made to the other by
                ' hand.
                Dim str02 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(85, I) & JISYFDW(48, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) & JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(101, I) & JISYFDW(102, I)
                Dim str03 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(85, I) & JISYFDW(48, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) & JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(49, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(101, I) & JISYFDW(102, I) & JISYFDW(103, I) & JISYFDW(50, I) & JISYFDW(104, I) & JISYFDW(105, I) & JISYFDW(106, I) & JISYFDW(107, I) & JISYFDW(108, I) & JISYFDW(109, I) & JISYFDW(110, I) & JISYFDW(111, I) & JISYFDW(112, I) & JISYFDW(51, I) & JISYFDW(113, I) & JISYFDW(114, I) & JISYFDW(115, I) & JISYFDW(116, I) & JISYFDW(117, I) & JISYFDW(118, I) & JISYFDW(119, I) & JISYFDW(120, I) & JISYFDW(121, I) & JISYFDW(52, I) & JISYFDW(122, I) & JISYFDW(123, I) & JISYFDW(124, I) & JISYFDW(125, I) & JISYFDW(126, I) & JISYFDW(127, I) & JISYFDW(128, I) & JISYFDW(129, I) & JISYFDW(130, I) & JISYFDW(53, I) & JISYFDW(131, I) & JISYFDW(132, I) & JISYFDW(133, I) & JISYFDW(134, I) & JISYFDW(135, I) & JISYFDW(136, I) & JISYFDW(137, I) & JISYFDW(138, I) & JISYFDW(139, I)
                Dim str04 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(85, I) & JISYFDW(48, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) & JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(101, I) & JISYFDW(102, I)
                ' str05 uses groups of eight fields (77 to 132) after each of fields 47 to 53, and
                ' field 48 comes after 84 here, not after 85. str07 is exactly the same list.
                Dim str05 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(48, I) & JISYFDW(85, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) & JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(49, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(50, I) & JISYFDW(101, I) & JISYFDW(102, I) & JISYFDW(103, I) & JISYFDW(104, I) & JISYFDW(105, I) & JISYFDW(106, I) & JISYFDW(107, I) & JISYFDW(108, I) & JISYFDW(51, I) & JISYFDW(109, I) & JISYFDW(110, I) & JISYFDW(111, I) & JISYFDW(112, I) & JISYFDW(113, I) & JISYFDW(114, I) & JISYFDW(115, I) & JISYFDW(116, I) & JISYFDW(52, I) & JISYFDW(117, I) & JISYFDW(118, I) & JISYFDW(119, I) & JISYFDW(120, I) & JISYFDW(121, I) & JISYFDW(122, I) & JISYFDW(123, I) & JISYFDW(124, I) & JISYFDW(53, I) & JISYFDW(125, I) & JISYFDW(126, I) & JISYFDW(127, I) & JISYFDW(128, I) & JISYFDW(129, I) & JISYFDW(130, I) & JISYFDW(131, I) & JISYFDW(132, I)
                ' str06 is field 47, fields 77 to 84, field 48, then fields 85 to 99. str08 is
                ' exactly the same list.
                Dim str06 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(48, I) & JISYFDW(85, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) & JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) & JISYFDW(99, I)
                Dim str07 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(48, I) & JISYFDW(85, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) & JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(49, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(50, I) & JISYFDW(101, I) & JISYFDW(102, I) & JISYFDW(103, I) & JISYFDW(104, I) & JISYFDW(105, I) & JISYFDW(106, I) & JISYFDW(107, I) & JISYFDW(108, I) & JISYFDW(51, I) & JISYFDW(109, I) & JISYFDW(110, I) & JISYFDW(111, I) & JISYFDW(112, I) & JISYFDW(113, I) & JISYFDW(114, I) & JISYFDW(115, I) & JISYFDW(116, I) & JISYFDW(52, I) & JISYFDW(117, I) & JISYFDW(118, I) & JISYFDW(119, I) & JISYFDW(120, I) & JISYFDW(121, I) & JISYFDW(122, I) & JISYFDW(123, I) & JISYFDW(124, I) & JISYFDW(53, I) & JISYFDW(125, I) & JISYFDW(126, I) & JISYFDW(127, I) & JISYFDW(128, I) & JISYFDW(129, I) & JISYFDW(130, I) & JISYFDW(131, I) & JISYFDW(132, I)
                Dim str08 As String = JISYFDW(47, I) & JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(48, I) & JISYFDW(85, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) & JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) & JISYFDW(99, I)

                ' Each body is padded with spaces up to 924 characters; a longer body is kept
                ' whole, so that record gets longer. For example, a 900-character str01 gets 24
                ' spaces.
                If str01.Length < 924 Then
                    str01 = str01 & New String(" "c, 924 - str01.Length)
                End If
                If str02.Length < 924 Then
                    str02 = str02 & New String(" "c, 924 - str02.Length)
                End If
                If str03.Length < 924 Then
                    str03 = str03 & New String(" "c, 924 - str03.Length)
                End If
                If str04.Length < 924 Then
                    str04 = str04 & New String(" "c, 924 - str04.Length)
                End If
                If str05.Length < 924 Then
                    str05 = str05 & New String(" "c, 924 - str05.Length)
                End If
                If str06.Length < 924 Then
                    str06 = str06 & New String(" "c, 924 - str06.Length)
                End If
                If str07.Length < 924 Then
                    str07 = str07 & New String(" "c, 924 - str07.Length)
                End If
                If str08.Length < 924 Then
                    str08 = str08 & New String(" "c, 924 - str08.Length)
                End If

                ' CRLF holds the whole record here, not just a line break; it is reset for each
                ' row.
                CRLF = ""
                CRLF += JISYFDW(0, I) '00Ｄレコード         1
                CRLF += JISYFDW(1, I) '01処理年度           2
                ' Val turns the code into a number and formats it with at least three digits: "7"
                ' becomes "007" and "1234" stays "1234". A value that does not start with a digit
                ' gives "000".
                CRLF += Val(JIGYOUSYA_SCD2).ToString("000") '02被保険者保険者番号         3
                CRLF += JISYFDW(3, I) '03集計区分         4
                CRLF += JISYFDW(4, I) '04ﾃﾞｰﾀ識別         5
                CRLF += JISYFDW(5, I) '05空白区分         6
                ' A fixed block of 84 spaces sits between the header fields and the body.
                CRLF += New String(" ", 84)           '          7
                ' Field 3 chooses the body: "01" to "08" pick str01 to str08. Any other value
                ' gives an empty body, so the record holds only the header, the spaces and the
                ' line break.
                CRLF += If(JISYFDW(3, I) = "01", str01, If(JISYFDW(3, I) = "02", str02, If(JISYFDW(3, I) = "03", str03, If(JISYFDW(3, I) = "04", str04, If(JISYFDW(3, I) = "05", str05, If(JISYFDW(3, I) = "06", str06, If(JISYFDW(3, I) = "07", str07, If(JISYFDW(3, I) = "08", str08, "")))))))) '07以降      8
                CRLF += vbCrLf


                ' Each shared array grows by one slot per row, keeping earlier rows, so all of
                ' them end with OUTCNT + 1 elements that line up by row index.
                ReDim Preserve keys0(I)
                ReDim Preserve keys1(I)
                ReDim Preserve keys2(I)
                ReDim Preserve keys3(I)
                ReDim Preserve keys4(I)
                ReDim Preserve keys5(I)
                ReDim Preserve ary(I)

                ' The sort key parts are the row's field 1, the same three-digit code as the
                ' header, and field 3. keys4 and keys5 are not filled, so they add nothing.
                keys1(I) = JISYFDW(1, I)
                keys2(I) = Val(JIGYOUSYA_SCD2).ToString("000")
                keys3(I) = JISYFDW(3, I)

                ary(I) = CRLF

            Next

            ' Joins the parts with no separator, for example "2023" + "007" + "01" gives
            ' "202300701". This ordering relies on the code having the same width in every row.
            For I As Integer = 0 To OUTCNT
                keys0(I) = keys0(I) + keys1(I)
                keys0(I) = keys0(I) + keys2(I)
                keys0(I) = keys0(I) + keys3(I)
                keys0(I) = keys0(I) + keys4(I)
                keys0(I) = keys0(I) + keys5(I)
            Next
            ' Sorts keys0 and moves each ary entry along with its key, so records come out ordered
            ' by field 1, then code, then field 3, as strings.
            Array.Sort(keys0, ary)

            For I As Integer = 0 To OUTCNT
                ' Empty entries are skipped. Every row built above holds at least the header and a
                ' line break, so in practice each row is written.
                If ary(I) <> "" Then
                    objStreamWriter.Write(ary(I))
                End If
            Next

            'ファイルのクローズ
            objStreamWriter.Close()


        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original exception as the
            ' inner exception; the Finally block still runs first.
            Throw New Exception("DJOY07043F09 " + ex.Message, ex)
        Finally
            ' Disposing here also covers the path where an exception came before the Close call.
            If objStreamWriter IsNot Nothing Then objStreamWriter.Dispose()
            ' This runs even after an exception. With no rows the output file is removed.
            ' Otherwise OUTCNT + 1 is added to JISCNT.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If DR1 IsNot Nothing Then
                DR1.Dispose()
            End If
        End Try
        ' Reached only when no exception was raised, after the Finally block has updated JISCNT or
        ' removed the file.
        DJOY07043F09 = True
    End Function



End Class
