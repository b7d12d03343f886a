' Builds a Shift-JIS text file of fixed-layout lines, one line for each row of the two-dimensional
' JISYFDW array, which is indexed as (column, row) for rows 0 through OUTCNT. For each row it
' settles a three-digit code, taken from the OLDHCD value that Refer returns or else from column
' 2. It then joins a header from columns 0 to 5 and 84 spaces, and appends one of thirteen column
' layouts picked by the two-character value in column 3. The finished lines go into the shared ary
' array, keyed in parallel by keys0 to keys5, and are sorted by a composite key before being
' written in that order. JISYFDW and OUTCNT must be filled before the call. Afterwards JISCNT is
' updated, or the file is removed when OUTCNT is -1.
Option Explicit On
Imports System.ComponentModel.DataAnnotations
Imports System.Data.Entity.Infrastructure
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Printing


Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Writes the whole file to gPATH, replacing any earlier content, and returns True only after
    ''' every sorted line has been written and the writer closed. A failure anywhere in the Try
    ''' block reaches the caller as an exception whose message starts with the function name. It
    ''' never returns a False result, so callers must catch rather than test the return value.
    ''' </summary>
    Public Function DJOY07011F14(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                       ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sSqlString As String = ""
        Dim s1 As String
        Dim s2 As String
        Dim s3 As String
        Dim s4 As String
        Dim s5 As String
        Dim s6 As String

        ' The shared key arrays and ary are cut back to one element so that no keys or lines from
        ' an earlier call survive. Later each is regrown to exactly OUTCNT + 1 elements, so all of
        ' them stay the same length as ary, which Array.Sort needs when it pairs keys with items.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)
        ' Element 0 starts as an empty string, while elements added later by ReDim Preserve start
        ' as Nothing. VB's & operator treats Nothing as an empty string, so both starting values
        ' give the same composite key in the sort loop.
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""
        '戻り値
        DJOY07011F14 = False
        ' Declared outside the Try block so that the Finally block can still dispose the writer
        ' when opening or writing fails partway.
        Dim sw As IO.StreamWriter = Nothing
        Try
            ' Code page 932 is the Windows Shift-JIS encoding. The 924-character padding below
            ' counts .NET characters, not encoded bytes. A full-width character takes two bytes in
            ' this encoding, so a body that holds such characters is longer in the file than its
            ' character count suggests.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' The False argument truncates an existing file at gPATH rather than appending to it.
            sw = New IO.StreamWriter(gPATH, False, enc)

            ' The loop bound is inclusive, so OUTCNT is the last row index, not a row count. With
            ' OUTCNT = -1 the body never runs and only an empty file is produced, which the
            ' Finally block then deletes.
            For i As Integer = 0 To OUTCNT
                ' The condition text is built from column 2 (compared with HCD) and column 1
                ' (compared with TCD), inserted as they stand and without quotes. Each value must
                ' therefore already read as a literal the condition can accept.
                Dim OldHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                ' A result of "0" is treated the same as no replacement code, so column 2 stays in
                ' use for such rows.
                If OldHCD = "0" Then OldHCD = ""
                ' The chosen code is used twice, once in the line header and once in the sort key,
                ' so the printed code and the sort order always agree. For example, OLDHCD "57"
                ' gives "057" in both places, and OLDHCD "0" falls back to column 2.
                Dim SHOHCD As String = If(OldHCD <> "", OldHCD, JISYFDW(2, i))

                ' Layout for record type "01". It is column 140 followed by exactly the sequence
                ' used for s2: column 47, then 77 to 85, and then columns 48 to 53 each followed
                ' by the next nine columns, ending at 139. It is therefore one field longer than
                ' s2.
                s1 = JISYFDW(140, i) _
                & JISYFDW(47, i) _
                & JISYFDW(77, i) _
                & JISYFDW(78, i) _
                & JISYFDW(79, i) _
                & JISYFDW(80, i) _
                & JISYFDW(81, i) _
                & JISYFDW(82, i) _
                & JISYFDW(83, i) _
                & JISYFDW(84, i) _
                & JISYFDW(85, i) _
                & JISYFDW(48, i) _
                & JISYFDW(86, i) _
                & JISYFDW(87, i) _
                & JISYFDW(88, i) _
                & JISYFDW(89, i) _
                & JISYFDW(90, i) _
                & JISYFDW(91, i) _
                & JISYFDW(92, i) _
                & JISYFDW(93, i) _
                & JISYFDW(94, i) _
                & JISYFDW(49, i) _
                & JISYFDW(95, i) _
                & JISYFDW(96, i) _
                & JISYFDW(97, i) _
                & JISYFDW(98, i) _
                & JISYFDW(99, i) _
                & JISYFDW(100, i) _
                & JISYFDW(101, i) _
                & JISYFDW(102, i) _
                & JISYFDW(103, i) _
                & JISYFDW(50, i) _
                & JISYFDW(104, i) _
                & JISYFDW(105, i) _
                & JISYFDW(106, i) _
                & JISYFDW(107, i) _
                & JISYFDW(108, i) _
                & JISYFDW(109, i) _
                & JISYFDW(110, i) _
                & JISYFDW(111, i) _
                & JISYFDW(112, i) _
                & JISYFDW(51, i) _
                & JISYFDW(113, i) _
                & JISYFDW(114, i) _
                & JISYFDW(115, i) _
                & JISYFDW(116, i) _
                & JISYFDW(117, i) _
                & JISYFDW(118, i) _
                & JISYFDW(119, i) _
                & JISYFDW(120, i) _
                & JISYFDW(121, i) _
                & JISYFDW(52, i) _
                & JISYFDW(122, i) _
                & JISYFDW(123, i) _
                & JISYFDW(124, i) _
                & JISYFDW(125, i) _
                & JISYFDW(126, i) _
                & JISYFDW(127, i) _
                & JISYFDW(128, i) _
                & JISYFDW(129, i) _
                & JISYFDW(130, i) _
                & JISYFDW(53, i) _
                & JISYFDW(131, i) _
                & JISYFDW(132, i) _
                & JISYFDW(133, i) _
                & JISYFDW(134, i) _
                & JISYFDW(135, i) _
                & JISYFDW(136, i) _
                & JISYFDW(137, i) _
                & JISYFDW(138, i) _
                & JISYFDW(139, i)

                ' Layout for type "02". Column 47 and nine columns (77 to 85) are followed by six
                ' groups, each led by one of columns 48 to 53 and holding the next nine of columns
                ' 86 to 139. s4 and s5 repeat this exact order, so a change here does not carry
                ' over to them.
                s2 = JISYFDW(47, i) _
                & JISYFDW(77, i) _
                & JISYFDW(78, i) _
                & JISYFDW(79, i) _
                & JISYFDW(80, i) _
                & JISYFDW(81, i) _
                & JISYFDW(82, i) _
                & JISYFDW(83, i) _
                & JISYFDW(84, i) _
                & JISYFDW(85, i) _
                & JISYFDW(48, i) _
                & JISYFDW(86, i) _
                & JISYFDW(87, i) _
                & JISYFDW(88, i) _
                & JISYFDW(89, i) _
                & JISYFDW(90, i) _
                & JISYFDW(91, i) _
                & JISYFDW(92, i) _
                & JISYFDW(93, i) _
                & JISYFDW(94, i) _
                & JISYFDW(49, i) _
                & JISYFDW(95, i) _
                & JISYFDW(96, i) _
                & JISYFDW(97, i) _
                & JISYFDW(98, i) _
                & JISYFDW(99, i) _
                & JISYFDW(100, i) _
                & JISYFDW(101, i) _
                & JISYFDW(102, i) _
                & JISYFDW(103, i) _
                & JISYFDW(50, i) _
                & JISYFDW(104, i) _
                & JISYFDW(105, i) _
                & JISYFDW(106, i) _
                & JISYFDW(107, i) _
                & JISYFDW(108, i) _
                & JISYFDW(109, i) _
                & JISYFDW(110, i) _
                & JISYFDW(111, i) _
                & JISYFDW(112, i) _
                & JISYFDW(51, i) _
                & JISYFDW(113, i) _
                & JISYFDW(114, i) _
                & JISYFDW(115, i) _
                & JISYFDW(116, i) _
                & JISYFDW(117, i) _
                & JISYFDW(118, i) _
                & JISYFDW(119, i) _
                & JISYFDW(120, i) _
                & JISYFDW(121, i) _
                & JISYFDW(52, i) _
                & JISYFDW(122, i) _
                & JISYFDW(123, i) _
                & JISYFDW(124, i) _
                & JISYFDW(125, i) _
                & JISYFDW(126, i) _
                & JISYFDW(127, i) _
                & JISYFDW(128, i) _
                & JISYFDW(129, i) _
                & JISYFDW(130, i) _
                & JISYFDW(53, i) _
                & JISYFDW(131, i) _
                & JISYFDW(132, i) _
                & JISYFDW(133, i) _
                & JISYFDW(134, i) _
                & JISYFDW(135, i) _
                & JISYFDW(136, i) _
                & JISYFDW(137, i) _
                & JISYFDW(138, i) _
                & JISYFDW(139, i)


                ' Layout for type "03". It is column 47 followed by columns 77 to 109 in a
                ' straight run, with none of the columns 48 to 53 that split the other layouts. s6
                ' is built from the same columns in the same order.
                s3 = JISYFDW(47, i) _
                & JISYFDW(77, i) _
                & JISYFDW(78, i) _
                & JISYFDW(79, i) _
                & JISYFDW(80, i) _
                & JISYFDW(81, i) _
                & JISYFDW(82, i) _
                & JISYFDW(83, i) _
                & JISYFDW(84, i) _
                & JISYFDW(85, i) _
                & JISYFDW(86, i) _
                & JISYFDW(87, i) _
                & JISYFDW(88, i) _
                & JISYFDW(89, i) _
                & JISYFDW(90, i) _
                & JISYFDW(91, i) _
                & JISYFDW(92, i) _
                & JISYFDW(93, i) _
                & JISYFDW(94, i) _
                & JISYFDW(95, i) _
                & JISYFDW(96, i) _
                & JISYFDW(97, i) _
                & JISYFDW(98, i) _
                & JISYFDW(99, i) _
                & JISYFDW(100, i) _
                & JISYFDW(101, i) _
                & JISYFDW(102, i) _
                & JISYFDW(103, i) _
                & JISYFDW(104, i) _
                & JISYFDW(105, i) _
                & JISYFDW(106, i) _
                & JISYFDW(107, i) _
                & JISYFDW(108, i) _
                & JISYFDW(109, i)


                ' Layout for type "04", identical in columns and order to s2.
                s4 = JISYFDW(47, i) _
                & JISYFDW(77, i) _
                & JISYFDW(78, i) _
                & JISYFDW(79, i) _
                & JISYFDW(80, i) _
                & JISYFDW(81, i) _
                & JISYFDW(82, i) _
                & JISYFDW(83, i) _
                & JISYFDW(84, i) _
                & JISYFDW(85, i) _
                & JISYFDW(48, i) _
                & JISYFDW(86, i) _
                & JISYFDW(87, i) _
                & JISYFDW(88, i) _
                & JISYFDW(89, i) _
                & JISYFDW(90, i) _
                & JISYFDW(91, i) _
                & JISYFDW(92, i) _
                & JISYFDW(93, i) _
                & JISYFDW(94, i) _
                & JISYFDW(49, i) _
                & JISYFDW(95, i) _
                & JISYFDW(96, i) _
                & JISYFDW(97, i) _
                & JISYFDW(98, i) _
                & JISYFDW(99, i) _
                & JISYFDW(100, i) _
                & JISYFDW(101, i) _
                & JISYFDW(102, i) _
                & JISYFDW(103, i) _
                & JISYFDW(50, i) _
                & JISYFDW(104, i) _
                & JISYFDW(105, i) _
                & JISYFDW(106, i) _
                & JISYFDW(107, i) _
                & JISYFDW(108, i) _
                & JISYFDW(109, i) _
                & JISYFDW(110, i) _
                & JISYFDW(111, i) _
                & JISYFDW(112, i) _
                & JISYFDW(51, i) _
                & JISYFDW(113, i) _
                & JISYFDW(114, i) _
                & JISYFDW(115, i) _
                & JISYFDW(116, i) _
                & JISYFDW(117, i) _
                & JISYFDW(118, i) _
                & JISYFDW(119, i) _
                & JISYFDW(120, i) _
                & JISYFDW(121, i) _
                & JISYFDW(52, i) _
                & JISYFDW(122, i) _
                & JISYFDW(123, i) _
                & JISYFDW(124, i) _
                & JISYFDW(125, i) _
                & JISYFDW(126, i) _
                & JISYFDW(127, i) _
                & JISYFDW(128, i) _
                & JISYFDW(129, i) _
                & JISYFDW(130, i) _
                & JISYFDW(53, i) _
                & JISYFDW(131, i) _
                & JISYFDW(132, i) _
                & JISYFDW(133, i) _
                & JISYFDW(134, i) _
                & JISYFDW(135, i) _
                & JISYFDW(136, i) _
                & JISYFDW(137, i) _
                & JISYFDW(138, i) _
                & JISYFDW(139, i)

                ' Layout for type "05", again identical in columns and order to s2 and s4.
                s5 = JISYFDW(47, i) _
                & JISYFDW(77, i) _
                & JISYFDW(78, i) _
                & JISYFDW(79, i) _
                & JISYFDW(80, i) _
                & JISYFDW(81, i) _
                & JISYFDW(82, i) _
                & JISYFDW(83, i) _
                & JISYFDW(84, i) _
                & JISYFDW(85, i) _
                & JISYFDW(48, i) _
                & JISYFDW(86, i) _
                & JISYFDW(87, i) _
                & JISYFDW(88, i) _
                & JISYFDW(89, i) _
                & JISYFDW(90, i) _
                & JISYFDW(91, i) _
                & JISYFDW(92, i) _
                & JISYFDW(93, i) _
                & JISYFDW(94, i) _
                & JISYFDW(49, i) _
                & JISYFDW(95, i) _
                & JISYFDW(96, i) _
                & JISYFDW(97, i) _
                & JISYFDW(98, i) _
                & JISYFDW(99, i) _
                & JISYFDW(100, i) _
                & JISYFDW(101, i) _
                & JISYFDW(102, i) _
                & JISYFDW(103, i) _
                & JISYFDW(50, i) _
                & JISYFDW(104, i) _
                & JISYFDW(105, i) _
                & JISYFDW(106, i) _
                & JISYFDW(107, i) _
                & JISYFDW(108, i) _
                & JISYFDW(109, i) _
                & JISYFDW(110, i) _
                & JISYFDW(111, i) _
                & JISYFDW(112, i) _
                & JISYFDW(51, i) _
                & JISYFDW(113, i) _
                & JISYFDW(114, i) _
                & JISYFDW(115, i) _
                & JISYFDW(116, i) _
                & JISYFDW(117, i) _
                & JISYFDW(118, i) _
                & JISYFDW(119, i) _
                & JISYFDW(120, i) _
                & JISYFDW(121, i) _
                & JISYFDW(52, i) _
                & JISYFDW(122, i) _
                & JISYFDW(123, i) _
                & JISYFDW(124, i) _
                & JISYFDW(125, i) _
                & JISYFDW(126, i) _
                & JISYFDW(127, i) _
                & JISYFDW(128, i) _
                & JISYFDW(129, i) _
                & JISYFDW(130, i) _
                & JISYFDW(53, i) _
                & JISYFDW(131, i) _
                & JISYFDW(132, i) _
                & JISYFDW(133, i) _
                & JISYFDW(134, i) _
                & JISYFDW(135, i) _
                & JISYFDW(136, i) _
                & JISYFDW(137, i) _
                & JISYFDW(138, i) _
                & JISYFDW(139, i)

                ' Layout for type "06", identical in columns and order to s3: column 47 and then
                ' 77 to 109.
                s6 = JISYFDW(47, i) _
                & JISYFDW(77, i) _
                & JISYFDW(78, i) _
                & JISYFDW(79, i) _
                & JISYFDW(80, i) _
                & JISYFDW(81, i) _
                & JISYFDW(82, i) _
                & JISYFDW(83, i) _
                & JISYFDW(84, i) _
                & JISYFDW(85, i) _
                & JISYFDW(86, i) _
                & JISYFDW(87, i) _
                & JISYFDW(88, i) _
                & JISYFDW(89, i) _
                & JISYFDW(90, i) _
                & JISYFDW(91, i) _
                & JISYFDW(92, i) _
                & JISYFDW(93, i) _
                & JISYFDW(94, i) _
                & JISYFDW(95, i) _
                & JISYFDW(96, i) _
                & JISYFDW(97, i) _
                & JISYFDW(98, i) _
                & JISYFDW(99, i) _
                & JISYFDW(100, i) _
                & JISYFDW(101, i) _
                & JISYFDW(102, i) _
                & JISYFDW(103, i) _
                & JISYFDW(104, i) _
                & JISYFDW(105, i) _
                & JISYFDW(106, i) _
                & JISYFDW(107, i) _
                & JISYFDW(108, i) _
                & JISYFDW(109, i)

                ' Layout for type "07". It uses groups of eight instead of nine: column 47 and 77
                ' to 84, then each of columns 48 to 53 followed by the next eight columns, ending
                ' at column 132. s8, s10 and s11 are built from the same sequence.
                Dim s7 As String = JISYFDW(47, i) _
                & JISYFDW(77, i) _
                & JISYFDW(78, i) _
                & JISYFDW(79, i) _
                & JISYFDW(80, i) _
                & JISYFDW(81, i) _
                & JISYFDW(82, i) _
                & JISYFDW(83, i) _
                & JISYFDW(84, i) _
                & JISYFDW(48, i) _
                & JISYFDW(85, i) _
                & JISYFDW(86, i) _
                & JISYFDW(87, i) _
                & JISYFDW(88, i) _
                & JISYFDW(89, i) _
                & JISYFDW(90, i) _
                & JISYFDW(91, i) _
                & JISYFDW(92, i) _
                & JISYFDW(49, i) _
                & JISYFDW(93, i) _
                & JISYFDW(94, i) _
                & JISYFDW(95, i) _
                & JISYFDW(96, i) _
                & JISYFDW(97, i) _
                & JISYFDW(98, i) _
                & JISYFDW(99, i) _
                & JISYFDW(100, i) _
                & JISYFDW(50, i) _
                & JISYFDW(101, i) _
                & JISYFDW(102, i) _
                & JISYFDW(103, i) _
                & JISYFDW(104, i) _
                & JISYFDW(105, i) _
                & JISYFDW(106, i) _
                & JISYFDW(107, i) _
                & JISYFDW(108, i) _
                & JISYFDW(51, i) _
                & JISYFDW(109, i) _
                & JISYFDW(110, i) _
                & JISYFDW(111, i) _
                & JISYFDW(112, i) _
                & JISYFDW(113, i) _
                & JISYFDW(114, i) _
                & JISYFDW(115, i) _
                & JISYFDW(116, i) _
                & JISYFDW(52, i) _
                & JISYFDW(117, i) _
                & JISYFDW(118, i) _
                & JISYFDW(119, i) _
                & JISYFDW(120, i) _
                & JISYFDW(121, i) _
                & JISYFDW(122, i) _
                & JISYFDW(123, i) _
                & JISYFDW(124, i) _
                & JISYFDW(53, i) _
                & JISYFDW(125, i) _
                & JISYFDW(126, i) _
                & JISYFDW(127, i) _
                & JISYFDW(128, i) _
                & JISYFDW(129, i) _
                & JISYFDW(130, i) _
                & JISYFDW(131, i) _
                & JISYFDW(132, i)

                ' Layout for type "08", identical in columns and order to s7.
                Dim s8 As String = JISYFDW(47, i) _
                & JISYFDW(77, i) _
                & JISYFDW(78, i) _
                & JISYFDW(79, i) _
                & JISYFDW(80, i) _
                & JISYFDW(81, i) _
                & JISYFDW(82, i) _
                & JISYFDW(83, i) _
                & JISYFDW(84, i) _
                & JISYFDW(48, i) _
                & JISYFDW(85, i) _
                & JISYFDW(86, i) _
                & JISYFDW(87, i) _
                & JISYFDW(88, i) _
                & JISYFDW(89, i) _
                & JISYFDW(90, i) _
                & JISYFDW(91, i) _
                & JISYFDW(92, i) _
                & JISYFDW(49, i) _
                & JISYFDW(93, i) _
                & JISYFDW(94, i) _
                & JISYFDW(95, i) _
                & JISYFDW(96, i) _
                & JISYFDW(97, i) _
                & JISYFDW(98, i) _
                & JISYFDW(99, i) _
                & JISYFDW(100, i) _
                & JISYFDW(50, i) _
                & JISYFDW(101, i) _
                & JISYFDW(102, i) _
                & JISYFDW(103, i) _
                & JISYFDW(104, i) _
                & JISYFDW(105, i) _
                & JISYFDW(106, i) _
                & JISYFDW(107, i) _
                & JISYFDW(108, i) _
                & JISYFDW(51, i) _
                & JISYFDW(109, i) _
                & JISYFDW(110, i) _
                & JISYFDW(111, i) _
                & JISYFDW(112, i) _
                & JISYFDW(113, i) _
                & JISYFDW(114, i) _
                & JISYFDW(115, i) _
                & JISYFDW(116, i) _
                & JISYFDW(52, i) _
                & JISYFDW(117, i) _
                & JISYFDW(118, i) _
                & JISYFDW(119, i) _
                & JISYFDW(120, i) _
                & JISYFDW(121, i) _
                & JISYFDW(122, i) _
                & JISYFDW(123, i) _
                & JISYFDW(124, i) _
                & JISYFDW(53, i) _
                & JISYFDW(125, i) _
                & JISYFDW(126, i) _
                & JISYFDW(127, i) _
                & JISYFDW(128, i) _
                & JISYFDW(129, i) _
                & JISYFDW(130, i) _
                & JISYFDW(131, i) _
                & JISYFDW(132, i)

                ' Layout for type "09". It is column 47 followed by the straight run 77 to 91
                ' only. s12 is built from the same columns.
                Dim s9 As String = JISYFDW(47, i) _
                & JISYFDW(77, i) _
                & JISYFDW(78, i) _
                & JISYFDW(79, i) _
                & JISYFDW(80, i) _
                & JISYFDW(81, i) _
                & JISYFDW(82, i) _
                & JISYFDW(83, i) _
                & JISYFDW(84, i) _
                & JISYFDW(85, i) _
                & JISYFDW(86, i) _
                & JISYFDW(87, i) _
                & JISYFDW(88, i) _
                & JISYFDW(89, i) _
                & JISYFDW(90, i) _
                & JISYFDW(91, i)

                ' Layout for type "10", identical in columns and order to s7.
                Dim s10 As String = JISYFDW(47, i) _
                & JISYFDW(77, i) _
                & JISYFDW(78, i) _
                & JISYFDW(79, i) _
                & JISYFDW(80, i) _
                & JISYFDW(81, i) _
                & JISYFDW(82, i) _
                & JISYFDW(83, i) _
                & JISYFDW(84, i) _
                & JISYFDW(48, i) _
                & JISYFDW(85, i) _
                & JISYFDW(86, i) _
                & JISYFDW(87, i) _
                & JISYFDW(88, i) _
                & JISYFDW(89, i) _
                & JISYFDW(90, i) _
                & JISYFDW(91, i) _
                & JISYFDW(92, i) _
                & JISYFDW(49, i) _
                & JISYFDW(93, i) _
                & JISYFDW(94, i) _
                & JISYFDW(95, i) _
                & JISYFDW(96, i) _
                & JISYFDW(97, i) _
                & JISYFDW(98, i) _
                & JISYFDW(99, i) _
                & JISYFDW(100, i) _
                & JISYFDW(50, i) _
                & JISYFDW(101, i) _
                & JISYFDW(102, i) _
                & JISYFDW(103, i) _
                & JISYFDW(104, i) _
                & JISYFDW(105, i) _
                & JISYFDW(106, i) _
                & JISYFDW(107, i) _
                & JISYFDW(108, i) _
                & JISYFDW(51, i) _
                & JISYFDW(109, i) _
                & JISYFDW(110, i) _
                & JISYFDW(111, i) _
                & JISYFDW(112, i) _
                & JISYFDW(113, i) _
                & JISYFDW(114, i) _
                & JISYFDW(115, i) _
                & JISYFDW(116, i) _
                & JISYFDW(52, i) _
                & JISYFDW(117, i) _
                & JISYFDW(118, i) _
                & JISYFDW(119, i) _
                & JISYFDW(120, i) _
                & JISYFDW(121, i) _
                & JISYFDW(122, i) _
                & JISYFDW(123, i) _
                & JISYFDW(124, i) _
                & JISYFDW(53, i) _
                & JISYFDW(125, i) _
                & JISYFDW(126, i) _
                & JISYFDW(127, i) _
                & JISYFDW(128, i) _
                & JISYFDW(129, i) _
                & JISYFDW(130, i) _
                & JISYFDW(131, i) _
                & JISYFDW(132, i)

                ' Layout for type "11", identical in columns and order to s7.
                Dim s11 As String = JISYFDW(47, i) _
                & JISYFDW(77, i) _
                & JISYFDW(78, i) _
                & JISYFDW(79, i) _
                & JISYFDW(80, i) _
                & JISYFDW(81, i) _
                & JISYFDW(82, i) _
                & JISYFDW(83, i) _
                & JISYFDW(84, i) _
                & JISYFDW(48, i) _
                & JISYFDW(85, i) _
                & JISYFDW(86, i) _
                & JISYFDW(87, i) _
                & JISYFDW(88, i) _
                & JISYFDW(89, i) _
                & JISYFDW(90, i) _
                & JISYFDW(91, i) _
                & JISYFDW(92, i) _
                & JISYFDW(49, i) _
                & JISYFDW(93, i) _
                & JISYFDW(94, i) _
                & JISYFDW(95, i) _
                & JISYFDW(96, i) _
                & JISYFDW(97, i) _
                & JISYFDW(98, i) _
                & JISYFDW(99, i) _
                & JISYFDW(100, i) _
                & JISYFDW(50, i) _
                & JISYFDW(101, i) _
                & JISYFDW(102, i) _
                & JISYFDW(103, i) _
                & JISYFDW(104, i) _
                & JISYFDW(105, i) _
                & JISYFDW(106, i) _
                & JISYFDW(107, i) _
                & JISYFDW(108, i) _
                & JISYFDW(51, i) _
                & JISYFDW(109, i) _
                & JISYFDW(110, i) _
                & JISYFDW(111, i) _
                & JISYFDW(112, i) _
                & JISYFDW(113, i) _
                & JISYFDW(114, i) _
                & JISYFDW(115, i) _
                & JISYFDW(116, i) _
                & JISYFDW(52, i) _
                & JISYFDW(117, i) _
                & JISYFDW(118, i) _
                & JISYFDW(119, i) _
                & JISYFDW(120, i) _
                & JISYFDW(121, i) _
                & JISYFDW(122, i) _
                & JISYFDW(123, i) _
                & JISYFDW(124, i) _
                & JISYFDW(53, i) _
                & JISYFDW(125, i) _
                & JISYFDW(126, i) _
                & JISYFDW(127, i) _
                & JISYFDW(128, i) _
                & JISYFDW(129, i) _
                & JISYFDW(130, i) _
                & JISYFDW(131, i) _
                & JISYFDW(132, i)

                ' Layout for type "12", identical in columns and order to s9.
                Dim s12 As String = JISYFDW(47, i) _
                & JISYFDW(77, i) _
                & JISYFDW(78, i) _
                & JISYFDW(79, i) _
                & JISYFDW(80, i) _
                & JISYFDW(81, i) _
                & JISYFDW(82, i) _
                & JISYFDW(83, i) _
                & JISYFDW(84, i) _
                & JISYFDW(85, i) _
                & JISYFDW(86, i) _
                & JISYFDW(87, i) _
                & JISYFDW(88, i) _
                & JISYFDW(89, i) _
                & JISYFDW(90, i) _
                & JISYFDW(91, i)

                ' Layout for type "13", holding only columns 47 and 77, so it is nearly all
                ' padding once extended.
                Dim s13 As String = JISYFDW(47, i) _
                & JISYFDW(77, i)

                ' Each layout is right-padded with spaces to at least 924 characters so that
                ' bodies of every type line up to one width after the header. A body already
                ' longer than 924 is kept whole, not cut. For example, an s13 of 20 characters
                ' gets 904 spaces. All thirteen layouts are built and padded for every row,
                ' although only one is written.
                If s1.Length < 924 Then
                    s1 = s1 & New String(" ", 924 - s1.Length)
                End If
                If s2.Length < 924 Then
                    s2 = s2 & New String(" ", 924 - s2.Length)
                End If
                If s3.Length < 924 Then
                    s3 = s3 & New String(" ", 924 - s3.Length)
                End If
                If s4.Length < 924 Then
                    s4 = s4 & New String(" ", 924 - s4.Length)
                End If
                If s5.Length < 924 Then
                    s5 = s5 & New String(" ", 924 - s5.Length)
                End If
                If s6.Length < 924 Then
                    s6 = s6 & New String(" ", 924 - s6.Length)
                End If
                If s7.Length < 924 Then
                    s7 = s7 & New String(" ", 924 - s7.Length)
                End If
                If s8.Length < 924 Then
                    s8 = s8 & New String(" ", 924 - s8.Length)
                End If
                If s9.Length < 924 Then
                    s9 = s9 & New String(" ", 924 - s9.Length)
                End If
                If s10.Length < 924 Then
                    s10 = s10 & New String(" ", 924 - s10.Length)
                End If
                If s11.Length < 924 Then
                    s11 = s11 & New String(" ", 924 - s11.Length)
                End If
                If s12.Length < 924 Then
                    s12 = s12 & New String(" ", 924 - s12.Length)
                End If
                If s13.Length < 924 Then
                    s13 = s13 & New String(" ", 924 - s13.Length)
                End If

                ' Despite its name, this variable holds the output text line for the current row,
                ' not a query. It is reset here so that nothing from the previous row carries
                ' over.
                sSqlString = ""

                ' The header fields are concatenated without separators, so their widths come only
                ' from the values themselves. The order is column 0, column 1, the three-digit
                ' code, column 3, column 4 and column 5.
                sSqlString = sSqlString & JISYFDW(0, i)
                sSqlString = sSqlString & JISYFDW(1, i)
                ' Val turns the code into a number and the "000" format zero-pads it to at least
                ' three digits. For example, "5" becomes "005" and "57" becomes "057", while
                ' "1234" stays four digits. Text with no leading digits, or an empty code, becomes
                ' "000".
                sSqlString = sSqlString & Val(SHOHCD).ToString("000")
                sSqlString = sSqlString & JISYFDW(3, i)
                sSqlString = sSqlString & JISYFDW(4, i)
                sSqlString = sSqlString & JISYFDW(5, i)
                ' A fixed run of 84 spaces sits between the header and the body.
                sSqlString = sSqlString & New String(" ", 84)
                ' Column 3 must match "01" to "13" exactly, including the leading zero, to select
                ' a body. Any other value, such as "1" or "14", selects an empty string, so that
                ' row's line carries only the header, the 84 spaces and the line break.
                sSqlString = sSqlString & If(JISYFDW(3, i) = "01", s1,
                                                            If(JISYFDW(3, i) = "02", s2,
                                                            If(JISYFDW(3, i) = "03", s3,
                                                            If(JISYFDW(3, i) = "04", s4,
                                                            If(JISYFDW(3, i) = "05", s5,
                                                            If(JISYFDW(3, i) = "06", s6,
                                                            If(JISYFDW(3, i) = "07", s7,
                                                            If(JISYFDW(3, i) = "08", s8,
                                                            If(JISYFDW(3, i) = "09", s9,
                                                            If(JISYFDW(3, i) = "10", s10,
                                                            If(JISYFDW(3, i) = "11", s11,
                                                            If(JISYFDW(3, i) = "12", s12,
                                                            If(JISYFDW(3, i) = "13", s13,
                                                            "")))))))))))))
                ' Lines are later written with Write, not WriteLine, so the CRLF terminator has to
                ' be part of each stored string.
                sSqlString = sSqlString & vbCrLf

                ' Each array grows by one element per row and keeps its earlier entries. keys0,
                ' keys4 and keys5 get no value in this loop, so their new elements stay Nothing
                ' until the key-building loop below.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' keys1 to keys3 store the parts of the sort key. keys2 stores the same
                ' zero-padded code that went into the header, so lines sort by the code as
                ' printed.
                keys1(i) = JISYFDW(1, i)
                keys2(i) = Val(SHOHCD).ToString("000")
                keys3(i) = JISYFDW(3, i)
                ' ary(i) and the key parts at index i all describe the same row, and the sort
                ' below keeps them paired.
                ary(i) = sSqlString
            Next
            ' sort
            For i As Integer = 0 To OUTCNT
                ' The composite key is column 1, then the three-digit code, then the record type
                ' from column 3. keys4 and keys5 add nothing because they are Nothing or empty.
                ' For example, column 1 "27", code "005" and type "02" give "2700502". Because
                ' keys compare as strings, column 1 values of unequal width sort character by
                ' character, so a row starting "10" comes before one starting "9".
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next
            ' This overload reorders ary to follow the sorted order of keys0. Strings are compared
            ' with the default comparer, which follows the current culture. The sort is not
            ' stable, so rows with equal keys may appear in any relative order.
            Array.Sort(keys0, ary)
            For i As Integer = 0 To OUTCNT
                ' Every line built above ends with CRLF, so the sorted lines are written back to
                ' back and each one stays on its own line in the file.
                If ary(i) <> "" Then sw.Write(ary(i))
            Next
            ' Closing here flushes the buffered text to disk before the function reports success.
            ' The later Dispose call in the Finally block then has nothing left to do on this
            ' path.
            sw.Close()
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the function name. Because the Finally block still runs, a file that was partly
            ' written when the failure happened stays on disk unless OUTCNT is -1.
            Throw New Exception("DJOY07011F14 " & ex.Message, ex)
        Finally
            ' On the failure path this is the only place the writer is released, which frees the
            ' file handle before any attempt to delete the file.
            If sw IsNot Nothing Then sw.Dispose()
            ' With no rows, the file holds nothing, so it is removed and JISCNT is left unchanged.
            ' Because this runs in the Finally block, the Else branch adds to JISCNT even when the
            ' Try block has thrown.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                ' This adds OUTCNT + 1, the row count. For example, five rows written
                ' (OUTCNT = 4) add 5.
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try
        ' This line is reached only when no exception left the Try block, so True means the file
        ' was fully written and closed.
        DJOY07011F14 = True
    End Function
End Class
