' Writes a fixed-layout Shift_JIS text file with one CRLF-terminated line per record in the
' two-dimensional array JISYFDW, for records 0 through OUTCNT. For each record, the insurer code
' is replaced by an older code found through Refer when one exists. The record type in field 3
' then picks which of twelve field orderings fills the body. Lines are gathered in ary beside sort
' keys built in keys0 to keys5, sorted together by key and written in that order. The caller must
' fill JISYFDW and OUTCNT first; afterwards JISCNT grows by the record count, or the file is
' removed when there were no records.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The False assigned below is never what a caller gets back: the method either reaches the
    ''' final True or throws from the Catch. Field indices 0 to 140 of JISYFDW are read for every
    ''' record, so each record must have at least that many fields.
    ''' </summary>
    Public Function DJOY07011FZ13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim stw As StreamWriter = Nothing
        Dim dr As OdbcDataReader = Nothing

        Dim sfm As String = ""
        Dim j As Integer
        ' The key and line arrays live outside this method, so they are cut back to one empty
        ' element here; without this, entries from an earlier call could survive into this call's
        ' sort. The loop below regrows them with ReDim Preserve.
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
        DJOY07011FZ13 = False
        Try
            ' Code page 932 is Shift_JIS. Passing False for append overwrites any existing file at
            ' gPATH, and the file is created here even when no record follows.
            Dim sjis As Encoding = Encoding.GetEncoding(932)
            stw = New StreamWriter(gPATH, False, sjis)

            ' zz runs from 0 to OUTCNT inclusive, so OUTCNT is the last index rather than a count;
            ' with OUTCNT = -1 the body never runs.
            For zz = 0 To OUTCNT
                ' The filter is built by plain concatenation of field 2 as HCD and field 1 as TCD,
                ' so those fields must already be in a form the query accepts as written.
                Dim wHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, zz) & " and TCD=" & JISYFDW(1, zz))
                ' A result of "0" counts as no old code, the same as an empty result.
                If wHCD = "0" Then wHCD = ""
                ' Example: an OLDHCD of "45" gives sHCD "45", while "0" or "" falls back to field
                ' 2 of the record.
                Dim sHCD As String = If(wHCD <> "", wHCD, JISYFDW(2, zz))

                Dim b As String
                ' Body for type "01": field 140 first, then exactly the sequence used by c001.
                b = JISYFDW(140, zz) & JISYFDW(47, zz) & JISYFDW(77, zz) & JISYFDW(78, zz) & JISYFDW(79, zz) & JISYFDW(80, zz) & JISYFDW(81, zz) & JISYFDW(82, zz) & JISYFDW(83, zz) & JISYFDW(84, zz) & JISYFDW(85, zz) & JISYFDW(48, zz) & JISYFDW(86, zz) & JISYFDW(87, zz) & JISYFDW(88, zz) & JISYFDW(89, zz) & JISYFDW(90, zz) & JISYFDW(91, zz) & JISYFDW(92, zz) & JISYFDW(93, zz) & JISYFDW(94, zz) & JISYFDW(49, zz) & JISYFDW(95, zz) & JISYFDW(96, zz) & JISYFDW(97, zz) & JISYFDW(98, zz) & JISYFDW(99, zz) & JISYFDW(100, zz) & JISYFDW(101, zz) & JISYFDW(102, zz) & JISYFDW(103, zz) & JISYFDW(50, zz) & JISYFDW(104, zz) & JISYFDW(105, zz) & JISYFDW(106, zz) & JISYFDW(107, zz) & JISYFDW(108, zz) & JISYFDW(109, zz) & JISYFDW(110, zz) & JISYFDW(111, zz) & JISYFDW(112, zz) & JISYFDW(51, zz) & JISYFDW(113, zz) & JISYFDW(114, zz) & JISYFDW(115, zz) & JISYFDW(116, zz) & JISYFDW(117, zz) & JISYFDW(118, zz) & JISYFDW(119, zz) & JISYFDW(120, zz) & JISYFDW(121, zz) & JISYFDW(52, zz) & JISYFDW(122, zz) & JISYFDW(123, zz) & JISYFDW(124, zz) & JISYFDW(125, zz) & JISYFDW(126, zz) & JISYFDW(127, zz) & JISYFDW(128, zz) & JISYFDW(129, zz) & JISYFDW(130, zz) & JISYFDW(53, zz) & JISYFDW(131, zz) & JISYFDW(132, zz) & JISYFDW(133, zz) & JISYFDW(134, zz) & JISYFDW(135, zz) & JISYFDW(136, zz) & JISYFDW(137, zz) & JISYFDW(138, zz) & JISYFDW(139, zz)

                Dim c001 As String
                ' c001, c003 and c004 join the same fields in the same order: each of fields 47 to
                ' 53 is followed by a run of nine fields counting up from 77, so the body ends at
                ' field 139.
                c001 = JISYFDW(47, zz) & JISYFDW(77, zz) & JISYFDW(78, zz) & JISYFDW(79, zz) & JISYFDW(80, zz) & JISYFDW(81, zz) & JISYFDW(82, zz) & JISYFDW(83, zz) & JISYFDW(84, zz) & JISYFDW(85, zz) & JISYFDW(48, zz) & JISYFDW(86, zz) & JISYFDW(87, zz) & JISYFDW(88, zz) & JISYFDW(89, zz) & JISYFDW(90, zz) & JISYFDW(91, zz) & JISYFDW(92, zz) & JISYFDW(93, zz) & JISYFDW(94, zz) & JISYFDW(49, zz) & JISYFDW(95, zz) & JISYFDW(96, zz) & JISYFDW(97, zz) & JISYFDW(98, zz) & JISYFDW(99, zz) & JISYFDW(100, zz) & JISYFDW(101, zz) & JISYFDW(102, zz) & JISYFDW(103, zz) & JISYFDW(50, zz) & JISYFDW(104, zz) & JISYFDW(105, zz) & JISYFDW(106, zz) & JISYFDW(107, zz) & JISYFDW(108, zz) & JISYFDW(109, zz) & JISYFDW(110, zz) & JISYFDW(111, zz) & JISYFDW(112, zz) & JISYFDW(51, zz) & JISYFDW(113, zz) & JISYFDW(114, zz) & JISYFDW(115, zz) & JISYFDW(116, zz) & JISYFDW(117, zz) & JISYFDW(118, zz) & JISYFDW(119, zz) & JISYFDW(120, zz) & JISYFDW(121, zz) & JISYFDW(52, zz) & JISYFDW(122, zz) & JISYFDW(123, zz) & JISYFDW(124, zz) & JISYFDW(125, zz) & JISYFDW(126, zz) & JISYFDW(127, zz) & JISYFDW(128, zz) & JISYFDW(129, zz) & JISYFDW(130, zz) & JISYFDW(53, zz) & JISYFDW(131, zz) & JISYFDW(132, zz) & JISYFDW(133, zz) & JISYFDW(134, zz) & JISYFDW(135, zz) & JISYFDW(136, zz) & JISYFDW(137, zz) & JISYFDW(138, zz) & JISYFDW(139, zz)

                Dim c002 As String
                ' c002 and c005 hold only field 47 followed by fields 77 to 109 in sequence,
                ' leaving out fields 48 to 53.
                c002 = JISYFDW(47, zz) & JISYFDW(77, zz) & JISYFDW(78, zz) & JISYFDW(79, zz) & JISYFDW(80, zz) & JISYFDW(81, zz) & JISYFDW(82, zz) & JISYFDW(83, zz) & JISYFDW(84, zz) & JISYFDW(85, zz) & JISYFDW(86, zz) & JISYFDW(87, zz) & JISYFDW(88, zz) & JISYFDW(89, zz) & JISYFDW(90, zz) & JISYFDW(91, zz) & JISYFDW(92, zz) & JISYFDW(93, zz) & JISYFDW(94, zz) & JISYFDW(95, zz) & JISYFDW(96, zz) & JISYFDW(97, zz) & JISYFDW(98, zz) & JISYFDW(99, zz) & JISYFDW(100, zz) & JISYFDW(101, zz) & JISYFDW(102, zz) & JISYFDW(103, zz) & JISYFDW(104, zz) & JISYFDW(105, zz) & JISYFDW(106, zz) & JISYFDW(107, zz) & JISYFDW(108, zz) & JISYFDW(109, zz)

                Dim c003 As String
                c003 = JISYFDW(47, zz) & JISYFDW(77, zz) & JISYFDW(78, zz) & JISYFDW(79, zz) & JISYFDW(80, zz) & JISYFDW(81, zz) & JISYFDW(82, zz) & JISYFDW(83, zz) & JISYFDW(84, zz) & JISYFDW(85, zz) & JISYFDW(48, zz) & JISYFDW(86, zz) & JISYFDW(87, zz) & JISYFDW(88, zz) & JISYFDW(89, zz) & JISYFDW(90, zz) & JISYFDW(91, zz) & JISYFDW(92, zz) & JISYFDW(93, zz) & JISYFDW(94, zz) & JISYFDW(49, zz) & JISYFDW(95, zz) & JISYFDW(96, zz) & JISYFDW(97, zz) & JISYFDW(98, zz) & JISYFDW(99, zz) & JISYFDW(100, zz) & JISYFDW(101, zz) & JISYFDW(102, zz) & JISYFDW(103, zz) & JISYFDW(50, zz) & JISYFDW(104, zz) & JISYFDW(105, zz) & JISYFDW(106, zz) & JISYFDW(107, zz) & JISYFDW(108, zz) & JISYFDW(109, zz) & JISYFDW(110, zz) & JISYFDW(111, zz) & JISYFDW(112, zz) & JISYFDW(51, zz) & JISYFDW(113, zz) & JISYFDW(114, zz) & JISYFDW(115, zz) & JISYFDW(116, zz) & JISYFDW(117, zz) & JISYFDW(118, zz) & JISYFDW(119, zz) & JISYFDW(120, zz) & JISYFDW(121, zz) & JISYFDW(52, zz) & JISYFDW(122, zz) & JISYFDW(123, zz) & JISYFDW(124, zz) & JISYFDW(125, zz) & JISYFDW(126, zz) & JISYFDW(127, zz) & JISYFDW(128, zz) & JISYFDW(129, zz) & JISYFDW(130, zz) & JISYFDW(53, zz) & JISYFDW(131, zz) & JISYFDW(132, zz) & JISYFDW(133, zz) & JISYFDW(134, zz) & JISYFDW(135, zz) & JISYFDW(136, zz) & JISYFDW(137, zz) & JISYFDW(138, zz) & JISYFDW(139, zz)

                Dim c004 As String
                c004 = JISYFDW(47, zz) & JISYFDW(77, zz) & JISYFDW(78, zz) & JISYFDW(79, zz) & JISYFDW(80, zz) & JISYFDW(81, zz) & JISYFDW(82, zz) & JISYFDW(83, zz) & JISYFDW(84, zz) & JISYFDW(85, zz) & JISYFDW(48, zz) & JISYFDW(86, zz) & JISYFDW(87, zz) & JISYFDW(88, zz) & JISYFDW(89, zz) & JISYFDW(90, zz) & JISYFDW(91, zz) & JISYFDW(92, zz) & JISYFDW(93, zz) & JISYFDW(94, zz) & JISYFDW(49, zz) & JISYFDW(95, zz) & JISYFDW(96, zz) & JISYFDW(97, zz) & JISYFDW(98, zz) & JISYFDW(99, zz) & JISYFDW(100, zz) & JISYFDW(101, zz) & JISYFDW(102, zz) & JISYFDW(103, zz) & JISYFDW(50, zz) & JISYFDW(104, zz) & JISYFDW(105, zz) & JISYFDW(106, zz) & JISYFDW(107, zz) & JISYFDW(108, zz) & JISYFDW(109, zz) & JISYFDW(110, zz) & JISYFDW(111, zz) & JISYFDW(112, zz) & JISYFDW(51, zz) & JISYFDW(113, zz) & JISYFDW(114, zz) & JISYFDW(115, zz) & JISYFDW(116, zz) & JISYFDW(117, zz) & JISYFDW(118, zz) & JISYFDW(119, zz) & JISYFDW(120, zz) & JISYFDW(121, zz) & JISYFDW(52, zz) & JISYFDW(122, zz) & JISYFDW(123, zz) & JISYFDW(124, zz) & JISYFDW(125, zz) & JISYFDW(126, zz) & JISYFDW(127, zz) & JISYFDW(128, zz) & JISYFDW(129, zz) & JISYFDW(130, zz) & JISYFDW(53, zz) & JISYFDW(131, zz) & JISYFDW(132, zz) & JISYFDW(133, zz) & JISYFDW(134, zz) & JISYFDW(135, zz) & JISYFDW(136, zz) & JISYFDW(137, zz) & JISYFDW(138, zz) & JISYFDW(139, zz)

                Dim c005 As String
                c005 = JISYFDW(47, zz) & JISYFDW(77, zz) & JISYFDW(78, zz) & JISYFDW(79, zz) & JISYFDW(80, zz) & JISYFDW(81, zz) & JISYFDW(82, zz) & JISYFDW(83, zz) & JISYFDW(84, zz) & JISYFDW(85, zz) & JISYFDW(86, zz) & JISYFDW(87, zz) & JISYFDW(88, zz) & JISYFDW(89, zz) & JISYFDW(90, zz) & JISYFDW(91, zz) & JISYFDW(92, zz) & JISYFDW(93, zz) & JISYFDW(94, zz) & JISYFDW(95, zz) & JISYFDW(96, zz) & JISYFDW(97, zz) & JISYFDW(98, zz) & JISYFDW(99, zz) & JISYFDW(100, zz) & JISYFDW(101, zz) & JISYFDW(102, zz) & JISYFDW(103, zz) & JISYFDW(104, zz) & JISYFDW(105, zz) & JISYFDW(106, zz) & JISYFDW(107, zz) & JISYFDW(108, zz) & JISYFDW(109, zz)

                Dim c006 As String
                ' c006, c007, c009 and c010 put fields 47 to 53 before runs of eight instead of
                ' nine (77 to 84, then 48, then 85 to 92, and so on), so they end at field 132.
                c006 = JISYFDW(47, zz) & JISYFDW(77, zz) & JISYFDW(78, zz) & JISYFDW(79, zz) & JISYFDW(80, zz) & JISYFDW(81, zz) & JISYFDW(82, zz) & JISYFDW(83, zz) & JISYFDW(84, zz) & JISYFDW(48, zz) & JISYFDW(85, zz) & JISYFDW(86, zz) & JISYFDW(87, zz) & JISYFDW(88, zz) & JISYFDW(89, zz) & JISYFDW(90, zz) & JISYFDW(91, zz) & JISYFDW(92, zz) & JISYFDW(49, zz) & JISYFDW(93, zz) & JISYFDW(94, zz) & JISYFDW(95, zz) & JISYFDW(96, zz) & JISYFDW(97, zz) & JISYFDW(98, zz) & JISYFDW(99, zz) & JISYFDW(100, zz) & JISYFDW(50, zz) & JISYFDW(101, zz) & JISYFDW(102, zz) & JISYFDW(103, zz) & JISYFDW(104, zz) & JISYFDW(105, zz) & JISYFDW(106, zz) & JISYFDW(107, zz) & JISYFDW(108, zz) & JISYFDW(51, zz) & JISYFDW(109, zz) & JISYFDW(110, zz) & JISYFDW(111, zz) & JISYFDW(112, zz) & JISYFDW(113, zz) & JISYFDW(114, zz) & JISYFDW(115, zz) & JISYFDW(116, zz) & JISYFDW(52, zz) & JISYFDW(117, zz) & JISYFDW(118, zz) & JISYFDW(119, zz) & JISYFDW(120, zz) & JISYFDW(121, zz) & JISYFDW(122, zz) & JISYFDW(123, zz) & JISYFDW(124, zz) & JISYFDW(53, zz) & JISYFDW(125, zz) & JISYFDW(126, zz) & JISYFDW(127, zz) & JISYFDW(128, zz) & JISYFDW(129, zz) & JISYFDW(130, zz) & JISYFDW(131, zz) & JISYFDW(132, zz)

                Dim c007 As String
                c007 = JISYFDW(47, zz) & JISYFDW(77, zz) & JISYFDW(78, zz) & JISYFDW(79, zz) & JISYFDW(80, zz) & JISYFDW(81, zz) & JISYFDW(82, zz) & JISYFDW(83, zz) & JISYFDW(84, zz) & JISYFDW(48, zz) & JISYFDW(85, zz) & JISYFDW(86, zz) & JISYFDW(87, zz) & JISYFDW(88, zz) & JISYFDW(89, zz) & JISYFDW(90, zz) & JISYFDW(91, zz) & JISYFDW(92, zz) & JISYFDW(49, zz) & JISYFDW(93, zz) & JISYFDW(94, zz) & JISYFDW(95, zz) & JISYFDW(96, zz) & JISYFDW(97, zz) & JISYFDW(98, zz) & JISYFDW(99, zz) & JISYFDW(100, zz) & JISYFDW(50, zz) & JISYFDW(101, zz) & JISYFDW(102, zz) & JISYFDW(103, zz) & JISYFDW(104, zz) & JISYFDW(105, zz) & JISYFDW(106, zz) & JISYFDW(107, zz) & JISYFDW(108, zz) & JISYFDW(51, zz) & JISYFDW(109, zz) & JISYFDW(110, zz) & JISYFDW(111, zz) & JISYFDW(112, zz) & JISYFDW(113, zz) & JISYFDW(114, zz) & JISYFDW(115, zz) & JISYFDW(116, zz) & JISYFDW(52, zz) & JISYFDW(117, zz) & JISYFDW(118, zz) & JISYFDW(119, zz) & JISYFDW(120, zz) & JISYFDW(121, zz) & JISYFDW(122, zz) & JISYFDW(123, zz) & JISYFDW(124, zz) & JISYFDW(53, zz) & JISYFDW(125, zz) & JISYFDW(126, zz) & JISYFDW(127, zz) & JISYFDW(128, zz) & JISYFDW(129, zz) & JISYFDW(130, zz) & JISYFDW(131, zz) & JISYFDW(132, zz)

                Dim c008 As String
                ' c008 and c011 hold just field 47 followed by fields 77 to 91.
                c008 = JISYFDW(47, zz) & JISYFDW(77, zz) & JISYFDW(78, zz) & JISYFDW(79, zz) & JISYFDW(80, zz) & JISYFDW(81, zz) & JISYFDW(82, zz) & JISYFDW(83, zz) & JISYFDW(84, zz) & JISYFDW(85, zz) & JISYFDW(86, zz) & JISYFDW(87, zz) & JISYFDW(88, zz) & JISYFDW(89, zz) & JISYFDW(90, zz) & JISYFDW(91, zz)

                Dim c009 As String
                c009 = JISYFDW(47, zz) & JISYFDW(77, zz) & JISYFDW(78, zz) & JISYFDW(79, zz) & JISYFDW(80, zz) & JISYFDW(81, zz) & JISYFDW(82, zz) & JISYFDW(83, zz) & JISYFDW(84, zz) & JISYFDW(48, zz) & JISYFDW(85, zz) & JISYFDW(86, zz) & JISYFDW(87, zz) & JISYFDW(88, zz) & JISYFDW(89, zz) & JISYFDW(90, zz) & JISYFDW(91, zz) & JISYFDW(92, zz) & JISYFDW(49, zz) & JISYFDW(93, zz) & JISYFDW(94, zz) & JISYFDW(95, zz) & JISYFDW(96, zz) & JISYFDW(97, zz) & JISYFDW(98, zz) & JISYFDW(99, zz) & JISYFDW(100, zz) & JISYFDW(50, zz) & JISYFDW(101, zz) & JISYFDW(102, zz) & JISYFDW(103, zz) & JISYFDW(104, zz) & JISYFDW(105, zz) & JISYFDW(106, zz) & JISYFDW(107, zz) & JISYFDW(108, zz) & JISYFDW(51, zz) & JISYFDW(109, zz) & JISYFDW(110, zz) & JISYFDW(111, zz) & JISYFDW(112, zz) & JISYFDW(113, zz) & JISYFDW(114, zz) & JISYFDW(115, zz) & JISYFDW(116, zz) & JISYFDW(52, zz) & JISYFDW(117, zz) & JISYFDW(118, zz) & JISYFDW(119, zz) & JISYFDW(120, zz) & JISYFDW(121, zz) & JISYFDW(122, zz) & JISYFDW(123, zz) & JISYFDW(124, zz) & JISYFDW(53, zz) & JISYFDW(125, zz) & JISYFDW(126, zz) & JISYFDW(127, zz) & JISYFDW(128, zz) & JISYFDW(129, zz) & JISYFDW(130, zz) & JISYFDW(131, zz) & JISYFDW(132, zz)

                Dim c010 As String
                c010 = JISYFDW(47, zz) & JISYFDW(77, zz) & JISYFDW(78, zz) & JISYFDW(79, zz) & JISYFDW(80, zz) & JISYFDW(81, zz) & JISYFDW(82, zz) & JISYFDW(83, zz) & JISYFDW(84, zz) & JISYFDW(48, zz) & JISYFDW(85, zz) & JISYFDW(86, zz) & JISYFDW(87, zz) & JISYFDW(88, zz) & JISYFDW(89, zz) & JISYFDW(90, zz) & JISYFDW(91, zz) & JISYFDW(92, zz) & JISYFDW(49, zz) & JISYFDW(93, zz) & JISYFDW(94, zz) & JISYFDW(95, zz) & JISYFDW(96, zz) & JISYFDW(97, zz) & JISYFDW(98, zz) & JISYFDW(99, zz) & JISYFDW(100, zz) & JISYFDW(50, zz) & JISYFDW(101, zz) & JISYFDW(102, zz) & JISYFDW(103, zz) & JISYFDW(104, zz) & JISYFDW(105, zz) & JISYFDW(106, zz) & JISYFDW(107, zz) & JISYFDW(108, zz) & JISYFDW(51, zz) & JISYFDW(109, zz) & JISYFDW(110, zz) & JISYFDW(111, zz) & JISYFDW(112, zz) & JISYFDW(113, zz) & JISYFDW(114, zz) & JISYFDW(115, zz) & JISYFDW(116, zz) & JISYFDW(52, zz) & JISYFDW(117, zz) & JISYFDW(118, zz) & JISYFDW(119, zz) & JISYFDW(120, zz) & JISYFDW(121, zz) & JISYFDW(122, zz) & JISYFDW(123, zz) & JISYFDW(124, zz) & JISYFDW(53, zz) & JISYFDW(125, zz) & JISYFDW(126, zz) & JISYFDW(127, zz) & JISYFDW(128, zz) & JISYFDW(129, zz) & JISYFDW(130, zz) & JISYFDW(131, zz) & JISYFDW(132, zz)

                Dim c011 As String
                c011 = JISYFDW(47, zz) & JISYFDW(77, zz) & JISYFDW(78, zz) & JISYFDW(79, zz) & JISYFDW(80, zz) & JISYFDW(81, zz) & JISYFDW(82, zz) & JISYFDW(83, zz) & JISYFDW(84, zz) & JISYFDW(85, zz) & JISYFDW(86, zz) & JISYFDW(87, zz) & JISYFDW(88, zz) & JISYFDW(89, zz) & JISYFDW(90, zz) & JISYFDW(91, zz)

                ' Each body is padded with spaces to 924 characters but never cut, so a body
                ' already longer than 924 makes a longer line. Example: a 900-character c002 gets
                ' 24 spaces added.
                If b.Length < 924 Then b = b & New String(" ", 924 - b.Length)
                If c001.Length < 924 Then c001 = c001 & New String(" ", 924 - c001.Length)
                If c002.Length < 924 Then c002 = c002 & New String(" ", 924 - c002.Length)
                If c003.Length < 924 Then c003 = c003 & New String(" ", 924 - c003.Length)
                If c004.Length < 924 Then c004 = c004 & New String(" ", 924 - c004.Length)
                If c005.Length < 924 Then c005 = c005 & New String(" ", 924 - c005.Length)
                If c006.Length < 924 Then c006 = c006 & New String(" ", 924 - c006.Length)
                If c007.Length < 924 Then c007 = c007 & New String(" ", 924 - c007.Length)
                If c008.Length < 924 Then c008 = c008 & New String(" ", 924 - c008.Length)
                If c009.Length < 924 Then c009 = c009 & New String(" ", 924 - c009.Length)
                If c010.Length < 924 Then c010 = c010 & New String(" ", 924 - c010.Length)
                If c011.Length < 924 Then c011 = c011 & New String(" ", 924 - c011.Length)
                sfm = ""
                ' Line layout: field 0, field 1, the three-digit insurer code, fields 3 to 5, 84
                ' spaces, the 924-character body chosen by field 3, then CRLF.
                sfm = sfm & JISYFDW(0, zz)
                sfm = sfm & JISYFDW(1, zz)
                ' Val reads the leading number of sHCD as a Double, and "000" zero-pads to at
                ' least three digits. For example, "7" gives "007", a non-numeric code gives
                ' "000", 12.6 rounds to "013" and 1234 stays "1234".
                sfm = sfm & Val(sHCD).ToString("000")
                sfm = sfm & JISYFDW(3, zz)
                sfm = sfm & JISYFDW(4, zz)
                sfm = sfm & JISYFDW(5, zz)
                sfm = sfm & New String(" ", 84)
                ' Field 3 must match "01" to "12" exactly, leading zero included. Any other value,
                ' such as "1" or "13", leaves the body empty, so the line stops after the 84
                ' spaces.
                sfm = sfm & CStr(If(JISYFDW(3, zz) = "01", b, If(JISYFDW(3, zz) = "02", c001, If(JISYFDW(3, zz) = "03", c002, If(JISYFDW(3, zz) = "04", c003, If(JISYFDW(3, zz) = "05", c004, If(JISYFDW(3, zz) = "06", c005, If(JISYFDW(3, zz) = "07", c006, If(JISYFDW(3, zz) = "08", c007, If(JISYFDW(3, zz) = "09", c008, If(JISYFDW(3, zz) = "10", c009, If(JISYFDW(3, zz) = "11", c010, If(JISYFDW(3, zz) = "12", c011, "")))))))))))))
                sfm = sfm & vbCrLf
                ' Growing each array to index zz on every pass keeps them exactly OUTCNT + 1 long.
                ' The new slots of keys0, keys4 and keys5 stay Nothing, which the & concatenation
                ' below treats as empty text.
                ReDim Preserve keys0(zz)
                ReDim Preserve keys1(zz)
                ReDim Preserve keys2(zz)
                ReDim Preserve keys3(zz)
                ReDim Preserve keys4(zz)
                ReDim Preserve keys5(zz)
                ReDim Preserve ary(zz)

                ' The sort key parts are field 1, the same padded insurer code written into the
                ' line, and the record type. keys4 and keys5 are never filled, so they add nothing
                ' to the key.
                keys1(zz) = JISYFDW(1, zz)
                ' The key uses the substituted and padded code, not raw field 2, so lines sort by
                ' the code that actually appears in the output.
                keys2(zz) = Val(sHCD).ToString("000")
                keys3(zz) = JISYFDW(3, zz)

                ary(zz) = sfm
            Next
            ' keys0 starts empty or Nothing for every index, so after this loop it holds only the
            ' joined parts.
            For j = 0 To OUTCNT
                ' Example: field 1 "13", code "007" and type "02" give the key "1300702".
                keys0(j) = keys0(j) & keys1(j)
                keys0(j) = keys0(j) & keys2(j)
                keys0(j) = keys0(j) & keys3(j)
                keys0(j) = keys0(j) & keys4(j)
                keys0(j) = keys0(j) & keys5(j)
            Next
            ' Array.Sort reorders ary in step with keys0 using the default string comparison.
            ' Lines therefore come out ordered by field 1, then insurer code, then type, and lines
            ' with equal keys have no guaranteed relative order.
            Array.Sort(keys0, ary)

            For j = 0 To OUTCNT
                ' Empty slots are skipped; every line built above ends with CRLF, so a built line
                ' is never empty.
                If ary(j) <> "" Then stw.Write(ary(j))
            Next

            stw.Close()
        Catch ex As Exception
            ' The error is wrapped with the method name in front, and the original is kept as
            ' InnerException so callers can see where it came from.
            Throw New Exception("DJOY07011FZ13 " & ex.Message, ex)
        Finally
            ' The writer is disposed here as well, so the file handle is released on the exception
            ' path, where the Close above is skipped.
            If stw IsNot Nothing Then stw.Dispose()
            ' With no records, the file created when the writer opened is deleted, so no output
            ' file is left at gPATH.
            If OUTCNT = -1 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                ' Finally also runs when an exception is thrown, so this total is increased even
                ' when the write fails. Three records (OUTCNT = 2) add 3.
                JISCNT += OUTCNT + 1
            End If
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' This line is reached only when no exception escaped, because the Catch always rethrows.
        DJOY07011FZ13 = True
    End Function

End Class
