' Writes one fixed-layout text line for each record in JISYFDW (records 0 to OUTCNT) to the file
' at gPATH in code page 932 (Shift_JIS), sorted by a composed key. For each record the method
' resolves a three-digit code through Refer. It builds a header from fields 0 to 5 plus 84 spaces,
' then appends a body whose field order depends on the two-character code in field 3. Lines and
' their keys are gathered in the ary and keys arrays, sorted together and then written. JISYFDW
' and OUTCNT must be filled before the call; afterwards JISCNT is advanced by the record count, or
' the file is deleted when there were no records.
Option Explicit On
Imports System.Data.Odbc


Partial Public Class FPDCLASSjH30
    ''' <summary>
    '''受領委任取扱機関マスタ
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DJOY07034F09(g開始年度 As String, g終了年度 As String, gPATH As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The function value stays False only until the end; any failure leaves through the
        ' rethrow in the Catch block, so a caller sees either True or an exception.
        DJOY07034F09 = False

        Dim RS As OdbcDataReader = Nothing
        Dim OutBuf As String = ""

        ' The key and line arrays are reset to one element each, so entries from an earlier call
        ' cannot reach the sort.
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

        Dim FS As System.IO.StreamWriter = Nothing
        Try

            ' False truncates any existing file, and encoding 932 is Shift_JIS; the lengths
            ' checked below count characters, not encoded bytes.
            FS = New System.IO.StreamWriter(gPATH, False, System.Text.Encoding.GetEncoding(932))
            For k As Integer = 0 To OUTCNT
                ' Looks up a replacement code for this record's HCD (field 2) and TCD (field 1)
                ' through Refer, with both values placed into the condition text as they stand.
                Dim myval As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, k) & " and TCD=" & JISYFDW(1, k))
                ' A lookup result of "0" is treated the same as no replacement.
                If myval = "0" Then myval = ""
                ' Falls back to field 2 when no replacement was found; for example, a lookup of
                ' "0" with field 2 = "12" gives myHCD = "12".
                Dim myHCD As String = If(myval <> "", myval, JISYFDW(2, k))

                ' Body for code 01 starts with field 140. It continues in the same order as
                ' OutBuf02: fields 47 to 53, each leading a group of nine detail fields (77–85,
                ' 86–94, up to 131–139).
                Dim OutBuf10 As String = JISYFDW(140, k) + JISYFDW(47, k) + JISYFDW(77, k) + JISYFDW(78, k) + JISYFDW(79, k) + JISYFDW(80, k) + JISYFDW(81, k) + JISYFDW(82, k) + JISYFDW(83, k) + JISYFDW(84, k) +
                             JISYFDW(85, k) + JISYFDW(48, k) + JISYFDW(86, k) + JISYFDW(87, k) + JISYFDW(88, k) + JISYFDW(89, k) + JISYFDW(90, k) + JISYFDW(91, k) + JISYFDW(92, k) + JISYFDW(93, k) + JISYFDW(94, k) +
                             JISYFDW(49, k) + JISYFDW(95, k) + JISYFDW(96, k) + JISYFDW(97, k) + JISYFDW(98, k) + JISYFDW(99, k) + JISYFDW(100, k) + JISYFDW(101, k) + JISYFDW(102, k) + JISYFDW(103, k) +
                             JISYFDW(50, k) + JISYFDW(104, k) + JISYFDW(105, k) + JISYFDW(106, k) + JISYFDW(107, k) + JISYFDW(108, k) + JISYFDW(109, k) + JISYFDW(110, k) + JISYFDW(111, k) + JISYFDW(112, k) +
                             JISYFDW(51, k) + JISYFDW(113, k) + JISYFDW(114, k) + JISYFDW(115, k) + JISYFDW(116, k) + JISYFDW(117, k) + JISYFDW(118, k) + JISYFDW(119, k) + JISYFDW(120, k) + JISYFDW(121, k) +
                             JISYFDW(52, k) + JISYFDW(122, k) + JISYFDW(123, k) + JISYFDW(124, k) + JISYFDW(125, k) + JISYFDW(126, k) + JISYFDW(127, k) + JISYFDW(128, k) + JISYFDW(129, k) + JISYFDW(130, k) +
                             JISYFDW(53, k) + JISYFDW(131, k) + JISYFDW(132, k) + JISYFDW(133, k) + JISYFDW(134, k) + JISYFDW(135, k) + JISYFDW(136, k) + JISYFDW(137, k) + JISYFDW(138, k) + JISYFDW(139, k)


                ' Body for code 02 is field 47 with 77–85, then field 48 with 86–94, then 95–102
                ' with no leading field.
                Dim OutBuf01 As String = JISYFDW(47, k) + JISYFDW(77, k) + JISYFDW(78, k) + JISYFDW(79, k) + JISYFDW(80, k) + JISYFDW(81, k) + JISYFDW(82, k) + JISYFDW(83, k) + JISYFDW(84, k) + JISYFDW(85, k) +
                         JISYFDW(48, k) + JISYFDW(86, k) + JISYFDW(87, k) + JISYFDW(88, k) + JISYFDW(89, k) + JISYFDW(90, k) + JISYFDW(91, k) + JISYFDW(92, k) + JISYFDW(93, k) + JISYFDW(94, k) +
                         JISYFDW(95, k) + JISYFDW(96, k) + JISYFDW(97, k) + JISYFDW(98, k) + JISYFDW(99, k) + JISYFDW(100, k) + JISYFDW(101, k) + JISYFDW(102, k)

                ' Body for code 03 has seven groups: fields 47 to 53, each followed by nine detail
                ' fields, ending at 139.
                Dim OutBuf02 As String = JISYFDW(47, k) + JISYFDW(77, k) + JISYFDW(78, k) + JISYFDW(79, k) + JISYFDW(80, k) + JISYFDW(81, k) + JISYFDW(82, k) + JISYFDW(83, k) + JISYFDW(84, k) + JISYFDW(85, k) +
                         JISYFDW(48, k) + JISYFDW(86, k) + JISYFDW(87, k) + JISYFDW(88, k) + JISYFDW(89, k) + JISYFDW(90, k) + JISYFDW(91, k) + JISYFDW(92, k) + JISYFDW(93, k) + JISYFDW(94, k) +
                         JISYFDW(49, k) + JISYFDW(95, k) + JISYFDW(96, k) + JISYFDW(97, k) + JISYFDW(98, k) + JISYFDW(99, k) + JISYFDW(100, k) + JISYFDW(101, k) + JISYFDW(102, k) + JISYFDW(103, k) +
                         JISYFDW(50, k) + JISYFDW(104, k) + JISYFDW(105, k) + JISYFDW(106, k) + JISYFDW(107, k) + JISYFDW(108, k) + JISYFDW(109, k) + JISYFDW(110, k) + JISYFDW(111, k) + JISYFDW(112, k) +
                         JISYFDW(51, k) + JISYFDW(113, k) + JISYFDW(114, k) + JISYFDW(115, k) + JISYFDW(116, k) + JISYFDW(117, k) + JISYFDW(118, k) + JISYFDW(119, k) + JISYFDW(120, k) + JISYFDW(121, k) +
                         JISYFDW(52, k) + JISYFDW(122, k) + JISYFDW(123, k) + JISYFDW(124, k) + JISYFDW(125, k) + JISYFDW(126, k) + JISYFDW(127, k) + JISYFDW(128, k) + JISYFDW(129, k) + JISYFDW(130, k) +
                         JISYFDW(53, k) + JISYFDW(131, k) + JISYFDW(132, k) + JISYFDW(133, k) + JISYFDW(134, k) + JISYFDW(135, k) + JISYFDW(136, k) + JISYFDW(137, k) + JISYFDW(138, k) + JISYFDW(139, k)

                ' Body for code 04 uses exactly the same field list as OutBuf01.
                Dim OutBuf03 As String = JISYFDW(47, k) + JISYFDW(77, k) + JISYFDW(78, k) + JISYFDW(79, k) + JISYFDW(80, k) + JISYFDW(81, k) + JISYFDW(82, k) + JISYFDW(83, k) + JISYFDW(84, k) + JISYFDW(85, k) +
                         JISYFDW(48, k) + JISYFDW(86, k) + JISYFDW(87, k) + JISYFDW(88, k) + JISYFDW(89, k) + JISYFDW(90, k) + JISYFDW(91, k) + JISYFDW(92, k) + JISYFDW(93, k) + JISYFDW(94, k) +
                         JISYFDW(95, k) + JISYFDW(96, k) + JISYFDW(97, k) + JISYFDW(98, k) + JISYFDW(99, k) + JISYFDW(100, k) + JISYFDW(101, k) + JISYFDW(102, k)

                ' Body for code 05 has the same seven leading fields 47 to 53, but each is
                ' followed by eight detail fields, so it ends at 132; OutBuf06 is built
                ' identically.
                Dim OutBuf04 As String = JISYFDW(47, k) + JISYFDW(77, k) + JISYFDW(78, k) + JISYFDW(79, k) + JISYFDW(80, k) + JISYFDW(81, k) + JISYFDW(82, k) + JISYFDW(83, k) + JISYFDW(84, k) +
                         JISYFDW(48, k) + JISYFDW(85, k) + JISYFDW(86, k) + JISYFDW(87, k) + JISYFDW(88, k) + JISYFDW(89, k) + JISYFDW(90, k) + JISYFDW(91, k) + JISYFDW(92, k) +
                         JISYFDW(49, k) + JISYFDW(93, k) + JISYFDW(94, k) + JISYFDW(95, k) + JISYFDW(96, k) + JISYFDW(97, k) + JISYFDW(98, k) + JISYFDW(99, k) + JISYFDW(100, k) +
                         JISYFDW(50, k) + JISYFDW(101, k) + JISYFDW(102, k) + JISYFDW(103, k) + JISYFDW(104, k) + JISYFDW(105, k) + JISYFDW(106, k) + JISYFDW(107, k) + JISYFDW(108, k) +
                         JISYFDW(51, k) + JISYFDW(109, k) + JISYFDW(110, k) + JISYFDW(111, k) + JISYFDW(112, k) + JISYFDW(113, k) + JISYFDW(114, k) + JISYFDW(115, k) + JISYFDW(116, k) +
                         JISYFDW(52, k) + JISYFDW(117, k) + JISYFDW(118, k) + JISYFDW(119, k) + JISYFDW(120, k) + JISYFDW(121, k) + JISYFDW(122, k) + JISYFDW(123, k) + JISYFDW(124, k) +
                         JISYFDW(53, k) + JISYFDW(125, k) + JISYFDW(126, k) + JISYFDW(127, k) + JISYFDW(128, k) + JISYFDW(129, k) + JISYFDW(130, k) + JISYFDW(131, k) + JISYFDW(132, k)

                ' Body for code 06 is field 47 with 77–84, then field 48 with ten fields 85–94,
                ' then 95–99; OutBuf07 yields the same sequence.
                Dim OutBuf05 As String = JISYFDW(47, k) + JISYFDW(77, k) + JISYFDW(78, k) + JISYFDW(79, k) + JISYFDW(80, k) + JISYFDW(81, k) + JISYFDW(82, k) + JISYFDW(83, k) + JISYFDW(84, k) +
                         JISYFDW(48, k) + JISYFDW(85, k) + JISYFDW(86, k) + JISYFDW(87, k) + JISYFDW(88, k) + JISYFDW(89, k) + JISYFDW(90, k) + JISYFDW(91, k) + JISYFDW(92, k) + JISYFDW(93, k) + JISYFDW(94, k) +
                         JISYFDW(95, k) + JISYFDW(96, k) + JISYFDW(97, k) + JISYFDW(98, k) + JISYFDW(99, k)

                Dim OutBuf06 As String = JISYFDW(47, k) + JISYFDW(77, k) + JISYFDW(78, k) + JISYFDW(79, k) + JISYFDW(80, k) + JISYFDW(81, k) + JISYFDW(82, k) + JISYFDW(83, k) + JISYFDW(84, k) +
                         JISYFDW(48, k) + JISYFDW(85, k) + JISYFDW(86, k) + JISYFDW(87, k) + JISYFDW(88, k) + JISYFDW(89, k) + JISYFDW(90, k) + JISYFDW(91, k) + JISYFDW(92, k) +
                         JISYFDW(49, k) + JISYFDW(93, k) + JISYFDW(94, k) + JISYFDW(95, k) + JISYFDW(96, k) + JISYFDW(97, k) + JISYFDW(98, k) + JISYFDW(99, k) + JISYFDW(100, k) +
                         JISYFDW(50, k) + JISYFDW(101, k) + JISYFDW(102, k) + JISYFDW(103, k) + JISYFDW(104, k) + JISYFDW(105, k) + JISYFDW(106, k) + JISYFDW(107, k) + JISYFDW(108, k) +
                         JISYFDW(51, k) + JISYFDW(109, k) + JISYFDW(110, k) + JISYFDW(111, k) + JISYFDW(112, k) + JISYFDW(113, k) + JISYFDW(114, k) + JISYFDW(115, k) + JISYFDW(116, k) +
                         JISYFDW(52, k) + JISYFDW(117, k) + JISYFDW(118, k) + JISYFDW(119, k) + JISYFDW(120, k) + JISYFDW(121, k) + JISYFDW(122, k) + JISYFDW(123, k) + JISYFDW(124, k) +
                         JISYFDW(53, k) + JISYFDW(125, k) + JISYFDW(126, k) + JISYFDW(127, k) + JISYFDW(128, k) + JISYFDW(129, k) + JISYFDW(130, k) + JISYFDW(131, k) + JISYFDW(132, k)

                Dim OutBuf07 As String = JISYFDW(47, k) + JISYFDW(77, k) + JISYFDW(78, k) + JISYFDW(79, k) + JISYFDW(80, k) + JISYFDW(81, k) + JISYFDW(82, k) + JISYFDW(83, k) + JISYFDW(84, k) +
                         JISYFDW(48, k) + JISYFDW(85, k) + JISYFDW(86, k) + JISYFDW(87, k) + JISYFDW(88, k) + JISYFDW(89, k) + JISYFDW(90, k) + JISYFDW(91, k) + JISYFDW(92, k) + JISYFDW(93, k) + JISYFDW(94, k) + JISYFDW(95, k) +
                         JISYFDW(96, k) + JISYFDW(97, k) + JISYFDW(98, k) + JISYFDW(99, k)

                ' All eight bodies are built and right-padded with spaces to at least 924
                ' characters, though only one is used. A longer body is kept whole, not cut; for
                ' example, a 900-character body gets 24 spaces.
                If OutBuf10.Length < 924 Then
                    OutBuf10 = OutBuf10 & New String(" ", 924 - OutBuf10.Length)
                End If
                If OutBuf01.Length < 924 Then
                    OutBuf01 = OutBuf01 & New String(" ", 924 - OutBuf01.Length)
                End If
                If OutBuf02.Length < 924 Then
                    OutBuf02 = OutBuf02 & New String(" ", 924 - OutBuf02.Length)
                End If
                If OutBuf03.Length < 924 Then
                    OutBuf03 = OutBuf03 & New String(" ", 924 - OutBuf03.Length)
                End If
                If OutBuf04.Length < 924 Then
                    OutBuf04 = OutBuf04 & New String(" ", 924 - OutBuf04.Length)
                End If
                If OutBuf05.Length < 924 Then
                    OutBuf05 = OutBuf05 & New String(" ", 924 - OutBuf05.Length)
                End If
                If OutBuf06.Length < 924 Then
                    OutBuf06 = OutBuf06 & New String(" ", 924 - OutBuf06.Length)
                End If
                If OutBuf07.Length < 924 Then
                    OutBuf07 = OutBuf07 & New String(" ", 924 - OutBuf07.Length)
                End If

                ' The header is fields 0 and 1, the three-digit code, fields 3, 4 and 5, then a
                ' blank filler.
                OutBuf = ""
                OutBuf += JISYFDW(0, k)
                OutBuf += JISYFDW(1, k)
                ' Val reads the leading number and ToString("000") zero-pads it, so "7" becomes
                ' "007". A non-numeric value gives "000", and a value over 999 keeps all its
                ' digits.
                OutBuf += Val(myHCD).ToString("000")
                OutBuf += JISYFDW(3, k)
                OutBuf += JISYFDW(4, k)
                OutBuf += JISYFDW(5, k)
                OutBuf += New String(" ", 84) '62+22=84

                ' Field 3 selects the body: "01" to "08" map in turn to OutBuf10, OutBuf01 through
                ' OutBuf07. Any other code gets an empty body, leaving only the header.
                OutBuf += If(JISYFDW(3, k) = "01", OutBuf10,
                        If(JISYFDW(3, k) = "02", OutBuf01,
                        If(JISYFDW(3, k) = "03", OutBuf02,
                        If(JISYFDW(3, k) = "04", OutBuf03,
                        If(JISYFDW(3, k) = "05", OutBuf04,
                        If(JISYFDW(3, k) = "06", OutBuf05,
                        If(JISYFDW(3, k) = "07", OutBuf06,
                        If(JISYFDW(3, k) = "08", OutBuf07,
                        ""))))))))
                ' Each stored line carries its own CRLF, so the writes below need no separator.
                OutBuf += vbCrLf

                ' Growing every array to k + 1 elements keeps keys and lines aligned by index, and
                ' Array.Sort needs keys0 and ary to be the same length.
                ReDim Preserve keys0(k)
                ReDim Preserve keys1(k)
                ReDim Preserve keys2(k)
                ReDim Preserve keys3(k)
                ReDim Preserve keys4(k)
                ReDim Preserve keys5(k)
                ReDim Preserve ary(k)

                ' keys4 and keys5 are never filled past index 0, and keys0 starts empty. The
                ' composed key is therefore field 1, the three-digit code and field 3; for
                ' example, "13", "007" and "02" give "1300702".
                keys1(k) = JISYFDW(1, k)
                keys2(k) = Val(myHCD).ToString("000")
                keys3(k) = JISYFDW(3, k)
                ary(k) = OutBuf

            Next


            ' Elements that are Nothing concatenate as empty strings, so the unused key slots add
            ' no characters.
            For k As Integer = 0 To OUTCNT
                keys0(k) = keys0(k) & keys1(k)
                keys0(k) = keys0(k) & keys2(k)
                keys0(k) = keys0(k) & keys3(k)
                keys0(k) = keys0(k) & keys4(k)
                keys0(k) = keys0(k) & keys5(k)
            Next

            'キーでソートを行う
            System.Array.Sort(keys0, ary)

            ' Lines come out in the order produced by sorting keys0 with ary carried alongside.
            ' The key parts are joined with no separator, so their widths decide how keys compare.
            For k As Integer = 0 To OUTCNT
                If ary(k) <> "" Then
                    FS.Write(ary(k))
                End If
            Next
            ' Closing flushes the buffered text before the Finally block checks for the file.
            FS.Close()

        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed to its message, and the
            ' original is kept as the inner exception.
            Throw New Exception("DJOY07034F09" & " " & ex.Message, ex)
        Finally
            If FS IsNot Nothing Then FS.Dispose()
            ' This also runs after a failure. With no records the empty file is removed. Otherwise
            ' JISCNT grows by OUTCNT + 1, the count, so five records
            ' (OUTCNT = 4) add 5.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            '終了処理
            If Not (RS Is Nothing) Then RS.Dispose()
        End Try

        ' This line is reached only when the Try block completed without an exception.
        DJOY07034F09 = True

    End Function


#Region "パブリック変数"

#End Region

#Region "プライベート変数"

#End Region

End Class
