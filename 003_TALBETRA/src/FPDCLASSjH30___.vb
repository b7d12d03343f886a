' Writes one fixed-layout text line per row of the shared JISYFDW table to the file at gPATH,
' using code page 932, then sorts the lines before writing them. For each row index up to OUTCNT
' it looks up an insurer number through Refer, builds a header from fields 0 to 5, and appends one
' of thirteen space-padded bodies chosen by the code in field 3. The lines and their sort keys are
' held in the class-level arrays ary and keys0 to keys5, which are reset at the start of every
' call, so JISYFDW and OUTCNT must be filled before calling. After writing, JISCNT grows by the
' row count, or the empty file is removed when there are no rows.
Imports System.IO.Directory
Imports System.IO
Imports System.IO.Stream
Imports Microsoft.VisualBasic
Imports System.Text

Partial Public Class FPDCLASSjH30


    '============================================================================
    ' 処理名 : JISﾆｭｰ様式伝送Fet作成
    '============================================================================
    Public Function DJOY070112F14(g開始年度 As String, g終了年度 As String, gPATH As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim r As System.Data.Odbc.OdbcDataReader = Nothing

        ' Thirteen candidate bodies, one per record type code "01" to "13". All thirteen are built
        ' for every row, though only the one that matches field 3 is written.
        Dim tmp0 As String, tmp1 As String, tmp2 As String, tmp3 As String
        Dim tmp4 As String, tmp5 As String, tmp6 As String, tmp7 As String
        Dim tmp8 As String, tmp9 As String, tmp10 As String, tmp11 As String, tmp12 As String


        ' Output uses code page 932 whatever this variable is called. The 924 width below counts
        ' characters, not bytes, so a body with double-byte characters takes more than 924 bytes
        ' in the file.
        Dim EUC As Encoding
        Dim SW As StreamWriter = Nothing
        Dim str保険者番号 As String

        Dim i As Integer
        Dim t As String = ""

        ' Reset the shared arrays to one empty element each, so lines from an earlier call do not
        ' carry over; the loop below regrows them with ReDim Preserve. With OUTCNT = -1 they keep
        ' this single empty entry, which the write loop skips.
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

        ' True is set only at the very end. Any failure leaves through the rethrow in Catch, so
        ' callers get an exception rather than False.
        DJOY070112F14 = False

        Try
            EUC = Encoding.GetEncoding(932)
            ' Append is False, so any existing file at gPATH is overwritten.
            SW = New StreamWriter(gPATH, False, EUC)


            ' OUTCNT is the last row index, not a count: rows 0 to OUTCNT give OUTCNT + 1 records,
            ' and -1 means there are none.
            For i = 0 To OUTCNT

                '******
                '旧保険者番号に変換
                str保険者番号 = Refer("保険者マスタ", "OLDHCD", "HCD=" + JISYFDW(2, i) + " and TCD=" + JISYFDW(1, i))
                ' Refer is asked for OLDHCD in 保険者マスタ where HCD is field 2 and TCD is field 1,
                ' with the values inserted unquoted. A result of "0" is handled the same as no
                ' result.
                If (str保険者番号 = "0") Then
                    str保険者番号 = ""
                End If

                ' With no old number found, fall back to the current insurer number in field 2.
                str保険者番号 = If((str保険者番号 = ""), JISYFDW(2, i), str保険者番号)
                '*****

                tmp0 = JISYFDW(140, i) & JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                ' tmp1, tmp3 and tmp4 are built the same way: tmp0 without its leading field 140.
                tmp1 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                ' tmp2 and tmp5 take field 47 and the plain run 77 to 93, without the interleaved
                ' fields 48 to 53.
                tmp2 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i)
                tmp3 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                tmp4 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                tmp5 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i)
                ' tmp6, tmp7, tmp9 and tmp10 use eight-field runs instead (77-84, 48, 85-92, 49,
                ' and so on), ending at field 132.
                tmp6 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                tmp7 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                ' tmp8 and tmp11 are field 47 plus fields 77 to 91; tmp12 is only fields 47 and
                ' 77.
                tmp8 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i)
                tmp9 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                tmp10 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                tmp11 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i)
                tmp12 = JISYFDW(47, i) & JISYFDW(77, i)

                ' Each body is right-padded with spaces to 924 characters. A body that is already
                ' 924 or longer is kept as it is, so its line comes out longer than the others.
                ' Example: a 300-character body gets 624 spaces.
                If tmp0.Length < 924 Then
                    tmp0 = tmp0 + New String(CChar(" "), 924 - tmp0.Length)
                End If
                If tmp1.Length < 924 Then
                    tmp1 = tmp1 + New String(CChar(" "), 924 - tmp1.Length)
                End If
                If tmp2.Length < 924 Then
                    tmp2 = tmp2 + New String(CChar(" "), 924 - tmp2.Length)
                End If
                If tmp3.Length < 924 Then
                    tmp3 = tmp3 + New String(CChar(" "), 924 - tmp3.Length)
                End If
                If tmp4.Length < 924 Then
                    tmp4 = tmp4 + New String(CChar(" "), 924 - tmp4.Length)
                End If
                If tmp5.Length < 924 Then
                    tmp5 = tmp5 + New String(CChar(" "), 924 - tmp5.Length)
                End If
                If tmp6.Length < 924 Then
                    tmp6 = tmp6 + New String(CChar(" "), 924 - tmp6.Length)
                End If
                If tmp7.Length < 924 Then
                    tmp7 = tmp7 + New String(CChar(" "), 924 - tmp7.Length)
                End If
                If tmp8.Length < 924 Then
                    tmp8 = tmp8 + New String(CChar(" "), 924 - tmp8.Length)
                End If
                If tmp9.Length < 924 Then
                    tmp9 = tmp9 + New String(CChar(" "), 924 - tmp9.Length)
                End If
                If tmp10.Length < 924 Then
                    tmp10 = tmp10 + New String(CChar(" "), 924 - tmp10.Length)
                End If
                If tmp11.Length < 924 Then
                    tmp11 = tmp11 + New String(CChar(" "), 924 - tmp11.Length)
                End If
                If tmp12.Length < 924 Then
                    tmp12 = tmp12 + New String(CChar(" "), 924 - tmp12.Length)
                End If

                ' Line layout: fields 0 and 1, the insurer number, fields 3 to 5, 84 spaces, then
                ' the selected body.
                t = ""
                t = t & JISYFDW(0, i)
                t = t & JISYFDW(1, i)
                ' Val reads the leading numeric part, and "000" pads it to at least three digits.
                ' "7" becomes "007" and "12" becomes "012", while "1234" stays "1234" and a
                ' non-numeric value becomes "000".
                t = t & Val(str保険者番号).ToString("000")
                t = t & JISYFDW(3, i)
                t = t & JISYFDW(4, i)
                t = t & JISYFDW(5, i)
                t = t & New String(CChar(" "), 84)
                ' Field 3 selects the body: "01" gives tmp0, "02" gives tmp1, and so on up to "13"
                ' for tmp12. Any other value, including "1" without the leading zero, appends
                ' nothing, which leaves only the header and the 84 spaces.
                t = t & If(JISYFDW(3, i) = "01", tmp0, If(JISYFDW(3, i) = "02", tmp1, If(JISYFDW(3, i) = "03", tmp2, If(JISYFDW(3, i) = "04", tmp3, If(JISYFDW(3, i) = "05", tmp4, If(JISYFDW(3, i) = "06", tmp5, If(JISYFDW(3, i) = "07", tmp6, If(JISYFDW(3, i) = "08", tmp7, If(JISYFDW(3, i) = "09", tmp8, If(JISYFDW(3, i) = "10", tmp9, If(JISYFDW(3, i) = "11", tmp10, If(JISYFDW(3, i) = "12", tmp11, If(JISYFDW(3, i) = "13", tmp12, "")))))))))))))
                ' vbNewLine is CR+LF, so each record ends with a Windows line break.
                t = t & vbNewLine

                ' Grow each shared array to hold index i while keeping earlier entries. keys4 and
                ' keys5 are never assigned here, so past index 0 they hold no value.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)
                keys1(i) = JISYFDW(1, i)
                ' keys2 uses the same padded insurer number as the written line, so the sort order
                ' follows what appears in the file.
                keys2(i) = Val(str保険者番号).ToString("000")
                keys3(i) = JISYFDW(3, i)
                ary(i) = t
            Next

            ' Each sort key is field 1, then the insurer number, then field 3; keys0, keys4 and
            ' keys5 add nothing beyond their initial empty entries. Example: field 1 "13", insurer
            ' "007" and type "02" give the key "1300702".
            For i = 0 To OUTCNT
                keys0(i) = keys0(i) + keys1(i)
                keys0(i) = keys0(i) + keys2(i)
                keys0(i) = keys0(i) + keys3(i)
                keys0(i) = keys0(i) + keys4(i)
                keys0(i) = keys0(i) + keys5(i)
            Next

            ' Array.Sort with a key array and an item array reorders ary in step with keys0, using
            ' the default string comparison. The sort is not stable, so lines with equal keys can
            ' come out in any order.
            System.Array.Sort(keys0, ary)

            For i = 0 To OUTCNT
                ' Empty entries are skipped, such as the single placeholder that remains when
                ' there are no rows.
                If ary(i) <> "" Then
                    SW.Write(ary(i))
                End If
            Next
            ' Closing here flushes the data before Finally counts the rows or deletes the file.
            ' The Dispose in Finally also covers the error path, where this line is never reached.
            SW.Close()

        Catch ex As Exception
            ' The message gets the function name as a prefix, and the original exception is kept
            ' as InnerException.
            Throw New Exception("DJOY070112F14 " & ex.Message, ex)
        Finally
            ' SW is still Nothing only when the failure happened before or while the file was
            ' opened.
            If SW IsNot Nothing Then SW.Dispose()
            ' Finally runs on success and on failure alike. With OUTCNT = -1 no record was
            ' written, so the empty file just created is deleted. Otherwise JISCNT grows by
            ' OUTCNT + 1, even when an exception is on its way out.
            If OUTCNT = -1 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If r IsNot Nothing Then
                r.Dispose()
            End If
        End Try

        DJOY070112F14 = True
    End Function

End Class
