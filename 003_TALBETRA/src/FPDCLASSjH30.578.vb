' Exports the rows held in the shared JISYFDW array to a fixed-width text file in code page 932,
' one CRLF-terminated record per row, ordered by a composite key. For each row from 0 to OUTCNT it
' resolves an insurer code through a 保険者マスタ lookup, builds a header, and appends a body whose
' column layout depends on the two-character code in column 3. Records and keys are gathered in
' the class-level arrays ary and keys0–keys5, which each call resets, then sorted together and
' written. OUTCNT and JISYFDW must be filled before the call, and JISCNT accumulates row counts
' across calls.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Partial Public Class FPDCLASSjH30

    'V2.09-S
    'V2.09-E
    Public Function DJOY07025F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim x_Reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim jdata As String

        ' The key and record arrays live on the class, so they are cut back to one element here to
        ' drop anything a previous call left behind.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)

        DJOY07025F09 = False

        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        jdata = ""
        Dim sw As System.IO.StreamWriter = Nothing
        Try

            Dim VENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Passing False overwrites any existing file at gPATH instead of appending; the file
            ' is created even when there are no rows.
            sw = New System.IO.StreamWriter(gPATH, False, VENC)

            Dim i As Integer
            Dim wkHky As String
            Dim NEWHCD As String
            Dim BUFCNT As String
            ' OUTCNT is an inclusive upper bound, so OUTCNT + 1 rows are read; the second index of
            ' JISYFDW selects the row and the first selects the column.
            For i = 0 To OUTCNT
                'V2.09-S
                wkHky = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                'V2.09-E
                If wkHky = "0" Then
                    ' A lookup result of "0" is treated the same as no mapping, so the row keeps
                    ' its own code from column 2.
                    wkHky = ""
                End If
                If wkHky <> "" Then
                    ' A non-empty OLDHCD from the master replaces the row's code in both the
                    ' written record and the sort key.
                    NEWHCD = wkHky
                Else
                    NEWHCD = JISYFDW(2, i)
                End If
                ' Body for code "01": column 140, then seven groups each led by one of columns
                ' 47–53 and followed by nine columns, running through 77–139.
                BUFCNT = JISYFDW(140, i) & JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                Dim bufCNT1 As String
                ' Body for "02"; bufCNT3 ("04") concatenates exactly the same columns, so those
                ' two codes produce identical bodies.
                bufCNT1 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                Dim bufCNT2 As String
                ' Body for "03": the "01" layout without the leading column 140.
                bufCNT2 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                Dim bufCNT3 As String
                bufCNT3 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                Dim bufCNT4 As String
                ' Body for "05": seven groups led by columns 47–53, each followed by eight
                ' columns, running through 77–132; bufCNT6 ("07") uses the same columns.
                bufCNT4 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                Dim bufCNT5 As String
                ' Body for "06"; bufCNT7 ("08") uses the same columns.
                bufCNT5 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)
                Dim bufCNT6 As String
                bufCNT6 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                Dim bufCNT7 As String
                bufCNT7 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)
                ' Padding only lengthens: a 900-character body gets 24 spaces to reach 924, while
                ' a body longer than 924 is written unchanged, so record length is not fixed in
                ' that case.
                If BUFCNT.Length < 924 Then
                    BUFCNT += New String(" ", 924 - BUFCNT.Length)
                End If
                If bufCNT1.Length < 924 Then
                    bufCNT1 += New String(" ", 924 - bufCNT1.Length)
                End If
                If bufCNT2.Length < 924 Then
                    bufCNT2 += New String(" ", 924 - bufCNT2.Length)
                End If
                If bufCNT3.Length < 924 Then
                    bufCNT3 += New String(" ", 924 - bufCNT3.Length)
                End If
                If bufCNT4.Length < 924 Then
                    bufCNT4 += New String(" ", 924 - bufCNT4.Length)
                End If
                If bufCNT5.Length < 924 Then
                    bufCNT5 += New String(" ", 924 - bufCNT5.Length)
                End If
                If bufCNT6.Length < 924 Then
                    bufCNT6 += New String(" ", 924 - bufCNT6.Length)
                End If
                If bufCNT7.Length < 924 Then
                    bufCNT7 += New String(" ", 924 - bufCNT7.Length)
                End If
                ' jdata is rebuilt from empty for every row; each value in ary is one complete
                ' record.
                jdata = ""
                jdata = jdata & JISYFDW(0, i)

                jdata = jdata & JISYFDW(1, i)
                ' Val turns the code into a number and "000" pads it to at least three digits,
                ' e.g. "7" becomes "007", while "1234" stays "1234" and a non-numeric code becomes
                ' "000".
                jdata = jdata & Val(NEWHCD).ToString("000")

                jdata = jdata & JISYFDW(3, i)
                jdata = jdata & JISYFDW(4, i)
                jdata = jdata & JISYFDW(5, i)
                ' A fixed block of 84 spaces sits between the header fields and the body.
                jdata = jdata & New String(" ", 84)

                ' The column 3 value picks the body; any value other than "01" through "08"
                ' appends nothing, leaving just the header, the filler and the line break.
                jdata = jdata & If(JISYFDW(3, i) = "01", BUFCNT,
                If(JISYFDW(3, i) = "02", bufCNT1,
                If(JISYFDW(3, i) = "03", bufCNT2,
                If(JISYFDW(3, i) = "04", bufCNT3,
                If(JISYFDW(3, i) = "05", bufCNT4,
                If(JISYFDW(3, i) = "06", bufCNT5,
                If(JISYFDW(3, i) = "07", bufCNT6,
                If(JISYFDW(3, i) = "08", bufCNT7,
                ""))))))))

                jdata = jdata & vbCrLf

                'メモリを増やす
                ReDim Preserve keys0(i)
                ' Each array grows by one element per row, so after the loop they all have OUTCNT
                ' + 1 elements that line up by index.
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                'KEYをセットする
                keys1(i) = JISYFDW(1, i)
                ' Uses the same three-digit form as the record, so the sort key matches the code
                ' actually written.
                keys2(i) = Val(NEWHCD).ToString("000")
                keys3(i) = JISYFDW(3, i)
                'データをセットする
                ary(i) = jdata
            Next

            'キーをセットする
            For i = 0 To OUTCNT
                ' New elements of keys0 start as Nothing, which & treats as an empty string; keys4
                ' and keys5 are never assigned, so the key is column 1, the three-digit code and
                ' column 3, e.g. "13" + "007" + "02" gives "1300702".
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next

            ' The two-array overload reorders ary in step with keys0; the sort is not stable, so
            ' records whose keys are equal may come out in any relative order.
            Array.Sort(keys0, ary)

            For i = 0 To OUTCNT
                If ary(i) <> "" Then
                    ' Records are written back-to-back in sorted order; each one already ends in
                    ' CRLF, so no separator is added.
                    sw.Write(ary(i))
                End If
            Next

            sw.Close()

        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner exception, so callers see an exception rather than a False result.
            Throw New Exception("DJOY07025F09 " & ex.Message, ex)
        Finally
            ' Disposing on every path releases the file handle before the delete that follows can
            ' run.
            If sw IsNot Nothing Then sw.Dispose()
            ' This runs even when an exception is being rethrown. With no records, the file the
            ' writer created is removed; otherwise OUTCNT + 1 is added to the running total.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT is a running total across calls and is not reset here.
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If x_Reader IsNot Nothing Then
                x_Reader.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped the Try block.
        DJOY07025F09 = True
    End Function
End Class
