' Writes one fixed-width, CRLF-terminated text record for each row of the shared JISYFDW array
' (rows 0 to OUTCNT) into the file at gPATH, encoded as Shift_JIS (code page 932). For each row,
' the insurer code is replaced by the OLDHCD value from 保険者マスタ when a non-zero one exists. A
' header is built from columns 0–5 plus 84 spaces, and a body padded to 924 characters is chosen
' from 13 column layouts by the two-digit code in column 3. The records are then sorted by column
' 1, the three-digit insurer code and the column-3 code before they are written. The class-level
' arrays keys0–keys5 and ary, and the counter JISCNT, are shared state that this method resets,
' fills and updates.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    '要介護認定支援情報作成(14表)
    Public Function DJOY07013F14(ByVal g開始年度 As String, ByVal g終了年度 As String, gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' OSV99010 becomes True only after the Try block completes. Any failure is rethrown
        ' instead, so this function never returns False and callers must catch the exception to
        ' detect an error.
        Dim OSV99010 As Boolean
        Dim r As System.Data.Odbc.OdbcDataReader = Nothing
        Dim wdata As String = ""

        ' The shared key and record arrays are reset to one empty element, so a run with no rows
        ' (OUTCNT = -1) still has arrays for Array.Sort, and entries left from an earlier call are
        ' dropped. When rows exist, ReDim Preserve keeps these first elements, and element 0 is
        ' then overwritten or extended.
        ReDim keys0(0), keys1(0), keys2(0), keys3(0), keys4(0), keys5(0), ary(0)
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        OSV99010 = False

        ' Declared outside the Try so that the Finally block can dispose the writer on both the
        ' success and the failure path.
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            If 1 = 1 Then
                'ファイル作成
                Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
                ' Append is False, so an existing file at gPATH is replaced, and the file exists
                ' from this point even if no row is written. Padding below counts characters, not
                ' bytes, so under code page 932 a body holding full-width characters takes more
                ' than 924 bytes.
                sw = New System.IO.StreamWriter(gPATH, False, enc)

                ' OUTCNT is the last row index, so the loop runs OUTCNT + 1 times and not at all
                ' when OUTCNT is -1.
                For i As Integer = 0 To OUTCNT
                    ' Looks up OLDHCD for the 保険者マスタ row whose HCD and TCD equal this row's
                    ' columns 2 and 1. The two values are inserted into the condition text as they
                    ' are, without quotes.
                    Dim w保険者マスタHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                    ' A stored "0" counts as no old code. In that case the next line falls back to
                    ' column 2, so OLDHCD "0" with column 2 "7" yields "7".
                    If w保険者マスタHCD = "0" Then w保険者マスタHCD = ""
                    Dim w保険者マスタHCD2 As String = If(w保険者マスタHCD <> "", w保険者マスタHCD, JISYFDW(2, i))

                    ' Each array holds candidate record bodies. Slot 0 serves codes 01–08 and slot
                    ' 1 serves codes 09–13; only the slots that the selection below uses are
                    ' assigned.
                    Dim wTotal1(3) As String
                    Dim wTotal2(3) As String
                    Dim wTotal3(3) As String
                    Dim wTotal4(3) As String
                    Dim wTotal5(3) As String
                    Dim wTotal6(3) As String
                    Dim wTotal7(3) As String
                    Dim wTotal8(3) As String

                    ' Code 01 puts column 140 first, followed by the sequence also used by codes
                    ' 02, 04 and 05. That sequence is column 47, then columns 77–139 in runs of
                    ' nine, with one of columns 48 through 53 inserted after each run.
                    wTotal1(0) = JISYFDW(140, i) & JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                    wTotal2(0) = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                    ' Codes 03 and 06 take column 47 and columns 77–93 straight through, without
                    ' any of columns 48–53.
                    wTotal3(0) = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i)
                    wTotal4(0) = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                    wTotal5(0) = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                    wTotal6(0) = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i)
                    ' Codes 07, 08, 10 and 11 take column 47, then columns 77–132 in runs of
                    ' eight, with columns 48 through 53 inserted after each run.
                    wTotal7(0) = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                    wTotal8(0) = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                    wTotal1(1) = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i)
                    wTotal2(1) = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                    wTotal3(1) = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                    wTotal4(1) = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i)
                    wTotal5(1) = JISYFDW(47, i) & JISYFDW(77, i)

                    ' Bodies shorter than 924 characters are right-padded with spaces, so a
                    ' 900-character body gets 24 spaces. A longer body is kept whole, not cut,
                    ' which makes that record wider than the others.
                    If wTotal1(0).Length < 924 Then wTotal1(0) = wTotal1(0) & New String(" "c, 924 - wTotal1(0).Length)
                    If wTotal2(0).Length < 924 Then wTotal2(0) = wTotal2(0) & New String(" "c, 924 - wTotal2(0).Length)
                    If wTotal3(0).Length < 924 Then wTotal3(0) = wTotal3(0) & New String(" "c, 924 - wTotal3(0).Length)
                    If wTotal4(0).Length < 924 Then wTotal4(0) = wTotal4(0) & New String(" "c, 924 - wTotal4(0).Length)
                    If wTotal5(0).Length < 924 Then wTotal5(0) = wTotal5(0) & New String(" "c, 924 - wTotal5(0).Length)
                    If wTotal6(0).Length < 924 Then wTotal6(0) = wTotal6(0) & New String(" "c, 924 - wTotal6(0).Length)
                    If wTotal7(0).Length < 924 Then wTotal7(0) = wTotal7(0) & New String(" "c, 924 - wTotal7(0).Length)
                    If wTotal8(0).Length < 924 Then wTotal8(0) = wTotal8(0) & New String(" "c, 924 - wTotal8(0).Length)
                    If wTotal1(1).Length < 924 Then wTotal1(1) = wTotal1(1) & New String(" "c, 924 - wTotal1(1).Length)
                    If wTotal2(1).Length < 924 Then wTotal2(1) = wTotal2(1) & New String(" "c, 924 - wTotal2(1).Length)
                    If wTotal3(1).Length < 924 Then wTotal3(1) = wTotal3(1) & New String(" "c, 924 - wTotal3(1).Length)
                    If wTotal4(1).Length < 924 Then wTotal4(1) = wTotal4(1) & New String(" "c, 924 - wTotal4(1).Length)
                    If wTotal5(1).Length < 924 Then wTotal5(1) = wTotal5(1) & New String(" "c, 924 - wTotal5(1).Length)

                    ' The header is columns 0 and 1, the insurer code as three digits, columns
                    ' 3–5, then 84 spaces. Val reads leading digits, so "7" becomes "007" and a
                    ' non-numeric code becomes "000"; a value such as 1234 keeps all four digits.
                    wdata = ""
                    wdata = wdata & JISYFDW(0, i)
                    wdata = wdata & JISYFDW(1, i)
                    wdata = wdata & Val(w保険者マスタHCD2).ToString("000")
                    wdata = wdata & JISYFDW(3, i)
                    wdata = wdata & JISYFDW(4, i)
                    wdata = wdata & JISYFDW(5, i)
                    wdata = wdata & New String(" "c, 84)
                    ' Column 3 must equal "01" to "13" exactly, including the leading zero. For
                    ' example, "09" takes wTotal1(1), while "9" or "14" selects an empty body, so
                    ' that record holds only the header and the line break.
                    wdata = wdata & If(JISYFDW(3, i) = "01", wTotal1(0),
                                    If(JISYFDW(3, i) = "02", wTotal2(0),
                                    If(JISYFDW(3, i) = "03", wTotal3(0),
                                    If(JISYFDW(3, i) = "04", wTotal4(0),
                                    If(JISYFDW(3, i) = "05", wTotal5(0),
                                    If(JISYFDW(3, i) = "06", wTotal6(0),
                                    If(JISYFDW(3, i) = "07", wTotal7(0),
                                    If(JISYFDW(3, i) = "08", wTotal8(0),
                                    If(JISYFDW(3, i) = "09", wTotal1(1),
                                    If(JISYFDW(3, i) = "10", wTotal2(1),
                                    If(JISYFDW(3, i) = "11", wTotal3(1),
                                    If(JISYFDW(3, i) = "12", wTotal4(1),
                                    If(JISYFDW(3, i) = "13", wTotal5(1),
                                    "")))))))))))))
                    ' Every record built here ends with CRLF, so no built entry of ary is an empty
                    ' string.
                    wdata = wdata & ControlChars.CrLf

                    ' Grows the shared arrays by one element per row while keeping earlier
                    ' entries. New elements of keys0, keys4 and keys5 stay Nothing, which VB
                    ' string concatenation treats as an empty string.
                    ReDim Preserve keys0(i), keys1(i), keys2(i), keys3(i), keys4(i), keys5(i), ary(i)

                    ' The sort key parts are column 1, the same three-digit insurer code written
                    ' into the header, and the column-3 code. keys4 and keys5 are never filled
                    ' here, so they add nothing to the key.
                    keys1(i) = JISYFDW(1, i)
                    keys2(i) = Val(w保険者マスタHCD2).ToString("000")
                    keys3(i) = JISYFDW(3, i)
                    ary(i) = wdata
                Next

                ' Joins the parts into keys0, so column 1 "13", insurer "007" and code "03" give
                ' "1300703". The parts are not padded, so if column-1 values differ in length, the
                ' later parts shift position and keys compare as plain strings.
                For i As Integer = 0 To OUTCNT
                    keys0(i) = keys0(i) & keys1(i)
                    keys0(i) = keys0(i) & keys2(i)
                    keys0(i) = keys0(i) & keys3(i)
                    keys0(i) = keys0(i) & keys4(i)
                    keys0(i) = keys0(i) & keys5(i)
                Next

                ' Reorders ary in step with keys0 using the default string comparer. Array.Sort is
                ' not stable, so records with identical keys may come out in any order relative to
                ' each other.
                Array.Sort(keys0, ary)
                For i As Integer = 0 To OUTCNT
                    ' Records built above are always written; only empty entries are skipped.
                    If ary(i) <> "" Then
                        sw.Write(ary(i))
                    End If
                Next

                ' Flushes and closes the file on success. If an exception occurs earlier, the
                ' Dispose in the Finally block releases the file instead.
                sw.Close()
            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so a caller can tell which table failed. The Finally block runs
            ' before the exception leaves this method.
            Throw New Exception("DJOY07013F14 " & ex.Message, ex)
        Finally
            ' Calling Dispose after a successful Close has no further effect.
            If sw IsNot Nothing Then sw.Dispose()
            ' This runs in Finally, so it also runs after an exception. With OUTCNT = -1 the file
            ' already created when the writer opened is deleted, so no empty report is left
            ' behind. Otherwise JISCNT grows by OUTCNT + 1, the row count, so 5 records
            ' (OUTCNT 4) add 5.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT += OUTCNT + 1
            End If

            If r IsNot Nothing Then
                r.Dispose()
            End If
        End Try
        ' This line is reached only when no exception escaped the Try block.
        OSV99010 = True
        Return OSV99010
    End Function

End Class
