' Writes one fixed-layout text line per row of the shared JISYFDW table to the file at gPATH,
' encoded in code page 932 (Shift_JIS) and ordered by a composite key. For each row it looks up a
' replacement insurer code, builds eight candidate bodies from different field sequences, pads
' them, and picks one by the type code in field 3. The finished line goes into ary and its key
' parts into keys1 to keys3. A second pass joins those parts into keys0, Array.Sort reorders ary
' by keys0, and the lines are written. The caller must fill JISYFDW and OUTCNT first; afterwards
' JISCNT grows by the row count, or the empty file is deleted when OUTCNT is -1.
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Only gPATH is read in the body. Rows come from JISYFDW, indexed as (field, row), for row 0
    ''' through OUTCNT. Returns True when it finishes; any failure is rethrown as an exception, not
    ''' returned as False.
    ''' </summary>
    Public Function DJOY07033F09( _
                               ByVal g開始年度 As String, _
                               ByVal g終了年度 As String, _
                               ByVal gPATH As String, _
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                               ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing

        Dim wDATA As String = ""

        ' Resets the shared key and line arrays to one empty element, so rows from an earlier call
        ' cannot leak into this sort. With OUTCNT = -1 this single "" entry is all that is sorted,
        ' and the write loop skips it.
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

        DJOY07033F09 = False

        Dim SW As StreamWriter = Nothing
        Try

            ' False as the second argument overwrites an existing file instead of appending. Code
            ' page 932 is Shift_JIS.
            SW = New System.IO.StreamWriter(gPATH, False, Encoding.GetEncoding(932))

            ' OUTCNT is the last row index, not a count: OUTCNT = 2 means rows 0, 1 and 2, and
            ' OUTCNT = -1 means none.
            For i As Integer = 0 To OUTCNT

                ' Asks the insurer master for OLDHCD, matching HCD to field 2 and TCD to field 1
                ' of the current row.
                Dim wHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))

                ' A lookup result of "0" is treated the same as no replacement code.
                If wHCD = "0" Then
                    wHCD = ""
                End If

                ' A non-empty looked-up code replaces the row's own insurer number in field 2.
                Dim W住所地特例保険者番号 As String
                If wHCD <> "" Then
                    W住所地特例保険者番号 = wHCD
                Else
                    W住所地特例保険者番号 = JISYFDW(2, i)
                End If

                'レコード編集
                'レコード編集
                Dim TYPE01 As String
                ' Body for type "01": field 140, then field 47 followed by fields 77–85, then
                ' field 48 with 86–94. The pattern continues up to field 53 with 131–139, so each
                ' marker field 47–53 leads a group of nine.
                TYPE01 = JISYFDW(140, i) + JISYFDW(47, i) + JISYFDW(77, i) + _
                JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + _
                JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + _
                JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + _
                JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + _
                JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(49, i) + JISYFDW(95, i) + _
                JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + _
                JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + _
                JISYFDW(50, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + _
                JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + _
                JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(51, i) + JISYFDW(113, i) + _
                JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + _
                JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + _
                JISYFDW(52, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + _
                JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + _
                JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(53, i) + JISYFDW(131, i) + _
                JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + _
                JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)

                ' Body for types "02" and "04", which are built identically: field 47 with 77–85,
                ' field 48 with 86–94, then fields 95–102 with no marker before them.
                Dim TYPE02 As String
                TYPE02 = JISYFDW(47, i) + JISYFDW(77, i) + _
                JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + _
                JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + _
                JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + _
                JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + _
                JISYFDW(93, i) + JISYFDW(94, i) + _
                JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + _
                JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i)


                ' Same as the type "01" body but without the leading field 140.
                Dim TYPE03 As String
                TYPE03 = JISYFDW(47, i) + JISYFDW(77, i) + _
                JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + _
                JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + _
                JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + _
                JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + _
                JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(49, i) + JISYFDW(95, i) + _
                JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + _
                JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + _
                JISYFDW(50, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + _
                JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + _
                JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(51, i) + JISYFDW(113, i) + _
                JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + _
                JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + _
                JISYFDW(52, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + _
                JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + _
                JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(53, i) + JISYFDW(131, i) + _
                JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + _
                JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)

                ' Identical sequence to TYPE02.
                Dim TYPE04 As String
                TYPE04 = JISYFDW(47, i) + JISYFDW(77, i) + _
                JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + _
                JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + _
                JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + _
                JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + _
                JISYFDW(93, i) + JISYFDW(94, i) + _
                JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + _
                JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i)

                ' Body for types "05" and "07", which are built identically. Groups of eight
                ' follow each marker: field 47 with 77–84, field 48 with 85–92, and so on up to
                ' field 53 with 125–132.
                Dim TYPE05 As String
                TYPE05 = JISYFDW(47, i) + JISYFDW(77, i) + _
                JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + _
                JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + _
                JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + _
                JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + _
                JISYFDW(92, i) + _
                JISYFDW(49, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + _
                JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + _
                JISYFDW(100, i) + _
                JISYFDW(50, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + _
                JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + _
                JISYFDW(108, i) + _
                JISYFDW(51, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + _
                JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + _
                JISYFDW(116, i) + _
                JISYFDW(52, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + _
                JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + _
                JISYFDW(124, i) + _
                JISYFDW(53, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + _
                JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + _
                JISYFDW(132, i)


                ' Body for types "06" and "08", which are built identically: field 47 with 77–84,
                ' field 48 with 85–92, then fields 93–99.
                Dim TYPE06 As String
                TYPE06 = JISYFDW(47, i) + JISYFDW(77, i) + _
                JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + _
                JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + _
                JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + _
                JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + _
                JISYFDW(92, i) + _
                JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + _
                JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i)

                Dim TYPE07 As String
                TYPE07 = JISYFDW(47, i) + JISYFDW(77, i) + _
                JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + _
                JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + _
                JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + _
                JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + _
                JISYFDW(92, i) + _
                JISYFDW(49, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + _
                JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + _
                JISYFDW(100, i) + _
                JISYFDW(50, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + _
                JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + _
                JISYFDW(108, i) + _
                JISYFDW(51, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + _
                JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + _
                JISYFDW(116, i) + _
                JISYFDW(52, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + _
                JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + _
                JISYFDW(124, i) + _
                JISYFDW(53, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + _
                JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + _
                JISYFDW(132, i)

                ' Identical sequence to TYPE06.
                Dim TYPE08 As String
                TYPE08 = JISYFDW(47, i) + JISYFDW(77, i) + _
                JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + _
                JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + _
                JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + _
                JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + _
                JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + _
                JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i)

                ' Right-pads each body with spaces to 924 characters; a longer body is kept as is,
                ' not cut. The count is in characters, so full-width text takes more bytes than
                ' characters in code page 932.
                If TYPE01.Length < 924 Then
                    TYPE01 = TYPE01 + New String(" ", 924 - TYPE01.Length)
                End If

                If TYPE02.Length < 924 Then
                    TYPE02 = TYPE02 + New String(" ", 924 - TYPE02.Length)
                End If

                If TYPE03.Length < 924 Then
                    TYPE03 = TYPE03 + New String(" ", 924 - TYPE03.Length)
                End If

                If TYPE04.Length < 924 Then
                    TYPE04 = TYPE04 + New String(" ", 924 - TYPE04.Length)
                End If

                If TYPE05.Length < 924 Then
                    TYPE05 = TYPE05 + New String(" ", 924 - TYPE05.Length)
                End If

                If TYPE06.Length < 924 Then
                    TYPE06 = TYPE06 + New String(" ", 924 - TYPE06.Length)
                End If

                If TYPE07.Length < 924 Then
                    TYPE07 = TYPE07 + New String(" ", 924 - TYPE07.Length)
                End If

                If TYPE08.Length < 924 Then
                    TYPE08 = TYPE08 + New String(" ", 924 - TYPE08.Length)
                End If

                wDATA = ""

                ' Line layout: field 0, field 1, the three-digit insurer number, fields 3, 4 and
                ' 5, 84 spaces, the chosen body, then CRLF.
                wDATA += JISYFDW(0, i)
                wDATA += JISYFDW(1, i)           '1-----------------------------
                ' Val reads the leading numeric part and "000" pads it to at least three digits.
                ' For example "5" becomes "005", "12A" becomes "012", a non-numeric value becomes
                ' "000", and "1234" stays four digits.
                wDATA += Val(W住所地特例保険者番号).ToString("000")
                wDATA += JISYFDW(3, i)
                wDATA += JISYFDW(4, i)
                wDATA += JISYFDW(5, i)
                wDATA += New String(" ", 84)
                ' Field 3 chooses the body. Any code other than "01" to "08" gives an empty body,
                ' so the line ends right after the 84 spaces. All eight bodies are built for every
                ' row, even though only one is used.
                wDATA += If(JISYFDW(3, i) = "01", TYPE01, _
                         If(JISYFDW(3, i) = "02", TYPE02, _
                         If(JISYFDW(3, i) = "03", TYPE03, _
                         If(JISYFDW(3, i) = "04", TYPE04, _
                         If(JISYFDW(3, i) = "05", TYPE05, _
                         If(JISYFDW(3, i) = "06", TYPE06, _
                         If(JISYFDW(3, i) = "07", TYPE07, _
                         If(JISYFDW(3, i) = "08", TYPE08, ""))))))))

                wDATA += vbCrLf

                ' Grows the shared arrays to hold index i. The new key elements start as Nothing,
                ' which & later treats as an empty string.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' keys4 and keys5 are never filled, so the sort key is field 1 + the three-digit
                ' insurer number + field 3. For example "12" + "005" + "03" gives "1200503".
                keys1(i) = JISYFDW(1, i)
                keys2(i) = Val(W住所地特例保険者番号).ToString("000")
                keys3(i) = JISYFDW(3, i)
                ary(i) = wDATA

            Next i

            ' Must run after the first loop has filled every key part. keys0 begins empty or
            ' Nothing at each index, so after this loop it holds only the joined key.
            For i As Integer = 0 To OUTCNT

                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)

            Next

            ' Sorts keys0 and reorders ary in step with it, using the default string comparison.
            ' Array.Sort is not stable, so lines with equal keys may come out in any order.
            Array.Sort(keys0, ary)

            ' Every built line holds at least CRLF, so the empty check only skips the placeholder
            ' left in ary(0) when there are no rows.
            For i As Integer = 0 To OUTCNT
                If ary(i) <> "" Then
                    SW.Write(ary(i))
                End If
            Next

            SW.Close()

        Catch ex As Exception
            ' Rethrows with the function name added to the message and the original exception kept
            ' as the inner exception.
            Throw New Exception("DJOY07033F09 " & ex.Message, ex)

        Finally
            ' Finally also runs when an exception was thrown, so the disposal, the file deletion
            ' and the JISCNT update below happen on failure as well.
            If SW IsNot Nothing Then SW.Dispose()

            ' With no rows, the just-created empty file is removed. Otherwise OUTCNT + 1 rows are
            ' added to the shared JISCNT; for example OUTCNT = 4 adds 5.
            If OUTCNT = -1 And File.Exists(gPATH) = True Then
                File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        ' This is reached only when nothing was thrown, because every caught exception is
        ' rethrown.
        DJOY07033F09 = True

    End Function

End Class
