' Converts records held in the two-dimensional array JISYFDW (field, record) into a fixed-width
' Shift_JIS text file. For each record 0 to OUTCNT it builds a header from fields 0–5 with a
' three-digit insurer number, then 84 spaces of filler, then a body padded to 924 characters whose
' field layout is picked by the record-kind code in field 3. The finished lines are kept in ary
' beside sort keys in keys0, sorted by field 1, insurer number and kind code, and then written
' out. Afterwards the file is deleted when there were no records; otherwise the record count is
' added to JISCNT. JISYFDW and OUTCNT must be filled before the call.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30


    '2008/1/1以降用Ｊ１整理番号不定期 ＬＶＷのデータをＪ２、３、４形式のテキストに変換
    Public Function DJOY07041F09(ByVal g開始年度 As String, ByVal g終了年度 As String _
                              , ByVal gPATH As String _
                              , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                              , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim MyOLEDB As System.Data.Odbc.OdbcDataReader = Nothing
        Dim OLECmd As Odbc.OdbcCommand
        Dim wrTEXT As String
        Dim MaxCNT As Integer


        wrTEXT = ""


        ' Resets the key and line arrays to one empty element each, so nothing left from an
        ' earlier call is sorted or written. The loop below grows them with ReDim Preserve to
        ' OUTCNT + 1 entries.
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

        ' A caller sees either True, set at the end, or the wrapped exception from the Catch
        ' block, since every failure is rethrown.
        DJOY07041F09 = False

        Dim swTXT As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS, so the padding below counts characters and a full-width
            ' character takes two bytes in the written line. The False argument overwrites any
            ' existing file at gPATH.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            swTXT = New System.IO.StreamWriter(gPATH, False, enc)

            For i = 0 To OUTCNT
                Dim W対象保険者番号 As String
                ' Looks up the OLDHCD column of 保険者マスタ for the row whose HCD is this record's
                ' field 2 and whose TCD is its field 1. A result of "0" is treated as no old
                ' number.
                W対象保険者番号 = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i)) '20190506 文字⇒　数字 
                If W対象保険者番号 = "0" Then W対象保険者番号 = ""

                Dim W対象保険者番号V As String
                ' Falls back to the record's own field 2 when no old number was found.
                W対象保険者番号V = If(W対象保険者番号 <> "", W対象保険者番号, JISYFDW(2, i))
                ' Each body joins the marker fields 47–53 with runs of fields from 77 upward. I1_1
                ' is field 140 followed by exactly the J2_2 layout, which places a marker before
                ' each run of nine: 47, 77–85, 48, 86–94, and so on up to 53, 131–139.
                Dim I1_1 As String = JISYFDW(140, i) + JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(49, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(50, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(51, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(52, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(53, i) + JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)
                ' J2_1 and J2_3 build the same string: 47, 77–85, 48, then 86–102 with no further
                ' markers.
                Dim J2_1 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i)
                Dim J2_2 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(49, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(50, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(51, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(52, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(53, i) + JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)

                Dim J2_3 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + JISYFDW(48, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i)

                ' J2_4 and J2_6 are identical and put a marker before each run of eight: 47,
                ' 77–84, 48, 85–92, and so on up to 53, 125–132.
                Dim J2_4 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(49, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(50, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(51, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(52, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(53, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)
                ' J2_5 and J2_7 are identical: 47, 77–84, 48, then 85–99.
                Dim J2_5 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i)
                Dim J2_6 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(49, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(50, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(51, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(52, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(53, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)

                Dim J2_7 As String = JISYFDW(47, i) + JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) + JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i)


                ' Pads each body to at least 924 characters. A longer body is left unchanged, so
                ' the line width is fixed only when the fields fit.
                If I1_1.Length < 924 Then I1_1 += New String(" "c, 924 - I1_1.Length)
                If J2_1.Length < 924 Then J2_1 += New String(" "c, 924 - J2_1.Length)
                If J2_2.Length < 924 Then J2_2 += New String(" "c, 924 - J2_2.Length)
                If J2_3.Length < 924 Then J2_3 += New String(" "c, 924 - J2_3.Length)
                If J2_4.Length < 924 Then J2_4 += New String(" "c, 924 - J2_4.Length)
                If J2_5.Length < 924 Then J2_5 += New String(" "c, 924 - J2_5.Length)
                If J2_6.Length < 924 Then J2_6 += New String(" "c, 924 - J2_6.Length)
                If J2_7.Length < 924 Then J2_7 += New String(" "c, 924 - J2_7.Length)


                wrTEXT = ""
                ' The header is fields 0 and 1, then the insurer number, then fields 3, 4 and 5 as
                ' stored.
                wrTEXT = wrTEXT & JISYFDW(0, i)
                wrTEXT = wrTEXT & JISYFDW(1, i)
                ' Val turns the number into a Double and "000" zero-pads it to three digits. For
                ' example, "12" gives "012" and "7" gives "007". A four-digit "1234" stays "1234",
                ' and text without a leading number gives "000".
                wrTEXT = wrTEXT & (Val(W対象保険者番号V)).ToString("000")
                wrTEXT = wrTEXT & JISYFDW(3, i)
                wrTEXT = wrTEXT & JISYFDW(4, i)
                wrTEXT = wrTEXT & JISYFDW(5, i)
                ' A fixed 84-space filler sits between the header and the body.
                wrTEXT = wrTEXT & New String(" "c, 84)
                ' Field 3 holds the record-kind code that picks the body layout. Any code other
                ' than "01" to "08" gives no body, so the line is only header, filler and line
                ' break.
                wrTEXT = wrTEXT & If(JISYFDW(3, i) = "01", I1_1, _
                                 If(JISYFDW(3, i) = "02", J2_1, _
                                 If(JISYFDW(3, i) = "03", J2_2, _
                                 If(JISYFDW(3, i) = "04", J2_3, _
                                 If(JISYFDW(3, i) = "05", J2_4, _
                                 If(JISYFDW(3, i) = "06", J2_5, _
                                 If(JISYFDW(3, i) = "07", J2_6, _
                                 If(JISYFDW(3, i) = "08", J2_7, ""))))))))
                wrTEXT = wrTEXT & vbCrLf

                ' Each pass grows the arrays by one slot, and Preserve keeps the earlier entries.
                ' New slots of keys0, keys4 and keys5 start as Nothing.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                'KeyとnoKeyの2つの項目を入れておく
                keys1(i) = JISYFDW(1, i)
                ' Uses the same three-digit form as the header, so the sort key matches what is
                ' written.
                keys2(i) = (Val(W対象保険者番号V)).ToString("000")
                keys3(i) = CStr(JISYFDW(3, i))
                ary(i) = wrTEXT
            Next

            For i = 0 To OUTCNT
                ' The sort key is field 1, then insurer number, then kind code. keys4 and keys5
                ' are never filled past index 0, and & treats Nothing as an empty string, so they
                ' add nothing. For example, field 1 "13", insurer "012" and code "02" give
                ' "1301202".
                keys0(i) = keys0(i) & CStr(keys1(i))
                keys0(i) = keys0(i) & CStr(keys2(i))
                keys0(i) = keys0(i) & CStr(keys3(i))
                keys0(i) = keys0(i) & CStr(keys4(i))
                keys0(i) = keys0(i) & CStr(keys5(i))
            Next

            ' Reorders ary in step with keys0 so each line stays with its key. Array.Sort is not
            ' stable, so lines with equal keys may come out in any relative order.
            Array.Sort(keys0, ary)

            For i = 0 To OUTCNT
                If ary(i) <> "" Then
                    swTXT.Write(ary(i))
                End If
            Next

            ' Close flushes the buffered text to the file, which leaves nothing for the Dispose in
            ' Finally to do.
            swTXT.Close()


        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException.
            Throw New Exception("DJOY07041F09 " + ex.Message, ex)

        Finally
            If swTXT IsNot Nothing Then swTXT.Dispose()
            ' This block runs whether or not an exception occurred. With OUTCNT = -1 the loops
            ' never ran, so the empty file created above is deleted and JISCNT is unchanged.
            ' Otherwise the count is added, even after a failure.
            If OUTCNT = -1 And IO.File.Exists(gPATH) Then
                IO.File.Delete(gPATH)
            Else
                ' Adds OUTCNT + 1, the record count. For records 0 to 4 it adds 5.
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If MyOLEDB IsNot Nothing Then
                MyOLEDB.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped the Try block.
        DJOY07041F09 = True
        Exit Function
    End Function
End Class
