' Writes one text line per loaded record to the file at gPATH in code page 932, ordered by a
' composite key. Records are read by index from the shared two-dimensional JISYFDW array for
' indexes 0 through OUTCNT, so both must be filled before the call, and the insurer number may be
' replaced by a value looked up through Refer. Each line is built into the shared array ary while
' its key pieces go into keys1 to keys5. keys0 then joins those pieces, and Array.Sort reorders
' ary by it before writing. Finally, the file is removed when OUTCNT is -1, and otherwise JISCNT
' grows by the record count.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Of the five parameters, only gPATH is read in the body.
    ''' </summary>
    Public Function DJOY08021F09(g開始年度 As String, g終了年度 As String, gPATH As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim MyOdbcReader As OdbcDataReader = Nothing
        Dim datastr As String = ""

        ' Resizing the shared arrays to one empty element clears what an earlier call left behind;
        ' with OUTCNT at -1 these single entries are all that Array.Sort receives.
        ReDim keys0(0) : ReDim keys1(0) : ReDim keys2(0)
        ReDim keys3(0) : ReDim keys4(0) : ReDim keys5(0)
        ReDim ary(0)

        keys0(0) = "" : keys1(0) = "" : keys2(0) = ""
        keys3(0) = "" : keys4(0) = "" : keys5(0) = ""
        ary(0) = ""
        ' Because the Catch block rethrows, this False is never handed back; a failure reaches the
        ' caller as an exception instead.
        DJOY08021F09 = False
        Dim objWT08 As System.IO.StreamWriter = Nothing
        Try
            Dim fencoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Passing False for append truncates any existing file, and the file is created here
            ' even when no record follows, which the Finally block relies on.
            objWT08 = New System.IO.StreamWriter(gPATH, False, fencoding)
            Dim str2 As String
            For i As Integer = 0 To OUTCNT
                ' Looks up OLDHCD in 保険者マスタ for this record's HCD (column 2) and TCD (column 1);
                ' both values are joined into the condition text as they stand.
                str2 = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                ' A result of "0" is handled like no match, so the column 2 value is kept as the
                ' insurer number.
                If str2 = "0" Then str2 = ""
                Dim 保険者番号 = If(str2 <> "", str2, JISYFDW(2, i))

                ' Column 140 comes first, then the seven header columns 47 to 53, each followed by
                ' nine detail columns taken in order from 77 to 139, giving 71 columns in all.
                Dim 老人１ = JISYFDW(140, i) &
                JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) &
                JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) &
                JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) &
                JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) &
                JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) &
                JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) &
                JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) &
                JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) &
                JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) &
                JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) &
                JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) &
                JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) &
                JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                ' Covers only header 47 with 77-85 and header 48 with 86-94, then 95-102 with no
                ' header 49; 生保 below uses the same sequence.
                Dim 老人２ = JISYFDW(47, i) &
                JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) &
                JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) &
                JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) &
                JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) &
                JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                ' Matches 老人１ without the leading column 140.
                Dim 老人３ = JISYFDW(47, i) &
                JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) &
                JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) &
                JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) &
                JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) &
                JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) &
                JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) &
                JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) &
                JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) &
                JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) &
                JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) &
                JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) &
                JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) &
                JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                Dim 生保 = JISYFDW(47, i) &
                JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) &
                JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) &
                JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) &
                JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) &
                JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                ' Uses groups of eight: header 47 followed by 77-84, 48 by 85-92, and so on up to
                ' 53 by 125-132; 船保２ below uses the same sequence.
                Dim 船保 = JISYFDW(47, i) &
                JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) &
                JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) &
                JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) &
                JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
                JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) &
                JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) &
                JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) &
                JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) &
                JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) &
                JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) &
                JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) &
                JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) &
                JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) &
                JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                ' Covers headers 47 and 48 with 77-84 and then 85-99, with no header 49; 身事２ below
                ' uses the same sequence.
                Dim 身事 = JISYFDW(47, i) &
                JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) &
                JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) &
                JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) &
                JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
                JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) &
                JISYFDW(98, i) & JISYFDW(99, i)
                Dim 船保２ = JISYFDW(47, i) &
                JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) &
                JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) &
                JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) &
                JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
                JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) &
                JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) &
                JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) &
                JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) &
                JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) &
                JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) &
                JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) &
                JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) &
                JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) &
                JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                Dim 身事２ = JISYFDW(47, i) &
                JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) &
                JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) &
                JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) &
                JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) &
                JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) &
                JISYFDW(98, i) & JISYFDW(99, i)

                ' Each block is padded on the right with spaces to 924 characters, so a
                ' 900-character block gets 24 spaces; a block of 924 or more is left as it is, not
                ' cut. Length counts characters, so a block with full-width text takes more than
                ' 924 bytes once written in code page 932.
                If 老人１.Length < 924 Then
                    老人１ = 老人１ & New String(" "c, 924 - 老人１.Length)
                End If
                If 老人２.Length < 924 Then
                    老人２ = 老人２ & New String(" "c, 924 - 老人２.Length)
                End If
                If 老人３.Length < 924 Then
                    老人３ = 老人３ & New String(" "c, 924 - 老人３.Length)
                End If
                If 生保.Length < 924 Then
                    生保 = 生保 & New String(" "c, 924 - 生保.Length)
                End If
                If 船保.Length < 924 Then
                    船保 = 船保 & New String(" "c, 924 - 船保.Length)
                End If
                If 身事.Length < 924 Then
                    身事 = 身事 & New String(" "c, 924 - 身事.Length)
                End If
                If 船保２.Length < 924 Then
                    船保２ = 船保２ & New String(" "c, 924 - 船保２.Length)
                End If
                If 身事２.Length < 924 Then
                    身事２ = 身事２ & New String(" "c, 924 - 身事２.Length)
                End If

                datastr = ""
                datastr = datastr & JISYFDW(0, i)                              '1.レコード種別
                datastr = datastr & JISYFDW(1, i)                              '2.データ種別
                ' Val reads the leading number and the format pads it to at least three digits:
                ' "27" becomes "027", "1234" stays "1234", and text with no leading digits becomes
                ' "000".
                datastr = datastr & Val(保険者番号).ToString("000") '3.保険者番号

                datastr = datastr & JISYFDW(3, i)     '4.サービス年月
                datastr = datastr & JISYFDW(4, i)     '5.事業所番号(10)
                datastr = datastr & JISYFDW(5, i)     '6.事業者名

                ' A fixed run of 84 blanks separates the header fields from the detail block.
                datastr = datastr & New String(" "c, 84)

                Dim wWORK = ""
                ' Column 3 picks the block: "01" to "08" map to the eight blocks in declaration
                ' order. Any other value appends nothing, so that line ends right after the 84
                ' blanks. All eight blocks are built and padded for every record either way.
                wWORK = If(JISYFDW(3, i) = "01", 老人１,
                    If(JISYFDW(3, i) = "02", 老人２,
                    If(JISYFDW(3, i) = "03", 老人３,
                    If(JISYFDW(3, i) = "04", 生保,
                    If(JISYFDW(3, i) = "05", 船保,
                    If(JISYFDW(3, i) = "06", 身事,
                    If(JISYFDW(3, i) = "07", 船保２,
                    If(JISYFDW(3, i) = "08", 身事２,
                       ""))))))))
                datastr = datastr & wWORK

                ' Each entry carries its own CRLF, so the write loop adds no separator between
                ' records.
                datastr = datastr & vbCrLf
                ' ReDim Preserve adds one slot per record so that index i exists. keys4 and keys5
                ' are never assigned here, so their new slots stay Nothing.
                ReDim Preserve keys0(i) : ReDim Preserve keys1(i) : ReDim Preserve keys2(i)
                ReDim Preserve keys3(i) : ReDim Preserve keys4(i) : ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                keys1(i) = JISYFDW(1, i)
                ' The same three-digit form that goes into the line, so records are grouped by the
                ' insurer number actually written.
                keys2(i) = Val(保険者番号).ToString("000")
                keys3(i) = JISYFDW(3, i)

                ary(i) = datastr
            Next

            ' Joins the key pieces in order, with & treating Nothing as an empty string. For
            ' column 1 "7", insurer "027" and column 3 "01", the key is "702701".
            For i As Integer = 0 To OUTCNT
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next

            ' Array.Sort(keys, items) reorders ary to follow the sorted keys0 using the default
            ' string comparison. This sort is not stable, so records with equal keys may lose
            ' their loop order.
            Array.Sort(keys0, ary)

            For j As Integer = 0 To OUTCNT
                ' With at least one record, every entry holds a line ending in CRLF, so this check
                ' only skips the empty placeholder.
                If ary(j) <> "" Then
                    objWT08.Write(ary(j))
                End If
            Next

            ' Close flushes the buffered text to the file before the Finally block checks for it.
            objWT08.Close()

        Catch ex As Exception
            ' Adds the function name to the message and keeps the original failure as the inner
            ' exception.
            Throw New Exception("DJOY08021F09 " + ex.Message, ex)
        Finally
            ' These steps also run when an exception is on its way out, so JISCNT is raised even
            ' if writing stopped partway.
            If objWT08 IsNot Nothing Then objWT08.Dispose()
            ' With no records the file was created empty by the writer, so it is removed.
            ' Otherwise OUTCNT + 1 is added: five records add 5.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT += OUTCNT + 1
            End If

            If MyOdbcReader IsNot Nothing Then
                MyOdbcReader.Dispose()
            End If
        End Try
        ' Reached only when no exception left the Try block.
        DJOY08021F09 = True
    End Function
End Class
