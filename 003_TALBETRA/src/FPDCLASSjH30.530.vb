' Writes a fixed-layout text file in code page 932, with one CRLF-terminated record for each row 0
' to OUTCNT of JISYFDW, ordered by a composite key. For each row the method works out a
' three-digit code, either from an OLDHCD lookup or from column 2. It then builds twelve candidate
' data parts from different column sets, pads them to 924 characters, and appends the one that
' matches the month code in column 3 after a fixed header. Records and their keys are collected in
' the class-level arrays ary and keys0 through keys5, which are reset first and then sorted
' together before writing. At the end the file is deleted when OUTCNT is -1; otherwise JISCNT is
' advanced by the record count.
Option Explicit On

Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjH30

    '----------------------------------------------------------------------
    Public Function DJOY07021FZ13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Holds one record at a time; it is cleared at the start of each row before the header and
        ' data fields are appended.
        Dim RecData As String = ""
        Dim r As OdbcDataReader = Nothing
        Dim coding As System.Text.Encoding

        Dim i As Integer

        ' Shrinks each shared array back to a single empty element, so records and keys from an
        ' earlier call do not carry over. The loop below regrows them with ReDim Preserve; when
        ' OUTCNT is -1 the loop never runs and only these empty entries remain.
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

        ' Stays False until the last statement, because any failure inside Try is rethrown from
        ' the Catch, which skips the assignment of True.
        DJOY07021FZ13 = False

        Dim r出力データ As StreamWriter = Nothing
        Try
            ' Code page 932 is Shift-JIS, so every string written is encoded that way. Passing
            ' False for append means an existing file at gPATH is overwritten rather than
            ' extended.
            coding = System.Text.Encoding.GetEncoding(932)
            r出力データ = New StreamWriter(gPATH, False, coding)

            ' Rows run from 0 through OUTCNT inclusive, so OUTCNT holds the last index, not the
            ' count; -1 means there are no rows and the body is skipped.
            For i = 0 To OUTCNT
                '保険者情報
                Dim h_s_DATE As String
                Dim h_jj As String
                ' The condition is built by plain concatenation of columns 2 and 1 of the row, so
                ' those values go into the lookup text exactly as stored.
                h_jj = Refer("保険者マスタ", "OLDHCD", "HCD=" + JISYFDW(2, i) + " and TCD=" + JISYFDW(1, i))
                If h_jj = "0" Then h_jj = ""
                ' A lookup result of "0" was blanked above, so it falls back like an empty one.
                ' Example: OLDHCD "37" gives h_s_DATE "37", while OLDHCD "0" or "" gives
                ' JISYFDW(2, i).
                h_s_DATE = If(h_jj <> "", h_jj, JISYFDW(2, i))

                'データ部
                Dim dty01a As String
                Dim dty02a As String
                Dim dty03a As String
                Dim dty04a As String
                Dim dty05a As String
                Dim dty06a As String
                Dim dty07a As String
                Dim dty08a As String
                Dim dty09a As String
                Dim dty10a As String
                Dim dty11a As String
                Dim dty12a As String
                ' All twelve month variants are built on every iteration, though only one is used
                ' per record. In this long form, columns 77 to 139 come in runs of nine, and every
                ' run but the last is followed by one of columns 48 to 53 in turn. Only dty01a is
                ' prefixed with column 140.
                dty01a = JISYFDW(140, i) + JISYFDW(47, i) +
                    JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + JISYFDW(48, i) +
                    JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(49, i) +
                    JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(50, i) +
                    JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(51, i) +
                    JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(52, i) +
                    JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(53, i) +
                    JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)
                ' dty02a, dty04a and dty05a are identical to dty01a without the leading column
                ' 140.
                dty02a = JISYFDW(47, i) +
                    JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + JISYFDW(48, i) +
                    JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(49, i) +
                    JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(50, i) +
                    JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(51, i) +
                    JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(52, i) +
                    JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(53, i) +
                    JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)
                ' dty03a, dty06a, dty09a and dty12a leave out columns 48 to 53 entirely. dty03a
                ' and dty06a use column 47 then 77 through 93, while dty09a and dty12a stop at 91.
                dty03a = JISYFDW(47, i) +
                    JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) +
                    JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i)
                dty04a = JISYFDW(47, i) +
                    JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + JISYFDW(48, i) +
                    JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(49, i) +
                    JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(50, i) +
                    JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(51, i) +
                    JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(52, i) +
                    JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(53, i) +
                    JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)
                dty05a = JISYFDW(47, i) +
                    JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) + JISYFDW(48, i) +
                    JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(49, i) +
                    JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(50, i) +
                    JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(51, i) +
                    JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(52, i) +
                    JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(53, i) +
                    JISYFDW(131, i) + JISYFDW(132, i) + JISYFDW(133, i) + JISYFDW(134, i) + JISYFDW(135, i) + JISYFDW(136, i) + JISYFDW(137, i) + JISYFDW(138, i) + JISYFDW(139, i)
                dty06a = JISYFDW(47, i) +
                    JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) +
                    JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(93, i)
                ' dty07a, dty08a, dty10a and dty11a use runs of eight instead of nine: 77 to 84,
                ' then 48, 85 to 92, then 49, and so on up to 117 to 124, then 53, finishing with
                ' 125 to 132. Column 139 is never reached.
                dty07a = JISYFDW(47, i) +
                    JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) +
                    JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(49, i) +
                    JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(50, i) +
                    JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(51, i) +
                    JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(52, i) +
                    JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(53, i) +
                    JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)
                dty08a = JISYFDW(47, i) +
                    JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) +
                    JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(49, i) +
                    JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(50, i) +
                    JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(51, i) +
                    JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(52, i) +
                    JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(53, i) +
                    JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)
                dty09a = JISYFDW(47, i) +
                    JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) +
                    JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i)
                dty10a = JISYFDW(47, i) +
                    JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) +
                    JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(49, i) +
                    JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(50, i) +
                    JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(51, i) +
                    JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(52, i) +
                    JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(53, i) +
                    JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)
                dty11a = JISYFDW(47, i) +
                    JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(48, i) +
                    JISYFDW(85, i) + JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i) + JISYFDW(92, i) + JISYFDW(49, i) +
                    JISYFDW(93, i) + JISYFDW(94, i) + JISYFDW(95, i) + JISYFDW(96, i) + JISYFDW(97, i) + JISYFDW(98, i) + JISYFDW(99, i) + JISYFDW(100, i) + JISYFDW(50, i) +
                    JISYFDW(101, i) + JISYFDW(102, i) + JISYFDW(103, i) + JISYFDW(104, i) + JISYFDW(105, i) + JISYFDW(106, i) + JISYFDW(107, i) + JISYFDW(108, i) + JISYFDW(51, i) +
                    JISYFDW(109, i) + JISYFDW(110, i) + JISYFDW(111, i) + JISYFDW(112, i) + JISYFDW(113, i) + JISYFDW(114, i) + JISYFDW(115, i) + JISYFDW(116, i) + JISYFDW(52, i) +
                    JISYFDW(117, i) + JISYFDW(118, i) + JISYFDW(119, i) + JISYFDW(120, i) + JISYFDW(121, i) + JISYFDW(122, i) + JISYFDW(123, i) + JISYFDW(124, i) + JISYFDW(53, i) +
                    JISYFDW(125, i) + JISYFDW(126, i) + JISYFDW(127, i) + JISYFDW(128, i) + JISYFDW(129, i) + JISYFDW(130, i) + JISYFDW(131, i) + JISYFDW(132, i)
                dty12a = JISYFDW(47, i) +
                    JISYFDW(77, i) + JISYFDW(78, i) + JISYFDW(79, i) + JISYFDW(80, i) + JISYFDW(81, i) + JISYFDW(82, i) + JISYFDW(83, i) + JISYFDW(84, i) + JISYFDW(85, i) +
                    JISYFDW(86, i) + JISYFDW(87, i) + JISYFDW(88, i) + JISYFDW(89, i) + JISYFDW(90, i) + JISYFDW(91, i)

                ' Each candidate is right-padded with spaces to 924 characters so the data part
                ' has a fixed width; for example, a 900-character string gains 24 spaces. A string
                ' already 924 characters or longer is left as it is, so the record width relies on
                ' the column values fitting.
                If dty01a.Length < 924 Then dty01a = dty01a + New String(" ", 924 - dty01a.Length)
                If dty02a.Length < 924 Then dty02a = dty02a + New String(" ", 924 - dty02a.Length)
                If dty03a.Length < 924 Then dty03a = dty03a + New String(" ", 924 - dty03a.Length)
                If dty04a.Length < 924 Then dty04a = dty04a + New String(" ", 924 - dty04a.Length)
                If dty05a.Length < 924 Then dty05a = dty05a + New String(" ", 924 - dty05a.Length)
                If dty06a.Length < 924 Then dty06a = dty06a + New String(" ", 924 - dty06a.Length)
                If dty07a.Length < 924 Then dty07a = dty07a + New String(" ", 924 - dty07a.Length)
                If dty08a.Length < 924 Then dty08a = dty08a + New String(" ", 924 - dty08a.Length)
                If dty09a.Length < 924 Then dty09a = dty09a + New String(" ", 924 - dty09a.Length)
                If dty10a.Length < 924 Then dty10a = dty10a + New String(" ", 924 - dty10a.Length)
                If dty11a.Length < 924 Then dty11a = dty11a + New String(" ", 924 - dty11a.Length)
                If dty12a.Length < 924 Then dty12a = dty12a + New String(" ", 924 - dty12a.Length)

                'データ部
                RecData = ""
                ' The header joins columns 0 and 1, the three-digit code, and columns 3, 4 and 5,
                ' with no separators. The field widths therefore come entirely from the stored
                ' values.
                RecData = RecData + JISYFDW(0, i)  'ヘッダ識別子
                RecData = RecData + JISYFDW(1, i)  '様式コード
                ' Val turns h_s_DATE into a number and the "000" format zero-pads it: "7" gives
                ' "007" and "123" stays "123". Text that Val cannot read as a number yields 0 and
                ' so "000", and values above 999 print with more digits.
                RecData = RecData + Val(h_s_DATE).ToString("000")
                RecData = RecData + JISYFDW(3, i) '月分
                RecData = RecData + JISYFDW(4, i)  'ページ番号上
                RecData = RecData + JISYFDW(5, i)  'ページ番号下
                ' 84 spaces sit between the header fields and the data part.
                RecData = RecData + New String(" ", 84)
                ' Column 3 picks the variant to append and must be exactly "01" to "12" with the
                ' leading zero. Any other value, such as "1", appends an empty string, leaving
                ' just the header and the 84 spaces before the line break.
                RecData = RecData + If(JISYFDW(3, i) = "01", dty01a,
                                      If(JISYFDW(3, i) = "02", dty02a,
                                      If(JISYFDW(3, i) = "03", dty03a,
                                      If(JISYFDW(3, i) = "04", dty04a,
                                      If(JISYFDW(3, i) = "05", dty05a,
                                      If(JISYFDW(3, i) = "06", dty06a,
                                      If(JISYFDW(3, i) = "07", dty07a,
                                      If(JISYFDW(3, i) = "08", dty08a,
                                      If(JISYFDW(3, i) = "09", dty09a,
                                      If(JISYFDW(3, i) = "10", dty10a,
                                      If(JISYFDW(3, i) = "11", dty11a,
                                      If(JISYFDW(3, i) = "12", dty12a, ""))))))))))))
                ' Each record carries its own CRLF, which is why the output loop below uses Write
                ' rather than WriteLine.
                RecData = RecData + vbCrLf
                ' The arrays grow by one element per row so that index i exists. New elements
                ' start as Nothing, which the & concatenation further down treats as an empty
                ' string.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                'キー部
                keys1(i) = JISYFDW(1, i)
                ' The key parts are the format code from column 1, the same three-digit code used
                ' in the header, and the month. keys4 and keys5 get no values in this loop, so
                ' they add nothing to the composite key.
                keys2(i) = Val(h_s_DATE).ToString("000")
                keys3(i) = JISYFDW(3, i)
                ary(i) = RecData
            Next
            For i = 0 To OUTCNT
                ' Builds each sort key by joining its parts in order; for example, format "A1",
                ' code "012" and month "04" give "A101204". Since there are no separators,
                ' ordering follows the joined text, so a part of differing length shifts where the
                ' later parts fall.
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next

            ' The two-array overload reorders ary in step with keys0, so each record stays paired
            ' with its key. The default string comparer is culture-sensitive, and the sort is not
            ' stable, so records with equal keys may come out in any relative order.
            Array.Sort(keys0, ary)

            For i = 0 To OUTCNT
                If Not ary(i) = "" Then
                    r出力データ.Write(ary(i))
                End If
            Next
            ' Closing flushes the buffered text to disk before the Finally block checks, and
            ' possibly deletes, the file.
            r出力データ.Close()
        Catch ex As Exception
            ' Wraps any failure with the method name in front of the message and keeps the
            ' original as the inner exception. Callers therefore see an exception on failure,
            ' never a False return.
            Throw New Exception("DJOY07021FZ13 " + ex.Message, ex)
        Finally
            If r出力データ IsNot Nothing Then r出力データ.Dispose()
            ' With no rows, the empty file created by the StreamWriter is removed; otherwise
            ' JISCNT adds the number of rows, so OUTCNT 4 adds 5. This also runs while an
            ' exception is being rethrown, so JISCNT advances even then.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                File.Delete(gPATH)
            Else : JISCNT = JISCNT + OUTCNT + 1
            End If
            ' r is never assigned in this method, so it is still Nothing here and the check skips
            ' Dispose.
            If Not r Is Nothing Then r.Dispose()
        End Try
        ' Reached only when nothing was thrown from the Try block.
        DJOY07021FZ13 = True
    End Function

End Class
