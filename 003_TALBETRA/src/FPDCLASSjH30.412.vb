' Builds a fixed-width text file at gPATH from the class-level row table JISYFDW, writing one
' record for each row index from 0 to OUTCNT. For each row it resolves an insurer number,
' preferring an old number from the insurer master lookup. It then assembles a header from columns
' 0 to 5 plus 84 blanks, and appends one of thirteen space-padded body layouts chosen by the code
' in column 3. The records go into the shared array ary, next to sort keys built from column 1,
' the insurer number and column 3. Both arrays are sorted together with Array.Sort, and the
' records are written in that order. JISYFDW and OUTCNT must be filled before the call; afterwards
' JISCNT grows by the row count, or the file is deleted when there were no rows.
Option Explicit On
Option Strict Off

Imports System
Imports System.Data.Odbc
Imports System.IO


Partial Public Class FPDCLASSjH30

    '


    '----- H30年7月2回目　国保中央会セットエラー該当者一覧表 -----
    Public Function DJOY070111F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
                            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim sREADER As OdbcDataReader = Nothing
        ' stSQL holds the text of the current output record. It is emptied and rebuilt for every
        ' row, then copied into ary.
        Dim stSQL As String = ""

        ' Shrinks the shared sort-key and record buffers to one element, so no entries from an
        ' earlier call survive. They are regrown one slot per row with ReDim Preserve inside the
        ' loop.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)

        ReDim ary(0)

        ' Element 0 is seeded with empty strings. When OUTCNT is -1 the loop never runs, and this
        ' single empty entry is what gets sorted and then skipped by the write loop's empty check.
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""

        ary(0) = ""

        ' The result starts as False, but the only normal exit is the True assignment at the end,
        ' because the Catch always rethrows. Callers therefore see either True or an exception.
        DJOY070111F14 = False
        ' The writer is declared outside the Try so the Finally block can dispose it whether or
        ' not writing succeeded.
        Dim sw As System.IO.StreamWriter = Nothing
        ' The writer uses code page 932 with append set to False, so any existing file at gPATH is
        ' replaced. A full-width character takes two bytes in that encoding, so the 924-character
        ' padding below counts characters, not bytes on disk.
        Try

            'ShiftJISで書きだす
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

            '上書きモードで開く
            sw = New System.IO.StreamWriter(gPATH,
                               False, enc)
            ' JISYFDW is indexed as (column, row). Each iteration turns row j into exactly one
            ' record, so OUTCNT is the last row index and -1 means there are no rows.
            For j = 0 To OUTCNT
                ' The insurer master is queried with column 2 as HCD and column 1 as TCD. A result
                ' of "0" is treated as no old number, in which case the row's own code from column
                ' 2 is used.
                Dim 旧保険者番号 As String
                旧保険者番号 = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, j) & " and TCD=" & JISYFDW(1, j))
                If 旧保険者番号 = "0" Then 旧保険者番号 = ""
                Dim 保険者番号 As String
                保険者番号 = If(旧保険者番号 <> "", 旧保険者番号, JISYFDW(2, j))

                ' The three strings below are candidate bodies made by joining columns in a fixed
                ' order. 高1 is 高2 with column 140 in front. 高2 is column 47, then columns 77 to
                ' 139 in runs of nine, with columns 48 to 53 inserted one before each run after
                ' the first. 同合 is 47 followed by 77 to 109, without 48 to 53.
                Dim 高1 As String, 高2 As String, 同合 As String
                高1 = JISYFDW(140, j) & JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) &
                    JISYFDW(80, j) & JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) &
                    JISYFDW(84, j) & JISYFDW(85, j) & JISYFDW(48, j) & JISYFDW(86, j) & JISYFDW(87, j) &
                    JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) &
                    JISYFDW(92, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(49, j) & JISYFDW(95, j) &
                    JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) &
                    JISYFDW(100, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(50, j) & JISYFDW(104, j) &
                    JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) &
                    JISYFDW(109, j) & JISYFDW(110, j) & JISYFDW(111, j) & JISYFDW(112, j) &
                    JISYFDW(51, j) & JISYFDW(113, j) & JISYFDW(114, j) & JISYFDW(115, j) & JISYFDW(116, j) &
                    JISYFDW(117, j) & JISYFDW(118, j) & JISYFDW(119, j) & JISYFDW(120, j) &
                    JISYFDW(121, j) & JISYFDW(52, j) & JISYFDW(122, j) & JISYFDW(123, j) & JISYFDW(124, j) & JISYFDW(125, j) & JISYFDW(126, j) &
                    JISYFDW(127, j) & JISYFDW(128, j) & JISYFDW(129, j) & JISYFDW(130, j) & JISYFDW(53, j) & JISYFDW(131, j) & JISYFDW(132, j) & JISYFDW(133, j) & JISYFDW(134, j) & JISYFDW(135, j) &
                    JISYFDW(136, j) & JISYFDW(137, j) & JISYFDW(138, j) & JISYFDW(139, j)
                高2 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) &
                    JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) &
                    JISYFDW(85, j) & JISYFDW(48, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) &
                    JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) &
                    JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(49, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) &
                    JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(50, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) &
                    JISYFDW(109, j) & JISYFDW(110, j) & JISYFDW(111, j) & JISYFDW(112, j) & JISYFDW(51, j) & JISYFDW(113, j) & JISYFDW(114, j) & JISYFDW(115, j) & JISYFDW(116, j) & JISYFDW(117, j) &
                    JISYFDW(118, j) & JISYFDW(119, j) & JISYFDW(120, j) & JISYFDW(121, j) & JISYFDW(52, j) & JISYFDW(122, j) & JISYFDW(123, j) & JISYFDW(124, j) & JISYFDW(125, j) & JISYFDW(126, j) & JISYFDW(127, j) &
                    JISYFDW(128, j) & JISYFDW(129, j) & JISYFDW(130, j) & JISYFDW(53, j) & JISYFDW(131, j) & JISYFDW(132, j) & JISYFDW(133, j) & JISYFDW(134, j) & JISYFDW(135, j) & JISYFDW(136, j) & JISYFDW(137, j) & JISYFDW(138, j) & JISYFDW(139, j)
                'LTC用
                同合 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) & JISYFDW(81, j) &
                    JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) & JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) &
                    JISYFDW(100, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) & JISYFDW(109, j)

                ' The ten km strings are further body layouts. km and km11 have the same column
                ' order as 高2, and km12 the same as 同合. km13, km21, km23 and km24 share one order:
                ' 47, then 77 to 132 in runs of eight, each run after the first preceded by one of
                ' 48 to 53. km22 and km25 are 47 plus 77 to 91, and km3 is only 47 and 77.
                Dim km As String '------- 枠面１
                Dim km11 As String '------- 枠面２
                Dim km12 As String '------- 枠面３
                Dim km13 As String '------- 枠面４
                Dim km21 As String '------- 枠面５
                Dim km22 As String '------- 枠面６
                Dim km23 As String '------- 枠面７
                Dim km24 As String '------- 枠面８
                Dim km25 As String '------- 枠面９
                Dim km3 As String '------- 枠面１０

                '------- 枠面１
                km = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) &
                     JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) &
                     JISYFDW(85, j) & JISYFDW(48, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) &
                     JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) &
                     JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(49, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) &
                     JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(50, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) &
                     JISYFDW(109, j) & JISYFDW(110, j) & JISYFDW(111, j) & JISYFDW(112, j) & JISYFDW(51, j) & JISYFDW(113, j) & JISYFDW(114, j) & JISYFDW(115, j) & JISYFDW(116, j) & JISYFDW(117, j) &
                     JISYFDW(118, j) & JISYFDW(119, j) & JISYFDW(120, j) & JISYFDW(121, j) & JISYFDW(52, j) & JISYFDW(122, j) & JISYFDW(123, j) & JISYFDW(124, j) & JISYFDW(125, j) & JISYFDW(126, j) & JISYFDW(127, j) &
                     JISYFDW(128, j) & JISYFDW(129, j) & JISYFDW(130, j) & JISYFDW(53, j) & JISYFDW(131, j) & JISYFDW(132, j) & JISYFDW(133, j) & JISYFDW(134, j) & JISYFDW(135, j) & JISYFDW(136, j) & JISYFDW(137, j) & JISYFDW(138, j) & JISYFDW(139, j)
                '------- 枠面２
                km11 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) &
                     JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) &
                     JISYFDW(85, j) & JISYFDW(48, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) &
                     JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) &
                     JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(49, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) &
                     JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(50, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) &
                     JISYFDW(109, j) & JISYFDW(110, j) & JISYFDW(111, j) & JISYFDW(112, j) & JISYFDW(51, j) & JISYFDW(113, j) & JISYFDW(114, j) & JISYFDW(115, j) & JISYFDW(116, j) & JISYFDW(117, j) &
                     JISYFDW(118, j) & JISYFDW(119, j) & JISYFDW(120, j) & JISYFDW(121, j) & JISYFDW(52, j) & JISYFDW(122, j) & JISYFDW(123, j) & JISYFDW(124, j) & JISYFDW(125, j) & JISYFDW(126, j) & JISYFDW(127, j) &
                     JISYFDW(128, j) & JISYFDW(129, j) & JISYFDW(130, j) & JISYFDW(53, j) & JISYFDW(131, j) & JISYFDW(132, j) & JISYFDW(133, j) & JISYFDW(134, j) & JISYFDW(135, j) & JISYFDW(136, j) & JISYFDW(137, j) & JISYFDW(138, j) & JISYFDW(139, j)
                '------- 枠面３
                km12 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) &
                     JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) &
                     JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) &
                     JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) &
                     JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) &
                     JISYFDW(100, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) & JISYFDW(109, j)
                '------- 枠面４
                km13 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) &
                     JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) &
                     JISYFDW(48, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) &
                     JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) &
                     JISYFDW(49, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) &
                     JISYFDW(50, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) &
                     JISYFDW(51, j) & JISYFDW(109, j) & JISYFDW(110, j) & JISYFDW(111, j) & JISYFDW(112, j) & JISYFDW(113, j) & JISYFDW(114, j) & JISYFDW(115, j) & JISYFDW(116, j) &
                     JISYFDW(52, j) & JISYFDW(117, j) & JISYFDW(118, j) & JISYFDW(119, j) & JISYFDW(120, j) & JISYFDW(121, j) & JISYFDW(122, j) & JISYFDW(123, j) & JISYFDW(124, j) &
                     JISYFDW(53, j) & JISYFDW(125, j) & JISYFDW(126, j) & JISYFDW(127, j) & JISYFDW(128, j) & JISYFDW(129, j) & JISYFDW(130, j) & JISYFDW(131, j) & JISYFDW(132, j)
                '------- 枠面５
                km21 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) &
                     JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) &
                     JISYFDW(48, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) &
                     JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) &
                     JISYFDW(49, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) &
                     JISYFDW(50, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) &
                     JISYFDW(51, j) & JISYFDW(109, j) & JISYFDW(110, j) & JISYFDW(111, j) & JISYFDW(112, j) & JISYFDW(113, j) & JISYFDW(114, j) & JISYFDW(115, j) & JISYFDW(116, j) &
                     JISYFDW(52, j) & JISYFDW(117, j) & JISYFDW(118, j) & JISYFDW(119, j) & JISYFDW(120, j) & JISYFDW(121, j) & JISYFDW(122, j) & JISYFDW(123, j) & JISYFDW(124, j) &
                     JISYFDW(53, j) & JISYFDW(125, j) & JISYFDW(126, j) & JISYFDW(127, j) & JISYFDW(128, j) & JISYFDW(129, j) & JISYFDW(130, j) & JISYFDW(131, j) & JISYFDW(132, j)
                '------- 枠面６
                km22 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) &
                     JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) &
                     JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) &
                     JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j)
                '------- 枠面７
                km23 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) &
                     JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) &
                     JISYFDW(48, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) &
                     JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) &
                     JISYFDW(49, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) &
                     JISYFDW(50, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) &
                     JISYFDW(51, j) & JISYFDW(109, j) & JISYFDW(110, j) & JISYFDW(111, j) & JISYFDW(112, j) & JISYFDW(113, j) & JISYFDW(114, j) & JISYFDW(115, j) & JISYFDW(116, j) &
                     JISYFDW(52, j) & JISYFDW(117, j) & JISYFDW(118, j) & JISYFDW(119, j) & JISYFDW(120, j) & JISYFDW(121, j) & JISYFDW(122, j) & JISYFDW(123, j) & JISYFDW(124, j) &
                     JISYFDW(53, j) & JISYFDW(125, j) & JISYFDW(126, j) & JISYFDW(127, j) & JISYFDW(128, j) & JISYFDW(129, j) & JISYFDW(130, j) & JISYFDW(131, j) & JISYFDW(132, j)
                '------- 枠面８
                km24 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) &
                     JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) &
                     JISYFDW(48, j) & JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) &
                     JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j) & JISYFDW(92, j) &
                     JISYFDW(49, j) & JISYFDW(93, j) & JISYFDW(94, j) & JISYFDW(95, j) & JISYFDW(96, j) & JISYFDW(97, j) & JISYFDW(98, j) & JISYFDW(99, j) & JISYFDW(100, j) &
                     JISYFDW(50, j) & JISYFDW(101, j) & JISYFDW(102, j) & JISYFDW(103, j) & JISYFDW(104, j) & JISYFDW(105, j) & JISYFDW(106, j) & JISYFDW(107, j) & JISYFDW(108, j) &
                     JISYFDW(51, j) & JISYFDW(109, j) & JISYFDW(110, j) & JISYFDW(111, j) & JISYFDW(112, j) & JISYFDW(113, j) & JISYFDW(114, j) & JISYFDW(115, j) & JISYFDW(116, j) &
                     JISYFDW(52, j) & JISYFDW(117, j) & JISYFDW(118, j) & JISYFDW(119, j) & JISYFDW(120, j) & JISYFDW(121, j) & JISYFDW(122, j) & JISYFDW(123, j) & JISYFDW(124, j) &
                     JISYFDW(53, j) & JISYFDW(125, j) & JISYFDW(126, j) & JISYFDW(127, j) & JISYFDW(128, j) & JISYFDW(129, j) & JISYFDW(130, j) & JISYFDW(131, j) & JISYFDW(132, j)
                '------- 枠面９
                km25 = JISYFDW(47, j) & JISYFDW(77, j) & JISYFDW(78, j) & JISYFDW(79, j) & JISYFDW(80, j) &
                     JISYFDW(81, j) & JISYFDW(82, j) & JISYFDW(83, j) & JISYFDW(84, j) &
                     JISYFDW(85, j) & JISYFDW(86, j) & JISYFDW(87, j) & JISYFDW(88, j) &
                     JISYFDW(89, j) & JISYFDW(90, j) & JISYFDW(91, j)

                '------- 枠面１０
                km3 = JISYFDW(47, j) & JISYFDW(77, j)

                '------- 高1ZEROクリア -----------------------------------------------------------------------------
                If 高1.Length < 924 Then
                    高1 = 高1 & New String(" "c, 924 - 高1.Length)
                End If
                '------- 高2ZEROクリア -----------------------------------------------------------------------------
                If 高2.Length < 924 Then
                    高2 = 高2 & New String(" "c, 924 - 高2.Length)
                End If
                '------- LTC用同合ZEROクリア ------------------------------------------------------------------------
                If 同合.Length < 924 Then
                    同合 = 同合 & New String(" "c, 924 - 同合.Length)
                End If
                '------- 枠面１ZEROクリア --------------------------------------------------------------------------
                If km.Length < 924 Then
                    ' Padding only lengthens a body. A body shorter than 924 characters gets
                    ' trailing spaces, for example a 900-character km gains 24. A longer one is
                    ' left unchanged, so record width is not capped here.
                    km = km & New String(" "c, 924 - km.Length)
                End If
                '------- 枠面２ZEROクリア --------------------------------------------------------------------------
                If km11.Length < 924 Then
                    ' Each body is padded even though at most one is used per row. Adding a layout
                    ' means adding both its padding and a branch in the selector below.
                    km11 = km11 & New String(" "c, 924 - km11.Length)
                End If
                '------- 枠面３ZEROクリア --------------------------------------------------------------------------
                If km12.Length < 924 Then
                    km12 = km12 & New String(" "c, 924 - km12.Length)
                End If
                '------- 枠面４ZEROクリア --------------------------------------------------------------------------
                If km13.Length < 924 Then
                    km13 = km13 & New String(" "c, 924 - km13.Length)
                End If
                '------- 枠面５ZEROクリア --------------------------------------------------------------------------
                If km21.Length < 924 Then
                    km21 = km21 & New String(" "c, 924 - km21.Length)
                End If
                '------- 枠面６ZEROクリア --------------------------------------------------------------------------
                If km22.Length < 924 Then
                    km22 = km22 & New String(" "c, 924 - km22.Length)
                End If
                '------- 枠面７ZEROクリア --------------------------------------------------------------------------
                If km23.Length < 924 Then
                    km23 = km23 & New String(" "c, 924 - km23.Length)
                End If

                '------- 枠面８ZEROクリア --------------------------------------------------------------------------
                If km24.Length < 924 Then
                    km24 = km24 & New String(" "c, 924 - km24.Length)
                End If
                '------- 枠面９ZEROクリア --------------------------------------------------------------------------
                If km25.Length < 924 Then
                    km25 = km25 & New String(" "c, 924 - km25.Length)
                End If
                '------- 枠面１０ZEROクリア ------------------------------------------------------------------------
                If km3.Length < 924 Then
                    ' km3 holds just two columns, so after padding it is almost all spaces. For
                    ' example, two 2-character values give 4 characters followed by 920 spaces.
                    km3 = km3 & New String(" "c, 924 - km3.Length)
                End If

                ' The header is columns 0 and 1, the three-digit insurer number, columns 3 to 5,
                ' and a fixed 84-space filler. The body starts at a fixed offset only if those
                ' columns always have the same widths.
                stSQL = ""
                stSQL &= JISYFDW(0, j)
                stSQL &= JISYFDW(1, j)
                ' Val parses the leading number and ToString("000") zero-pads it to three digits,
                ' so "12" becomes "012". A non-numeric value becomes "000", and a value of four or
                ' more digits is written in full, which widens the record.
                stSQL &= Val(保険者番号).ToString("000")
                stSQL &= JISYFDW(3, j)
                stSQL &= JISYFDW(4, j)
                stSQL &= JISYFDW(5, j)
                stSQL &= New String(" "c, 84)  '（空行84スペース）
                ' Column 3 selects the body: "01" through "13" map, in order, to 高1, 高2, 同合, km,
                ' km11, km12, km13, km21, km22, km23, km24, km25 and km3. The comparison is exact
                ' text, so a value such as "1" matches nothing and the record ends after the
                ' filler.
                stSQL &= If(JISYFDW(3, j) = "01", 高1,
                         If(JISYFDW(3, j) = "02", 高2,
                         If(JISYFDW(3, j) = "03", 同合,
                         If(JISYFDW(3, j) = "04", km,
                         If(JISYFDW(3, j) = "05", km11,
                         If(JISYFDW(3, j) = "06", km12,
                         If(JISYFDW(3, j) = "07", km13,
                         If(JISYFDW(3, j) = "08", km21,
                         If(JISYFDW(3, j) = "09", km22,
                         If(JISYFDW(3, j) = "10", km23,
                         If(JISYFDW(3, j) = "11", km24,
                         If(JISYFDW(3, j) = "12", km25,
                         If(JISYFDW(3, j) = "13", km3, "")))))))))))))

                ' Each record carries its own CRLF terminator, so sorting ary moves complete lines
                ' and the write loop adds no separators.
                stSQL &= vbCrLf

                'ソートキー設定
                ReDim Preserve keys0(j)
                ' Only keys1 to keys3 are assigned below, so new slots in keys0, keys4 and keys5
                ' stay Nothing. Nothing concatenates as an empty string in the key build.
                ReDim Preserve keys1(j)
                ReDim Preserve keys2(j)
                ReDim Preserve keys3(j)
                ReDim Preserve keys4(j)
                ReDim Preserve keys5(j)
                ReDim Preserve ary(j)
                ' The key parts follow the header's own values, so output order matches what is
                ' printed in each record.
                keys1(j) = JISYFDW(1, j) '契約者請求区分
                ' This uses the same three-digit formatting as the header, so insurer "12" sorts
                ' as "012" and lands before "100".
                keys2(j) = Val(保険者番号).ToString("000") '保険者番号
                keys3(j) = JISYFDW(3, j) 'レコード区分
                ' Record j and its key parts share index j. That pairing is what lets Array.Sort
                ' move records together with their keys.
                ary(j) = stSQL
            Next
            '======================
            'ソートする
            '======================
            For x = 0 To OUTCNT
                ' The composite key is keys0, keys1, keys2, keys3, keys4 and keys5 joined with no
                ' separator. With keys0, keys4 and keys5 empty it reduces to column 1, insurer
                ' number and column 3; for example "1", "012" and "04" give "101204". Parts of
                ' varying width would shift which characters are compared.
                keys0(x) = keys0(x) & keys1(x)
                keys0(x) = keys0(x) & keys2(x)
                keys0(x) = keys0(x) & keys3(x)
                keys0(x) = keys0(x) & keys4(x)
                keys0(x) = keys0(x) & keys5(x)
            Next
            ' Array.Sort reorders ary in step with keys0 using the default string comparer. It is
            ' not a stable sort, so records with identical keys may come out in any relative
            ' order.
            System.Array.Sort(keys0, ary)
            '------- 書き込み -----------------------------------------------------------------------------------
            For j = 0 To OUTCNT
                ' Every real record holds at least its header and CRLF, so only the empty seed
                ' element from the no-row case is skipped.
                If ary(j) <> "" Then
                    sw.Write(ary(j))
                End If
            Next
            ' Close flushes the buffered Shift_JIS bytes before the Finally block checks the file.
            ' The Dispose that follows on the same writer does nothing further.
            sw.Close()

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception for the caller.
            Throw New Exception("DJOY070111F14 " & ex.Message, ex)
        Finally
            If sw IsNot Nothing Then sw.Dispose()
            ' This runs after success and when an exception is being rethrown. With OUTCNT = -1
            ' the writer has already created an empty file, which is removed here. Otherwise
            ' JISCNT is advanced by the row count; for example, OUTCNT = 4 adds 5.
            If OUTCNT = -1 And File.Exists(gPATH) = True Then '-- データゼロ件で次処理に行った場合
                File.Delete(gPATH) '------------------ 0KBファイル削除
            Else
                JISCNT += OUTCNT + 1
            End If
            If Not (sREADER Is Nothing) Then
                sREADER.Dispose()
            End If
        End Try
        ' This line is reached only when the Try block completes, because the Catch always
        ' rethrows.
        DJOY070111F14 = True
    End Function

End Class
