' Writes one fixed-width text record per row of the shared two-dimensional array JISYFDW, for rows
' 0 to OUTCNT, into a Shift_JIS file at the given path. Each record takes its insurer code from an
' old-code lookup in the 保険者マスタ table, falling back to the row's own value. Its body is one of
' eight column layouts, picked by the row's kind code in column 3. Records are first collected in
' the shared array ary beside composite keys in keys0, sorted together, and only then written.
' JISYFDW and OUTCNT must be filled before the call, and the shared counter JISCNT is advanced
' afterwards.
Option Strict Off
Option Explicit On
Imports System.Web
Imports System.Data.Common
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.FileIO

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True on success; on any failure it throws a wrapped exception instead, so a caller
    ''' never receives False.
    ''' </summary>
    Public Function DJOY07022F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, _
                          ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing

        Dim sOUTbuf As String = ""

        Dim i As Integer
        ' The shared key and record arrays are reset to a single empty slot so entries from an
        ' earlier call are not sorted or written again; the first loop grows them to OUTCNT + 1
        ' entries.
        ReDim keys0(0) : ReDim keys1(0) : ReDim keys2(0)
        ReDim keys3(0) : ReDim keys4(0) : ReDim keys5(0)
        ReDim ary(0)
        keys0(0) = "" : keys1(0) = "" : keys2(0) = ""
        keys3(0) = "" : keys4(0) = "" : keys5(0) = ""
        ary(0) = ""

        ' Default result; the True assignment at the end is reached only when no exception
        ' escapes.
        DJOY07022F09 = False

        Dim swResult As System.IO.StreamWriter = Nothing
        Try

            'CSVファイルに書き込むファイルをオープンする
            Dim Sjisenc As System.Text.Encoding = _
                System.Text.Encoding.GetEncoding(932)

            ' False as the second argument overwrites any existing file rather than appending.
            ' Code page 932 is Shift_JIS, so a record's byte length can differ from its character
            ' count when it holds Japanese text.
            swResult = New System.IO.StreamWriter(gPATH, False, Sjisenc)

            ' JISYFDW is indexed column first, row second, and OUTCNT is the last row index, so
            ' OUTCNT = -1 skips this loop entirely.
            For i = 0 To OUTCNT
                ' Looks up the old insurer code using the row's insurer value in column 2 and the
                ' value in column 1. Both values are placed into the condition text by plain
                ' concatenation, unquoted.
                Dim 旧保険者番号 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                ' A lookup result of "0" counts as no old code, so the row keeps its own column 2
                ' value.
                If 旧保険者番号 = "0" Then 旧保険者番号 = ""
                Dim 保険者番号 As String
                If 旧保険者番号 <> "" Then
                    保険者番号 = 旧保険者番号
                Else
                    保険者番号 = JISYFDW(2, i)
                End If

                Dim Dataline1 As String

                ' Layout for kind "01": column 140 first, then column 47 and columns 77 to 139,
                ' with columns 48 to 53 inserted after each run of nine (48 before 86, 49 before
                ' 95, and so on up to 53 before 131).
                Dataline1 = JISYFDW(140, i) & JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i)
                Dataline1 = Dataline1 & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i)
                Dataline1 = Dataline1 & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i)
                Dataline1 = Dataline1 & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i)
                Dataline1 = Dataline1 & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i)
                Dataline1 = Dataline1 & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                Dataline1 = Dataline1 & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i)
                Dataline1 = Dataline1 & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i)
                Dataline1 = Dataline1 & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i)
                Dataline1 = Dataline1 & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i)
                Dataline1 = Dataline1 & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i)
                Dataline1 = Dataline1 & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i)
                Dataline1 = Dataline1 & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i)
                Dataline1 = Dataline1 & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i)
                Dataline1 = Dataline1 & JISYFDW(139, i)

                Dim Dataline2 As String
                ' Layout for kind "02": column 47, columns 77 to 85, column 48, then columns 86 to
                ' 102 with nothing inserted. Kind "04" below concatenates exactly the same columns
                ' in the same order.
                Dataline2 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i)
                Dataline2 = Dataline2 & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i)
                Dataline2 = Dataline2 & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i)
                Dataline2 = Dataline2 & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i)
                Dataline2 = Dataline2 & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)
                Dataline2 = Dataline2 & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)

                Dim Dataline3 As String
                ' Layout for kind "03": the kind "01" sequence without its leading column 140,
                ' ending at column 139.
                Dataline3 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i)
                Dataline3 = Dataline3 & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i)
                Dataline3 = Dataline3 & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i)
                Dataline3 = Dataline3 & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i)
                Dataline3 = Dataline3 & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i)
                Dataline3 = Dataline3 & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i)
                Dataline3 = Dataline3 & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i)
                Dataline3 = Dataline3 & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i)
                Dataline3 = Dataline3 & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i)
                Dataline3 = Dataline3 & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i)
                Dataline3 = Dataline3 & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i)
                Dataline3 = Dataline3 & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i)
                Dataline3 = Dataline3 & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i)
                Dataline3 = Dataline3 & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)


                Dim Dataline4 As String
                Dataline4 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i)
                Dataline4 = Dataline4 & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i)
                Dataline4 = Dataline4 & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i)
                Dataline4 = Dataline4 & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i)
                Dataline4 = Dataline4 & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)
                Dataline4 = Dataline4 & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)


                Dim Dataline5 As String
                ' Layout for kind "05": column 47, then columns 77 to 132 with columns 48 to 53
                ' inserted after each run of eight (48 before 85, 49 before 93, and so on). Kind
                ' "07" below uses the same order.
                Dataline5 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i)
                Dataline5 = Dataline5 & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i)
                Dataline5 = Dataline5 & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i)
                Dataline5 = Dataline5 & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i)
                Dataline5 = Dataline5 & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i)
                Dataline5 = Dataline5 & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i)
                Dataline5 = Dataline5 & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i)
                Dataline5 = Dataline5 & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i)
                Dataline5 = Dataline5 & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i)
                Dataline5 = Dataline5 & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i)
                Dataline5 = Dataline5 & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i)
                Dataline5 = Dataline5 & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i)
                Dataline5 = Dataline5 & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)

                Dim Dataline6 As String
                ' Layout for kind "06": column 47, columns 77 to 84, column 48, then columns 85 to
                ' 99. Kind "08" below uses the same order.
                Dataline6 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i)
                Dataline6 = Dataline6 & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i)
                Dataline6 = Dataline6 & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i)
                Dataline6 = Dataline6 & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i)
                Dataline6 = Dataline6 & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)

                Dim Dataline7 As String
                Dataline7 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i)
                Dataline7 = Dataline7 & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i)
                Dataline7 = Dataline7 & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i)
                Dataline7 = Dataline7 & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i)
                Dataline7 = Dataline7 & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i)
                Dataline7 = Dataline7 & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i)
                Dataline7 = Dataline7 & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i)
                Dataline7 = Dataline7 & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i)
                Dataline7 = Dataline7 & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i)
                Dataline7 = Dataline7 & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i)
                Dataline7 = Dataline7 & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i)
                Dataline7 = Dataline7 & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i)
                Dataline7 = Dataline7 & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)

                Dim Dataline8 As String
                Dataline8 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i)
                Dataline8 = Dataline8 & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i)
                Dataline8 = Dataline8 & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i)
                Dataline8 = Dataline8 & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i)
                Dataline8 = Dataline8 & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)
                ' Each body is right-padded with spaces to 924 characters; a body of 924 or more
                ' is left as it is, not cut, so record length then varies. Example: a
                ' 900-character body gets 24 spaces.
                If Dataline1.Length < 924 Then Dataline1 = Dataline1 & Space(924 - Dataline1.Length)
                If Dataline2.Length < 924 Then Dataline2 = Dataline2 & Space(924 - Dataline2.Length)
                If Dataline3.Length < 924 Then Dataline3 = Dataline3 & Space(924 - Dataline3.Length)
                If Dataline4.Length < 924 Then Dataline4 = Dataline4 & Space(924 - Dataline4.Length)
                If Dataline5.Length < 924 Then Dataline5 = Dataline5 & Space(924 - Dataline5.Length)
                If Dataline6.Length < 924 Then Dataline6 = Dataline6 & Space(924 - Dataline6.Length)
                If Dataline7.Length < 924 Then Dataline7 = Dataline7 & Space(924 - Dataline7.Length)
                If Dataline8.Length < 924 Then Dataline8 = Dataline8 & Space(924 - Dataline8.Length)

                '出力する
                sOUTbuf = ""
                ' Header: columns 0 and 1, the insurer code, columns 3, 4 and 5, then 84 spaces
                ' before the body. Column 2 itself is not written; the looked-up or fallback code
                ' takes its position.
                sOUTbuf = sOUTbuf & JISYFDW(0, i) '1
                sOUTbuf = sOUTbuf & JISYFDW(1, i) '2
                ' Val reads the leading number and ToString("000") pads to at least three digits:
                ' "7" gives "007", "0123" gives "123", a four-digit value stays four wide, and a
                ' non-numeric value gives "000".
                sOUTbuf = sOUTbuf & Val(保険者番号).ToString("000") '3 自書しないでよい箇所
                sOUTbuf = sOUTbuf & JISYFDW(3, i) '3
                sOUTbuf = sOUTbuf & JISYFDW(4, i) '4
                sOUTbuf = sOUTbuf & JISYFDW(5, i) '5
                sOUTbuf = sOUTbuf & Space(84)
                ' The body is chosen by the two-character kind code in column 3. Any other value,
                ' including "1" without the leading zero, yields no body, so the record is only
                ' the header and 84 spaces.
                sOUTbuf = sOUTbuf & If(JISYFDW(3, i) = "01", Dataline1, _
                                    If(JISYFDW(3, i) = "02", Dataline2, _
                                    If(JISYFDW(3, i) = "03", Dataline3, _
                                    If(JISYFDW(3, i) = "04", Dataline4, _
                                    If(JISYFDW(3, i) = "05", Dataline5, _
                                    If(JISYFDW(3, i) = "06", Dataline6, _
                                    If(JISYFDW(3, i) = "07", Dataline7, _
                                    If(JISYFDW(3, i) = "08", Dataline8, _
                                     ""))))))))
                ' CrLf is stored as part of each record, so the write loop adds no separator.
                sOUTbuf = sOUTbuf & ControlChars.CrLf

                ' Grows each array to i + 1 entries while keeping earlier values; new slots start
                ' as Nothing. keys4 and keys5 are never given values here, so they add nothing to
                ' the composite key.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' Key parts: column 1, the same three-digit insurer code written in the header,
                ' then the kind code.
                keys1(i) = JISYFDW(1, i) '2
                keys2(i) = Val(保険者番号).ToString("000") '3 自書しないでよい箇所
                keys3(i) = JISYFDW(3, i) '3

                ' ary(i) and the keys at index i must stay aligned, because the sort below
                ' reorders records by the key at the same index.
                ary(i) = sOUTbuf

            Next

            ' Builds each composite key by plain concatenation; the & operator treats Nothing as
            ' an empty string, so slots added by ReDim Preserve need no initialising. Example:
            ' column 1 "13", insurer "005", kind "02" gives "1300502". With no separators,
            ' ordering is by the joined text alone.
            For i = 0 To OUTCNT
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next
            ' Sorts keys0 and reorders ary in step with it, so each record stays paired with its
            ' key; both arrays hold OUTCNT + 1 entries. String keys are compared with the default
            ' comparer, which is culture-sensitive rather than ordinal.
            Array.Sort(keys0, ary)


            ' Writes in sorted order, so the file's row order follows the keys, not the order of
            ' rows in JISYFDW.
            For i = 0 To OUTCNT

                ' Skips empty slots, such as the lone "" entry left by the reset when there are no
                ' rows.
                If ary(i) <> "" Then
                    swResult.Write(ary(i))
                End If
            Next

            ' Closing flushes the buffered text to disk before the Finally block deletes or counts
            ' the file.
            swResult.Close()

        Catch ex As System.Exception
            ' Prefixes the message with the method name and keeps the original as the inner
            ' exception; the Finally block still runs before the new exception reaches the caller.
            Throw New System.Exception("DJOY07022F09 " & ex.Message, ex)
        Finally
            ' Covers the path where an exception skipped Close; on the normal path the writer is
            ' already closed.
            If swResult IsNot Nothing Then swResult.Dispose()

            ' This runs even after a failure. With OUTCNT = -1 the empty file created by the
            ' StreamWriter is removed. Otherwise JISCNT grows by OUTCNT + 1, the row
            ' count: 3 rows (OUTCNT = 2) add 3.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) Then
                ' The writer was disposed just above, so the file is no longer held open when it
                ' is deleted.
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If dr Is Nothing Then
            Else
                dr.Dispose()
            End If

        End Try

        ' Reached only when no exception escaped the Try block.
        DJOY07022F09 = True

    End Function
End Class
