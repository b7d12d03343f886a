' Writes a fixed-layout Shift-JIS text file from the record table JISYFDW, producing one line for
' each record index from 0 to OUTCNT. Each line is a header built from JISYFDW columns 0 to 5,
' with the insurer number resolved through Refer on 保険者マスタ, followed by 84 reserved spaces. After
' the header comes a body padded to at least 924 characters, whose column layout is picked by the
' data type code in column 3. Lines are gathered in ary with a parallel sort key in keys0, sorted
' together by that key, and then written out. JISYFDW and OUTCNT must be filled before the call;
' afterwards JISCNT has grown by the record count, or the file is deleted when OUTCNT is -1.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once the file is written; any failure is rethrown with the method name
    ''' prefixed, so a caller sees an exception rather than a False result.
    ''' </summary>
    Public Function DJOY07016F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String _
                           , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR As Odbc.OdbcDataReader = Nothing
        Dim wkstr As String = ""

        'ソートエリア

        ReDim keys0(0)
        ' Shrinking the key and line arrays to one empty slot discards whatever an earlier call
        ' left in them; ReDim Preserve inside the first loop then grows them to OUTCNT + 1 slots.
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

        DJOY07016F14 = False

        ' The writer is opened with append set to False, so an existing file at gPATH is
        ' truncated; code page 932 means Japanese text is written as Shift-JIS bytes.
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            '文字コード設定
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            '書込み用ファイルの設定
            sw = New System.IO.StreamWriter(gPATH, False, enc)

            ' OUTCNT is an inclusive upper index, so 5 records mean OUTCNT = 4, and OUTCNT = -1
            ' skips this loop and the two loops below.
            For ix As Integer = 0 To OUTCNT
                '保険者マスタ照会
                Dim 旧保険者番号 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, ix) & " and TCD=" & JISYFDW(1, ix))
                ' A stored old number of "0" counts as having no old number.
                If 旧保険者番号 = "0" Then 旧保険者番号 = ""
                ' The old number wins when present: an old value of "8" gives "8", while an old
                ' value of "0" with column 2 = "15" gives "15".
                Dim ix保険者番号 As String = If(旧保険者番号 <> "", 旧保険者番号, JISYFDW(2, ix))
                ' Each of columns 47 to 53 leads a run of nine columns (47 then 77–85, 48 then
                ' 86–94, and so on up to 53 then 131–139); this body also puts column 140 in front
                ' of all of them.
                Dim wd As String = JISYFDW(140, ix) & JISYFDW(47, ix) & JISYFDW(77, ix) & JISYFDW(78, ix) & JISYFDW(79, ix) & JISYFDW(80, ix) & JISYFDW(81, ix) & JISYFDW(82, ix) & JISYFDW(83, ix) & JISYFDW(84, ix) & JISYFDW(85, ix) & JISYFDW(48, ix) & JISYFDW(86, ix) & JISYFDW(87, ix) & JISYFDW(88, ix) & JISYFDW(89, ix) & JISYFDW(90, ix) & JISYFDW(91, ix) & JISYFDW(92, ix) & JISYFDW(93, ix) & JISYFDW(94, ix) & JISYFDW(49, ix) & JISYFDW(95, ix) & JISYFDW(96, ix) & JISYFDW(97, ix) & JISYFDW(98, ix) & JISYFDW(99, ix) & JISYFDW(100, ix) & JISYFDW(101, ix) & JISYFDW(102, ix) & JISYFDW(103, ix) & JISYFDW(50, ix) & JISYFDW(104, ix) & JISYFDW(105, ix) & JISYFDW(106, ix) & JISYFDW(107, ix) & JISYFDW(108, ix) & JISYFDW(109, ix) & JISYFDW(110, ix) & JISYFDW(111, ix) & JISYFDW(112, ix) & JISYFDW(51, ix) & JISYFDW(113, ix) & JISYFDW(114, ix) & JISYFDW(115, ix) & JISYFDW(116, ix) & JISYFDW(117, ix) & JISYFDW(118, ix) & JISYFDW(119, ix) & JISYFDW(120, ix) & JISYFDW(121, ix) & JISYFDW(52, ix) & JISYFDW(122, ix) & JISYFDW(123, ix) & JISYFDW(124, ix) & JISYFDW(125, ix) & JISYFDW(126, ix) & JISYFDW(127, ix) & JISYFDW(128, ix) & JISYFDW(129, ix) & JISYFDW(130, ix) & JISYFDW(53, ix) & JISYFDW(131, ix) & JISYFDW(132, ix) & JISYFDW(133, ix) & JISYFDW(134, ix) & JISYFDW(135, ix) & JISYFDW(136, ix) & JISYFDW(137, ix) & JISYFDW(138, ix) & JISYFDW(139, ix)
                ' The same nine-column run layout as wd, without column 140 in front.
                Dim wd行数 As String = JISYFDW(47, ix) & JISYFDW(77, ix) & JISYFDW(78, ix) & JISYFDW(79, ix) & JISYFDW(80, ix) & JISYFDW(81, ix) & JISYFDW(82, ix) & JISYFDW(83, ix) & JISYFDW(84, ix) & JISYFDW(85, ix) & JISYFDW(48, ix) & JISYFDW(86, ix) & JISYFDW(87, ix) & JISYFDW(88, ix) & JISYFDW(89, ix) & JISYFDW(90, ix) & JISYFDW(91, ix) & JISYFDW(92, ix) & JISYFDW(93, ix) & JISYFDW(94, ix) & JISYFDW(49, ix) & JISYFDW(95, ix) & JISYFDW(96, ix) & JISYFDW(97, ix) & JISYFDW(98, ix) & JISYFDW(99, ix) & JISYFDW(100, ix) & JISYFDW(101, ix) & JISYFDW(102, ix) & JISYFDW(103, ix) & JISYFDW(50, ix) & JISYFDW(104, ix) & JISYFDW(105, ix) & JISYFDW(106, ix) & JISYFDW(107, ix) & JISYFDW(108, ix) & JISYFDW(109, ix) & JISYFDW(110, ix) & JISYFDW(111, ix) & JISYFDW(112, ix) & JISYFDW(51, ix) & JISYFDW(113, ix) & JISYFDW(114, ix) & JISYFDW(115, ix) & JISYFDW(116, ix) & JISYFDW(117, ix) & JISYFDW(118, ix) & JISYFDW(119, ix) & JISYFDW(120, ix) & JISYFDW(121, ix) & JISYFDW(52, ix) & JISYFDW(122, ix) & JISYFDW(123, ix) & JISYFDW(124, ix) & JISYFDW(125, ix) & JISYFDW(126, ix) & JISYFDW(127, ix) & JISYFDW(128, ix) & JISYFDW(129, ix) & JISYFDW(130, ix) & JISYFDW(53, ix) & JISYFDW(131, ix) & JISYFDW(132, ix) & JISYFDW(133, ix) & JISYFDW(134, ix) & JISYFDW(135, ix) & JISYFDW(136, ix) & JISYFDW(137, ix) & JISYFDW(138, ix) & JISYFDW(139, ix)
                ' Column 47 followed by columns 77 to 109 in one run, with none of columns 48 to
                ' 53.
                Dim wdA行数 As String = JISYFDW(47, ix) & JISYFDW(77, ix) & JISYFDW(78, ix) & JISYFDW(79, ix) & JISYFDW(80, ix) & JISYFDW(81, ix) & JISYFDW(82, ix) & JISYFDW(83, ix) & JISYFDW(84, ix) & JISYFDW(85, ix) & JISYFDW(86, ix) & JISYFDW(87, ix) & JISYFDW(88, ix) & JISYFDW(89, ix) & JISYFDW(90, ix) & JISYFDW(91, ix) & JISYFDW(92, ix) & JISYFDW(93, ix) & JISYFDW(94, ix) & JISYFDW(95, ix) & JISYFDW(96, ix) & JISYFDW(97, ix) & JISYFDW(98, ix) & JISYFDW(99, ix) & JISYFDW(100, ix) & JISYFDW(101, ix) & JISYFDW(102, ix) & JISYFDW(103, ix) & JISYFDW(104, ix) & JISYFDW(105, ix) & JISYFDW(106, ix) & JISYFDW(107, ix) & JISYFDW(108, ix) & JISYFDW(109, ix)
                ' Built in the same column order as wd行数.
                Dim wdB行数 As String = JISYFDW(47, ix) & JISYFDW(77, ix) & JISYFDW(78, ix) & JISYFDW(79, ix) & JISYFDW(80, ix) & JISYFDW(81, ix) & JISYFDW(82, ix) & JISYFDW(83, ix) & JISYFDW(84, ix) & JISYFDW(85, ix) & JISYFDW(48, ix) & JISYFDW(86, ix) & JISYFDW(87, ix) & JISYFDW(88, ix) & JISYFDW(89, ix) & JISYFDW(90, ix) & JISYFDW(91, ix) & JISYFDW(92, ix) & JISYFDW(93, ix) & JISYFDW(94, ix) & JISYFDW(49, ix) & JISYFDW(95, ix) & JISYFDW(96, ix) & JISYFDW(97, ix) & JISYFDW(98, ix) & JISYFDW(99, ix) & JISYFDW(100, ix) & JISYFDW(101, ix) & JISYFDW(102, ix) & JISYFDW(103, ix) & JISYFDW(50, ix) & JISYFDW(104, ix) & JISYFDW(105, ix) & JISYFDW(106, ix) & JISYFDW(107, ix) & JISYFDW(108, ix) & JISYFDW(109, ix) & JISYFDW(110, ix) & JISYFDW(111, ix) & JISYFDW(112, ix) & JISYFDW(51, ix) & JISYFDW(113, ix) & JISYFDW(114, ix) & JISYFDW(115, ix) & JISYFDW(116, ix) & JISYFDW(117, ix) & JISYFDW(118, ix) & JISYFDW(119, ix) & JISYFDW(120, ix) & JISYFDW(121, ix) & JISYFDW(52, ix) & JISYFDW(122, ix) & JISYFDW(123, ix) & JISYFDW(124, ix) & JISYFDW(125, ix) & JISYFDW(126, ix) & JISYFDW(127, ix) & JISYFDW(128, ix) & JISYFDW(129, ix) & JISYFDW(130, ix) & JISYFDW(53, ix) & JISYFDW(131, ix) & JISYFDW(132, ix) & JISYFDW(133, ix) & JISYFDW(134, ix) & JISYFDW(135, ix) & JISYFDW(136, ix) & JISYFDW(137, ix) & JISYFDW(138, ix) & JISYFDW(139, ix)
                Dim wdC行数 As String = JISYFDW(47, ix) & JISYFDW(77, ix) & JISYFDW(78, ix) & JISYFDW(79, ix) & JISYFDW(80, ix) & JISYFDW(81, ix) & JISYFDW(82, ix) & JISYFDW(83, ix) & JISYFDW(84, ix) & JISYFDW(85, ix) & JISYFDW(48, ix) & JISYFDW(86, ix) & JISYFDW(87, ix) & JISYFDW(88, ix) & JISYFDW(89, ix) & JISYFDW(90, ix) & JISYFDW(91, ix) & JISYFDW(92, ix) & JISYFDW(93, ix) & JISYFDW(94, ix) & JISYFDW(49, ix) & JISYFDW(95, ix) & JISYFDW(96, ix) & JISYFDW(97, ix) & JISYFDW(98, ix) & JISYFDW(99, ix) & JISYFDW(100, ix) & JISYFDW(101, ix) & JISYFDW(102, ix) & JISYFDW(103, ix) & JISYFDW(50, ix) & JISYFDW(104, ix) & JISYFDW(105, ix) & JISYFDW(106, ix) & JISYFDW(107, ix) & JISYFDW(108, ix) & JISYFDW(109, ix) & JISYFDW(110, ix) & JISYFDW(111, ix) & JISYFDW(112, ix) & JISYFDW(51, ix) & JISYFDW(113, ix) & JISYFDW(114, ix) & JISYFDW(115, ix) & JISYFDW(116, ix) & JISYFDW(117, ix) & JISYFDW(118, ix) & JISYFDW(119, ix) & JISYFDW(120, ix) & JISYFDW(121, ix) & JISYFDW(52, ix) & JISYFDW(122, ix) & JISYFDW(123, ix) & JISYFDW(124, ix) & JISYFDW(125, ix) & JISYFDW(126, ix) & JISYFDW(127, ix) & JISYFDW(128, ix) & JISYFDW(129, ix) & JISYFDW(130, ix) & JISYFDW(53, ix) & JISYFDW(131, ix) & JISYFDW(132, ix) & JISYFDW(133, ix) & JISYFDW(134, ix) & JISYFDW(135, ix) & JISYFDW(136, ix) & JISYFDW(137, ix) & JISYFDW(138, ix) & JISYFDW(139, ix)
                Dim wdD行数 As String = JISYFDW(47, ix) & JISYFDW(77, ix) & JISYFDW(78, ix) & JISYFDW(79, ix) & JISYFDW(80, ix) & JISYFDW(81, ix) & JISYFDW(82, ix) & JISYFDW(83, ix) & JISYFDW(84, ix) & JISYFDW(85, ix) & JISYFDW(86, ix) & JISYFDW(87, ix) & JISYFDW(88, ix) & JISYFDW(89, ix) & JISYFDW(90, ix) & JISYFDW(91, ix) & JISYFDW(92, ix) & JISYFDW(93, ix) & JISYFDW(94, ix) & JISYFDW(95, ix) & JISYFDW(96, ix) & JISYFDW(97, ix) & JISYFDW(98, ix) & JISYFDW(99, ix) & JISYFDW(100, ix) & JISYFDW(101, ix) & JISYFDW(102, ix) & JISYFDW(103, ix) & JISYFDW(104, ix) & JISYFDW(105, ix) & JISYFDW(106, ix) & JISYFDW(107, ix) & JISYFDW(108, ix) & JISYFDW(109, ix)
                ' Here each of columns 47 to 53 leads a run of eight columns instead of nine (47
                ' then 77–84, 48 then 85–92, and so on up to 53 then 125–132), so the body stops
                ' at column 132.
                Dim wdE行数 As String = JISYFDW(47, ix) & JISYFDW(77, ix) & JISYFDW(78, ix) & JISYFDW(79, ix) & JISYFDW(80, ix) & JISYFDW(81, ix) & JISYFDW(82, ix) & JISYFDW(83, ix) & JISYFDW(84, ix) & JISYFDW(48, ix) & JISYFDW(85, ix) & JISYFDW(86, ix) & JISYFDW(87, ix) & JISYFDW(88, ix) & JISYFDW(89, ix) & JISYFDW(90, ix) & JISYFDW(91, ix) & JISYFDW(92, ix) & JISYFDW(49, ix) & JISYFDW(93, ix) & JISYFDW(94, ix) & JISYFDW(95, ix) & JISYFDW(96, ix) & JISYFDW(97, ix) & JISYFDW(98, ix) & JISYFDW(99, ix) & JISYFDW(100, ix) & JISYFDW(50, ix) & JISYFDW(101, ix) & JISYFDW(102, ix) & JISYFDW(103, ix) & JISYFDW(104, ix) & JISYFDW(105, ix) & JISYFDW(106, ix) & JISYFDW(107, ix) & JISYFDW(108, ix) & JISYFDW(51, ix) & JISYFDW(109, ix) & JISYFDW(110, ix) & JISYFDW(111, ix) & JISYFDW(112, ix) & JISYFDW(113, ix) & JISYFDW(114, ix) & JISYFDW(115, ix) & JISYFDW(116, ix) & JISYFDW(52, ix) & JISYFDW(117, ix) & JISYFDW(118, ix) & JISYFDW(119, ix) & JISYFDW(120, ix) & JISYFDW(121, ix) & JISYFDW(122, ix) & JISYFDW(123, ix) & JISYFDW(124, ix) & JISYFDW(53, ix) & JISYFDW(125, ix) & JISYFDW(126, ix) & JISYFDW(127, ix) & JISYFDW(128, ix) & JISYFDW(129, ix) & JISYFDW(130, ix) & JISYFDW(131, ix) & JISYFDW(132, ix)
                Dim wdF行数 As String = JISYFDW(47, ix) & JISYFDW(77, ix) & JISYFDW(78, ix) & JISYFDW(79, ix) & JISYFDW(80, ix) & JISYFDW(81, ix) & JISYFDW(82, ix) & JISYFDW(83, ix) & JISYFDW(84, ix) & JISYFDW(48, ix) & JISYFDW(85, ix) & JISYFDW(86, ix) & JISYFDW(87, ix) & JISYFDW(88, ix) & JISYFDW(89, ix) & JISYFDW(90, ix) & JISYFDW(91, ix) & JISYFDW(92, ix) & JISYFDW(49, ix) & JISYFDW(93, ix) & JISYFDW(94, ix) & JISYFDW(95, ix) & JISYFDW(96, ix) & JISYFDW(97, ix) & JISYFDW(98, ix) & JISYFDW(99, ix) & JISYFDW(100, ix) & JISYFDW(50, ix) & JISYFDW(101, ix) & JISYFDW(102, ix) & JISYFDW(103, ix) & JISYFDW(104, ix) & JISYFDW(105, ix) & JISYFDW(106, ix) & JISYFDW(107, ix) & JISYFDW(108, ix) & JISYFDW(51, ix) & JISYFDW(109, ix) & JISYFDW(110, ix) & JISYFDW(111, ix) & JISYFDW(112, ix) & JISYFDW(113, ix) & JISYFDW(114, ix) & JISYFDW(115, ix) & JISYFDW(116, ix) & JISYFDW(52, ix) & JISYFDW(117, ix) & JISYFDW(118, ix) & JISYFDW(119, ix) & JISYFDW(120, ix) & JISYFDW(121, ix) & JISYFDW(122, ix) & JISYFDW(123, ix) & JISYFDW(124, ix) & JISYFDW(53, ix) & JISYFDW(125, ix) & JISYFDW(126, ix) & JISYFDW(127, ix) & JISYFDW(128, ix) & JISYFDW(129, ix) & JISYFDW(130, ix) & JISYFDW(131, ix) & JISYFDW(132, ix)
                ' Column 47 followed by columns 77 to 91 only.
                Dim wdG行数 As String = JISYFDW(47, ix) & JISYFDW(77, ix) & JISYFDW(78, ix) & JISYFDW(79, ix) & JISYFDW(80, ix) & JISYFDW(81, ix) & JISYFDW(82, ix) & JISYFDW(83, ix) & JISYFDW(84, ix) & JISYFDW(85, ix) & JISYFDW(86, ix) & JISYFDW(87, ix) & JISYFDW(88, ix) & JISYFDW(89, ix) & JISYFDW(90, ix) & JISYFDW(91, ix)
                Dim wdH行数 As String = JISYFDW(47, ix) & JISYFDW(77, ix) & JISYFDW(78, ix) & JISYFDW(79, ix) & JISYFDW(80, ix) & JISYFDW(81, ix) & JISYFDW(82, ix) & JISYFDW(83, ix) & JISYFDW(84, ix) & JISYFDW(48, ix) & JISYFDW(85, ix) & JISYFDW(86, ix) & JISYFDW(87, ix) & JISYFDW(88, ix) & JISYFDW(89, ix) & JISYFDW(90, ix) & JISYFDW(91, ix) & JISYFDW(92, ix) & JISYFDW(49, ix) & JISYFDW(93, ix) & JISYFDW(94, ix) & JISYFDW(95, ix) & JISYFDW(96, ix) & JISYFDW(97, ix) & JISYFDW(98, ix) & JISYFDW(99, ix) & JISYFDW(100, ix) & JISYFDW(50, ix) & JISYFDW(101, ix) & JISYFDW(102, ix) & JISYFDW(103, ix) & JISYFDW(104, ix) & JISYFDW(105, ix) & JISYFDW(106, ix) & JISYFDW(107, ix) & JISYFDW(108, ix) & JISYFDW(51, ix) & JISYFDW(109, ix) & JISYFDW(110, ix) & JISYFDW(111, ix) & JISYFDW(112, ix) & JISYFDW(113, ix) & JISYFDW(114, ix) & JISYFDW(115, ix) & JISYFDW(116, ix) & JISYFDW(52, ix) & JISYFDW(117, ix) & JISYFDW(118, ix) & JISYFDW(119, ix) & JISYFDW(120, ix) & JISYFDW(121, ix) & JISYFDW(122, ix) & JISYFDW(123, ix) & JISYFDW(124, ix) & JISYFDW(53, ix) & JISYFDW(125, ix) & JISYFDW(126, ix) & JISYFDW(127, ix) & JISYFDW(128, ix) & JISYFDW(129, ix) & JISYFDW(130, ix) & JISYFDW(131, ix) & JISYFDW(132, ix)
                Dim wdI行数 As String = JISYFDW(47, ix) & JISYFDW(77, ix) & JISYFDW(78, ix) & JISYFDW(79, ix) & JISYFDW(80, ix) & JISYFDW(81, ix) & JISYFDW(82, ix) & JISYFDW(83, ix) & JISYFDW(84, ix) & JISYFDW(48, ix) & JISYFDW(85, ix) & JISYFDW(86, ix) & JISYFDW(87, ix) & JISYFDW(88, ix) & JISYFDW(89, ix) & JISYFDW(90, ix) & JISYFDW(91, ix) & JISYFDW(92, ix) & JISYFDW(49, ix) & JISYFDW(93, ix) & JISYFDW(94, ix) & JISYFDW(95, ix) & JISYFDW(96, ix) & JISYFDW(97, ix) & JISYFDW(98, ix) & JISYFDW(99, ix) & JISYFDW(100, ix) & JISYFDW(50, ix) & JISYFDW(101, ix) & JISYFDW(102, ix) & JISYFDW(103, ix) & JISYFDW(104, ix) & JISYFDW(105, ix) & JISYFDW(106, ix) & JISYFDW(107, ix) & JISYFDW(108, ix) & JISYFDW(51, ix) & JISYFDW(109, ix) & JISYFDW(110, ix) & JISYFDW(111, ix) & JISYFDW(112, ix) & JISYFDW(113, ix) & JISYFDW(114, ix) & JISYFDW(115, ix) & JISYFDW(116, ix) & JISYFDW(52, ix) & JISYFDW(117, ix) & JISYFDW(118, ix) & JISYFDW(119, ix) & JISYFDW(120, ix) & JISYFDW(121, ix) & JISYFDW(122, ix) & JISYFDW(123, ix) & JISYFDW(124, ix) & JISYFDW(53, ix) & JISYFDW(125, ix) & JISYFDW(126, ix) & JISYFDW(127, ix) & JISYFDW(128, ix) & JISYFDW(129, ix) & JISYFDW(130, ix) & JISYFDW(131, ix) & JISYFDW(132, ix)
                Dim wdJ行数 As String = JISYFDW(47, ix) & JISYFDW(77, ix) & JISYFDW(78, ix) & JISYFDW(79, ix) & JISYFDW(80, ix) & JISYFDW(81, ix) & JISYFDW(82, ix) & JISYFDW(83, ix) & JISYFDW(84, ix) & JISYFDW(85, ix) & JISYFDW(86, ix) & JISYFDW(87, ix) & JISYFDW(88, ix) & JISYFDW(89, ix) & JISYFDW(90, ix) & JISYFDW(91, ix)
                ' The shortest body, made of only columns 47 and 77; padding below brings it up to
                ' 924 characters.
                Dim wdK行数 As String = JISYFDW(47, ix) & JISYFDW(77, ix)

                ' Padding only lengthens a body; one longer than 924 characters is kept whole.
                ' Length counts characters, not Shift-JIS bytes, so a 900-character body gets 24
                ' spaces even if full-width characters make it longer than 924 bytes on disk.
                If wd.Length < 924 Then wd += New String(CChar(" "), 924 - wd.Length)
                If wd行数.Length < 924 Then wd行数 += New String(CChar(" "), 924 - wd行数.Length)
                If wdA行数.Length < 924 Then wdA行数 += New String(CChar(" "), 924 - wdA行数.Length)
                If wdB行数.Length < 924 Then wdB行数 += New String(CChar(" "), 924 - wdB行数.Length)
                If wdC行数.Length < 924 Then wdC行数 += New String(CChar(" "), 924 - wdC行数.Length)
                If wdD行数.Length < 924 Then wdD行数 += New String(CChar(" "), 924 - wdD行数.Length)
                If wdE行数.Length < 924 Then wdE行数 += New String(CChar(" "), 924 - wdE行数.Length)
                If wdF行数.Length < 924 Then wdF行数 += New String(CChar(" "), 924 - wdF行数.Length)
                If wdG行数.Length < 924 Then wdG行数 += New String(CChar(" "), 924 - wdG行数.Length)
                If wdH行数.Length < 924 Then wdH行数 += New String(CChar(" "), 924 - wdH行数.Length)
                If wdI行数.Length < 924 Then wdI行数 += New String(CChar(" "), 924 - wdI行数.Length)
                If wdJ行数.Length < 924 Then wdJ行数 += New String(CChar(" "), 924 - wdJ行数.Length)
                If wdK行数.Length < 924 Then wdK行数 += New String(CChar(" "), 924 - wdK行数.Length)

                '制御文字（ヘッダ）の作成
                wkstr = ""
                ' The header fields are joined with no separators, so their widths come entirely
                ' from the values already in JISYFDW.
                wkstr &= JISYFDW(0, ix)                                     '以降のバイト数
                wkstr &= JISYFDW(1, ix)                                     '地方公共団体コード
                ' Val reads leading digits and ToString("000") zero-pads them: "15" becomes "015",
                ' "12A" becomes "012", and an empty string becomes "000". A value of 1234 keeps
                ' all four digits and widens the header.
                wkstr &= Val(ix保険者番号).ToString("000")                  '広域連合の保険者番号
                wkstr &= JISYFDW(3, ix)                                     'データの種類
                wkstr &= JISYFDW(4, ix)                                     '処理年月
                wkstr &= JISYFDW(5, ix)                                     '行数
                ' These 84 spaces keep the body starting at a fixed offset after the header
                ' fields.
                wkstr &= New String(CChar(" "), 84)                         '予備
                ' Data type codes "01" to "13" each choose one of the padded bodies; any other
                ' code, for example "14", adds no body, so the line holds only the header and the
                ' reserved spaces.
                wkstr &= If(JISYFDW(3, ix) = "01", wd, If(JISYFDW(3, ix) = "02", wd行数, If(JISYFDW(3, ix) = "03", wdA行数, If(JISYFDW(3, ix) = "04", wdB行数, If(JISYFDW(3, ix) = "05", wdC行数, If(JISYFDW(3, ix) = "06", wdD行数, If(JISYFDW(3, ix) = "07", wdE行数, If(JISYFDW(3, ix) = "08", wdF行数, If(JISYFDW(3, ix) = "09", wdG行数, If(JISYFDW(3, ix) = "10", wdH行数, If(JISYFDW(3, ix) = "11", wdI行数, If(JISYFDW(3, ix) = "12", wdJ行数, If(JISYFDW(3, ix) = "13", wdK行数, "")))))))))))))
                ' Each entry carries its own line break, so the write loop emits entries back to
                ' back.
                wkstr &= vbNewLine

                ' ReDim Preserve copies an array on every pass, so the cost grows with OUTCNT; the
                ' slot for ix must exist before the assignments below.
                ReDim Preserve keys0(ix)
                ReDim Preserve keys1(ix)
                ReDim Preserve keys2(ix)
                ReDim Preserve keys3(ix)
                ReDim Preserve keys4(ix)
                ReDim Preserve keys5(ix)
                ReDim Preserve ary(ix)
                ' The sort key parts are column 1, the resolved three-digit insurer number and the
                ' data type code, in that order of priority.
                keys1(ix) = JISYFDW(1, ix)                          '被保険者証整理番号
                keys2(ix) = Val(ix保険者番号).ToString("000")       '広域連合の保険者番号
                keys3(ix) = JISYFDW(3, ix)                          'データの種類
                ary(ix) = wkstr                                     'ソートデータの作成
            Next ix

            ' Each part is appended in turn, so records compare first on column 1, then on insurer
            ' number, then on data type. For example, keys "0001" + "015" + "02" sort before
            ' "0001" + "015" + "10".
            For ix As Integer = 0 To OUTCNT
                keys0(ix) += keys1(ix)                      '被保険者証整理番号
                keys0(ix) += keys2(ix)                      '広域連合の保険者番号
                keys0(ix) += keys3(ix)                      'データの種類
                keys0(ix) += keys4(ix)                      '項目コード
                keys0(ix) += keys5(ix)                      '項目名コード
            Next ix
            ' Sorting keys0 rearranges ary in step with it, so every line stays paired with its
            ' own key. The default comparison is culture-sensitive, and records with equal keys
            ' can come out in any order.
            Array.Sort(Of String, String)(keys0, ary)

            ' Lines are written in key order rather than in JISYFDW order.
            For ix As Integer = 0 To OUTCNT
                If ary(ix) <> "" Then sw.Write(ary(ix))
            Next ix

            'ファイルを閉じる
            sw.Close()
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is
            ' prefixed to the message.
            Throw New Exception("DJOY07016F14 " & ex.Message, ex)
        Finally
            ' Disposing here releases the file handle before the Delete below runs, including when
            ' an exception left the writer open.
            If sw IsNot Nothing Then sw.Dispose()
            ' With OUTCNT = -1 no line is written, and the file the StreamWriter created is
            ' deleted so no empty file is left. Otherwise OUTCNT + 1, the record count, is added:
            ' 5 records give OUTCNT 4 and add 5. This also runs after an exception. If OUTCNT is -1
            ' but the file is absent, the Else branch adds 0.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If DR IsNot Nothing Then
                DR.Dispose()
            End If
        End Try

        ' This line is reached only when nothing was thrown, because the Catch rethrows.
        DJOY07016F14 = True
    End Function

End Class
