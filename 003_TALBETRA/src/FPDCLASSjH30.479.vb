' Writes one fixed-layout text record for each row of the two-dimensional JISYFDW table (fields by
' first index, rows 0 to OUTCNT) to a Shift_JIS file, sorted by a composite key. For each row the
' function resolves a three-digit code through Refer. It then builds thirteen candidate bodies
' from different field sequences, pads them to 924 characters and picks one by the code in field
' 3. Records and their sort key parts are gathered in the keys0 to keys5 and ary arrays held
' outside the method, sorted together, then written. At the end the file is deleted when there are
' no rows; otherwise JISCNT is raised by the row count.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30
    '**************************
    '標準負担額減額認定被保険者情報
    '**************************

    Public Function DJOY07015F14(ByVal g開始年度 As String,
            ByVal g終了年度 As String,
             ByVal gPATH As String,
            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
            ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        DJOY07015F14 = False

        Dim DR As OdbcDataReader = Nothing

        Dim SQL As String = ""


        ' Each array is cut back to a single empty element so nothing from an earlier call
        ' survives. ReDim Preserve below then grows them to OUTCNT + 1 entries. With no rows they
        ' stay at length one, which the sort and write loops accept.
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

        Dim sw As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS, so the Japanese text is written in that encoding.
            Dim Encode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' The second argument False overwrites any existing file at gPATH. The file is created
            ' here even if no record is ever written, which is why the Finally block may delete
            ' it.
            sw = New System.IO.StreamWriter(gPATH, False, Encode)
            Dim buf As String

            ' ct walks rows 0 to OUTCNT inclusive; JISYFDW takes the field number first and the
            ' row second.
            For ct As Integer = 0 To OUTCNT
                ' Looks up OLDHCD in 保険者マスタ for this row, matching HCD to field 2 and TCD to field
                ' 1. The field values are pasted into the condition as they are, without quotes.
                Dim hcode As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, ct) & " and TCD=" & JISYFDW(1, ct))
                ' A result of "0" is treated like an empty result, meaning no old code was found.
                If hcode = "0" Then
                    hcode = ""
                End If
                ' Falls back to field 2 when no old code was found. If Refer gives "" and field 2
                ' is "7", hcd = "7"; if Refer gives "25", hcd = "25".
                Dim hcd As String = If(hcode <> "", hcode, JISYFDW(2, ct))

                ' Body for type "01" is field 140 followed by seven groups. Each group is a lead
                ' field and nine more: 47 with 77-85, 48 with 86-94, and so on up to 53 with
                ' 131-139.
                Dim bufzirei As String =
                    JISYFDW(140, ct) & JISYFDW(47, ct) & JISYFDW(77, ct) & JISYFDW(78, ct) & JISYFDW(79, ct) &
                    JISYFDW(80, ct) & JISYFDW(81, ct) & JISYFDW(82, ct) & JISYFDW(83, ct) & JISYFDW(84, ct) &
                    JISYFDW(85, ct) & JISYFDW(48, ct) & JISYFDW(86, ct) & JISYFDW(87, ct) & JISYFDW(88, ct) &
                    JISYFDW(89, ct) & JISYFDW(90, ct) & JISYFDW(91, ct) & JISYFDW(92, ct) & JISYFDW(93, ct) &
                    JISYFDW(94, ct) & JISYFDW(49, ct) & JISYFDW(95, ct) & JISYFDW(96, ct) & JISYFDW(97, ct) &
                    JISYFDW(98, ct) & JISYFDW(99, ct) & JISYFDW(100, ct) & JISYFDW(101, ct) & JISYFDW(102, ct) &
                    JISYFDW(103, ct) & JISYFDW(50, ct) & JISYFDW(104, ct) & JISYFDW(105, ct) & JISYFDW(106, ct) &
                    JISYFDW(107, ct) & JISYFDW(108, ct) & JISYFDW(109, ct) & JISYFDW(110, ct) & JISYFDW(111, ct) &
                    JISYFDW(112, ct) & JISYFDW(51, ct) & JISYFDW(113, ct) & JISYFDW(114, ct) & JISYFDW(115, ct) &
                    JISYFDW(116, ct) & JISYFDW(117, ct) & JISYFDW(118, ct) & JISYFDW(119, ct) & JISYFDW(120, ct) &
                    JISYFDW(121, ct) & JISYFDW(52, ct) & JISYFDW(122, ct) & JISYFDW(123, ct) & JISYFDW(124, ct) &
                    JISYFDW(125, ct) & JISYFDW(126, ct) & JISYFDW(127, ct) & JISYFDW(128, ct) & JISYFDW(129, ct) &
                    JISYFDW(130, ct) & JISYFDW(53, ct) & JISYFDW(131, ct) & JISYFDW(132, ct) & JISYFDW(133, ct) &
                    JISYFDW(134, ct) & JISYFDW(135, ct) & JISYFDW(136, ct) & JISYFDW(137, ct) & JISYFDW(138, ct) &
                    JISYFDW(139, ct)

                ' Body for type "02" is the same sequence as bufzirei without the leading field
                ' 140; bufHassoku and bufKougaku1 use this exact order too.
                Dim bufGaiNen As String =
                    JISYFDW(47, ct) & JISYFDW(77, ct) & JISYFDW(78, ct) & JISYFDW(79, ct) & JISYFDW(80, ct) &
                    JISYFDW(81, ct) & JISYFDW(82, ct) & JISYFDW(83, ct) & JISYFDW(84, ct) & JISYFDW(85, ct) &
                    JISYFDW(48, ct) & JISYFDW(86, ct) & JISYFDW(87, ct) & JISYFDW(88, ct) & JISYFDW(89, ct) &
                    JISYFDW(90, ct) & JISYFDW(91, ct) & JISYFDW(92, ct) & JISYFDW(93, ct) & JISYFDW(94, ct) &
                    JISYFDW(49, ct) & JISYFDW(95, ct) & JISYFDW(96, ct) & JISYFDW(97, ct) & JISYFDW(98, ct) &
                    JISYFDW(99, ct) & JISYFDW(100, ct) & JISYFDW(101, ct) & JISYFDW(102, ct) & JISYFDW(103, ct) &
                    JISYFDW(50, ct) & JISYFDW(104, ct) & JISYFDW(105, ct) & JISYFDW(106, ct) & JISYFDW(107, ct) &
                    JISYFDW(108, ct) & JISYFDW(109, ct) & JISYFDW(110, ct) & JISYFDW(111, ct) & JISYFDW(112, ct) &
                    JISYFDW(51, ct) & JISYFDW(113, ct) & JISYFDW(114, ct) & JISYFDW(115, ct) & JISYFDW(116, ct) &
                    JISYFDW(117, ct) & JISYFDW(118, ct) & JISYFDW(119, ct) & JISYFDW(120, ct) & JISYFDW(121, ct) &
                    JISYFDW(52, ct) & JISYFDW(122, ct) & JISYFDW(123, ct) & JISYFDW(124, ct) & JISYFDW(125, ct) &
                    JISYFDW(126, ct) & JISYFDW(127, ct) & JISYFDW(128, ct) & JISYFDW(129, ct) & JISYFDW(130, ct) &
                    JISYFDW(53, ct) & JISYFDW(131, ct) & JISYFDW(132, ct) & JISYFDW(133, ct) & JISYFDW(134, ct) &
                    JISYFDW(135, ct) & JISYFDW(136, ct) & JISYFDW(137, ct) & JISYFDW(138, ct) & JISYFDW(139, ct)

                ' Body for type "03" is field 47 then fields 77-93 in order, with none of the lead
                ' fields 48-53; bufKougaku2 repeats it.
                Dim bufGaiGetsu As String =
                    JISYFDW(47, ct) & JISYFDW(77, ct) & JISYFDW(78, ct) & JISYFDW(79, ct) & JISYFDW(80, ct) &
                    JISYFDW(81, ct) & JISYFDW(82, ct) & JISYFDW(83, ct) & JISYFDW(84, ct) & JISYFDW(85, ct) &
                    JISYFDW(86, ct) & JISYFDW(87, ct) & JISYFDW(88, ct) & JISYFDW(89, ct) & JISYFDW(90, ct) &
                    JISYFDW(91, ct) & JISYFDW(92, ct) & JISYFDW(93, ct)

                ' Type "04"; same field order as bufGaiNen.
                Dim bufHassoku As String =
                    JISYFDW(47, ct) & JISYFDW(77, ct) & JISYFDW(78, ct) & JISYFDW(79, ct) & JISYFDW(80, ct) &
                    JISYFDW(81, ct) & JISYFDW(82, ct) & JISYFDW(83, ct) & JISYFDW(84, ct) & JISYFDW(85, ct) &
                    JISYFDW(48, ct) & JISYFDW(86, ct) & JISYFDW(87, ct) & JISYFDW(88, ct) & JISYFDW(89, ct) &
                    JISYFDW(90, ct) & JISYFDW(91, ct) & JISYFDW(92, ct) & JISYFDW(93, ct) & JISYFDW(94, ct) &
                    JISYFDW(49, ct) & JISYFDW(95, ct) & JISYFDW(96, ct) & JISYFDW(97, ct) & JISYFDW(98, ct) &
                    JISYFDW(99, ct) & JISYFDW(100, ct) & JISYFDW(101, ct) & JISYFDW(102, ct) & JISYFDW(103, ct) &
                    JISYFDW(50, ct) & JISYFDW(104, ct) & JISYFDW(105, ct) & JISYFDW(106, ct) & JISYFDW(107, ct) &
                    JISYFDW(108, ct) & JISYFDW(109, ct) & JISYFDW(110, ct) & JISYFDW(111, ct) & JISYFDW(112, ct) &
                    JISYFDW(51, ct) & JISYFDW(113, ct) & JISYFDW(114, ct) & JISYFDW(115, ct) & JISYFDW(116, ct) &
                    JISYFDW(117, ct) & JISYFDW(118, ct) & JISYFDW(119, ct) & JISYFDW(120, ct) & JISYFDW(121, ct) &
                    JISYFDW(52, ct) & JISYFDW(122, ct) & JISYFDW(123, ct) & JISYFDW(124, ct) & JISYFDW(125, ct) &
                    JISYFDW(126, ct) & JISYFDW(127, ct) & JISYFDW(128, ct) & JISYFDW(129, ct) & JISYFDW(130, ct) &
                    JISYFDW(53, ct) & JISYFDW(131, ct) & JISYFDW(132, ct) & JISYFDW(133, ct) & JISYFDW(134, ct) &
                    JISYFDW(135, ct) & JISYFDW(136, ct) & JISYFDW(137, ct) & JISYFDW(138, ct) & JISYFDW(139, ct)

                ' Type "05"; same field order as bufGaiNen.
                Dim bufKougaku1 As String =
                    JISYFDW(47, ct) & JISYFDW(77, ct) & JISYFDW(78, ct) & JISYFDW(79, ct) & JISYFDW(80, ct) &
                    JISYFDW(81, ct) & JISYFDW(82, ct) & JISYFDW(83, ct) & JISYFDW(84, ct) & JISYFDW(85, ct) &
                    JISYFDW(48, ct) & JISYFDW(86, ct) & JISYFDW(87, ct) & JISYFDW(88, ct) & JISYFDW(89, ct) &
                    JISYFDW(90, ct) & JISYFDW(91, ct) & JISYFDW(92, ct) & JISYFDW(93, ct) & JISYFDW(94, ct) &
                    JISYFDW(49, ct) & JISYFDW(95, ct) & JISYFDW(96, ct) & JISYFDW(97, ct) & JISYFDW(98, ct) &
                    JISYFDW(99, ct) & JISYFDW(100, ct) & JISYFDW(101, ct) & JISYFDW(102, ct) & JISYFDW(103, ct) &
                    JISYFDW(50, ct) & JISYFDW(104, ct) & JISYFDW(105, ct) & JISYFDW(106, ct) & JISYFDW(107, ct) &
                    JISYFDW(108, ct) & JISYFDW(109, ct) & JISYFDW(110, ct) & JISYFDW(111, ct) & JISYFDW(112, ct) &
                    JISYFDW(51, ct) & JISYFDW(113, ct) & JISYFDW(114, ct) & JISYFDW(115, ct) & JISYFDW(116, ct) &
                    JISYFDW(117, ct) & JISYFDW(118, ct) & JISYFDW(119, ct) & JISYFDW(120, ct) & JISYFDW(121, ct) &
                    JISYFDW(52, ct) & JISYFDW(122, ct) & JISYFDW(123, ct) & JISYFDW(124, ct) & JISYFDW(125, ct) &
                    JISYFDW(126, ct) & JISYFDW(127, ct) & JISYFDW(128, ct) & JISYFDW(129, ct) & JISYFDW(130, ct) &
                    JISYFDW(53, ct) & JISYFDW(131, ct) & JISYFDW(132, ct) & JISYFDW(133, ct) & JISYFDW(134, ct) &
                    JISYFDW(135, ct) & JISYFDW(136, ct) & JISYFDW(137, ct) & JISYFDW(138, ct) & JISYFDW(139, ct)

                ' Type "06"; same field order as bufGaiGetsu.
                Dim bufKougaku2 As String =
                    JISYFDW(47, ct) & JISYFDW(77, ct) & JISYFDW(78, ct) & JISYFDW(79, ct) & JISYFDW(80, ct) &
                    JISYFDW(81, ct) & JISYFDW(82, ct) & JISYFDW(83, ct) & JISYFDW(84, ct) & JISYFDW(85, ct) &
                    JISYFDW(86, ct) & JISYFDW(87, ct) & JISYFDW(88, ct) & JISYFDW(89, ct) & JISYFDW(90, ct) &
                    JISYFDW(91, ct) & JISYFDW(92, ct) & JISYFDW(93, ct)

                ' Body for type "07" uses groups of eight rather than nine: 47 with 77-84, 48 with
                ' 85-92, 49 with 93-100, up to 53 with 125-132. Types "08", "10" and "11" use the
                ' same order.
                Dim bufKougaku3 As String =
                    JISYFDW(47, ct) & JISYFDW(77, ct) & JISYFDW(78, ct) & JISYFDW(79, ct) & JISYFDW(80, ct) &
                    JISYFDW(81, ct) & JISYFDW(82, ct) & JISYFDW(83, ct) & JISYFDW(84, ct) & JISYFDW(48, ct) &
                    JISYFDW(85, ct) & JISYFDW(86, ct) & JISYFDW(87, ct) & JISYFDW(88, ct) & JISYFDW(89, ct) &
                    JISYFDW(90, ct) & JISYFDW(91, ct) & JISYFDW(92, ct) & JISYFDW(49, ct) & JISYFDW(93, ct) &
                    JISYFDW(94, ct) & JISYFDW(95, ct) & JISYFDW(96, ct) & JISYFDW(97, ct) & JISYFDW(98, ct) &
                    JISYFDW(99, ct) & JISYFDW(100, ct) & JISYFDW(50, ct) & JISYFDW(101, ct) & JISYFDW(102, ct) &
                    JISYFDW(103, ct) & JISYFDW(104, ct) & JISYFDW(105, ct) & JISYFDW(106, ct) & JISYFDW(107, ct) &
                    JISYFDW(108, ct) & JISYFDW(51, ct) & JISYFDW(109, ct) & JISYFDW(110, ct) & JISYFDW(111, ct) &
                    JISYFDW(112, ct) & JISYFDW(113, ct) & JISYFDW(114, ct) & JISYFDW(115, ct) & JISYFDW(116, ct) &
                    JISYFDW(52, ct) & JISYFDW(117, ct) & JISYFDW(118, ct) & JISYFDW(119, ct) & JISYFDW(120, ct) &
                    JISYFDW(121, ct) & JISYFDW(122, ct) & JISYFDW(123, ct) & JISYFDW(124, ct) & JISYFDW(53, ct) &
                    JISYFDW(125, ct) & JISYFDW(126, ct) & JISYFDW(127, ct) & JISYFDW(128, ct) & JISYFDW(129, ct) &
                    JISYFDW(130, ct) & JISYFDW(131, ct) & JISYFDW(132, ct)

                ' Type "08"; same field order as bufKougaku3.
                Dim bufKougaku4 As String =
                    JISYFDW(47, ct) & JISYFDW(77, ct) & JISYFDW(78, ct) & JISYFDW(79, ct) & JISYFDW(80, ct) &
                    JISYFDW(81, ct) & JISYFDW(82, ct) & JISYFDW(83, ct) & JISYFDW(84, ct) & JISYFDW(48, ct) &
                    JISYFDW(85, ct) & JISYFDW(86, ct) & JISYFDW(87, ct) & JISYFDW(88, ct) & JISYFDW(89, ct) &
                    JISYFDW(90, ct) & JISYFDW(91, ct) & JISYFDW(92, ct) & JISYFDW(49, ct) & JISYFDW(93, ct) &
                    JISYFDW(94, ct) & JISYFDW(95, ct) & JISYFDW(96, ct) & JISYFDW(97, ct) & JISYFDW(98, ct) &
                    JISYFDW(99, ct) & JISYFDW(100, ct) & JISYFDW(50, ct) & JISYFDW(101, ct) & JISYFDW(102, ct) &
                    JISYFDW(103, ct) & JISYFDW(104, ct) & JISYFDW(105, ct) & JISYFDW(106, ct) & JISYFDW(107, ct) &
                    JISYFDW(108, ct) & JISYFDW(51, ct) & JISYFDW(109, ct) & JISYFDW(110, ct) & JISYFDW(111, ct) &
                    JISYFDW(112, ct) & JISYFDW(113, ct) & JISYFDW(114, ct) & JISYFDW(115, ct) & JISYFDW(116, ct) &
                    JISYFDW(52, ct) & JISYFDW(117, ct) & JISYFDW(118, ct) & JISYFDW(119, ct) & JISYFDW(120, ct) &
                    JISYFDW(121, ct) & JISYFDW(122, ct) & JISYFDW(123, ct) & JISYFDW(124, ct) & JISYFDW(53, ct) &
                    JISYFDW(125, ct) & JISYFDW(126, ct) & JISYFDW(127, ct) & JISYFDW(128, ct) & JISYFDW(129, ct) &
                    JISYFDW(130, ct) & JISYFDW(131, ct) & JISYFDW(132, ct)

                ' Type "09" is field 47 then fields 77-91; bufKougaku8 repeats it.
                Dim bufKougaku5 As String =
                    JISYFDW(47, ct) & JISYFDW(77, ct) & JISYFDW(78, ct) & JISYFDW(79, ct) & JISYFDW(80, ct) &
                    JISYFDW(81, ct) & JISYFDW(82, ct) & JISYFDW(83, ct) & JISYFDW(84, ct) & JISYFDW(85, ct) &
                    JISYFDW(86, ct) & JISYFDW(87, ct) & JISYFDW(88, ct) & JISYFDW(89, ct) & JISYFDW(90, ct) &
                    JISYFDW(91, ct)

                ' Type "10"; same field order as bufKougaku3.
                Dim bufKougaku6 As String =
                    JISYFDW(47, ct) & JISYFDW(77, ct) & JISYFDW(78, ct) & JISYFDW(79, ct) & JISYFDW(80, ct) &
                    JISYFDW(81, ct) & JISYFDW(82, ct) & JISYFDW(83, ct) & JISYFDW(84, ct) & JISYFDW(48, ct) &
                    JISYFDW(85, ct) & JISYFDW(86, ct) & JISYFDW(87, ct) & JISYFDW(88, ct) & JISYFDW(89, ct) &
                    JISYFDW(90, ct) & JISYFDW(91, ct) & JISYFDW(92, ct) & JISYFDW(49, ct) & JISYFDW(93, ct) &
                    JISYFDW(94, ct) & JISYFDW(95, ct) & JISYFDW(96, ct) & JISYFDW(97, ct) & JISYFDW(98, ct) &
                    JISYFDW(99, ct) & JISYFDW(100, ct) & JISYFDW(50, ct) & JISYFDW(101, ct) & JISYFDW(102, ct) &
                    JISYFDW(103, ct) & JISYFDW(104, ct) & JISYFDW(105, ct) & JISYFDW(106, ct) & JISYFDW(107, ct) &
                    JISYFDW(108, ct) & JISYFDW(51, ct) & JISYFDW(109, ct) & JISYFDW(110, ct) & JISYFDW(111, ct) &
                    JISYFDW(112, ct) & JISYFDW(113, ct) & JISYFDW(114, ct) & JISYFDW(115, ct) & JISYFDW(116, ct) &
                    JISYFDW(52, ct) & JISYFDW(117, ct) & JISYFDW(118, ct) & JISYFDW(119, ct) & JISYFDW(120, ct) &
                    JISYFDW(121, ct) & JISYFDW(122, ct) & JISYFDW(123, ct) & JISYFDW(124, ct) & JISYFDW(53, ct) &
                    JISYFDW(125, ct) & JISYFDW(126, ct) & JISYFDW(127, ct) & JISYFDW(128, ct) & JISYFDW(129, ct) &
                    JISYFDW(130, ct) & JISYFDW(131, ct) & JISYFDW(132, ct)

                ' Type "11"; same field order as bufKougaku3.
                Dim bufKougaku7 As String =
                    JISYFDW(47, ct) & JISYFDW(77, ct) & JISYFDW(78, ct) & JISYFDW(79, ct) & JISYFDW(80, ct) &
                    JISYFDW(81, ct) & JISYFDW(82, ct) & JISYFDW(83, ct) & JISYFDW(84, ct) & JISYFDW(48, ct) &
                    JISYFDW(85, ct) & JISYFDW(86, ct) & JISYFDW(87, ct) & JISYFDW(88, ct) & JISYFDW(89, ct) &
                    JISYFDW(90, ct) & JISYFDW(91, ct) & JISYFDW(92, ct) & JISYFDW(49, ct) & JISYFDW(93, ct) &
                    JISYFDW(94, ct) & JISYFDW(95, ct) & JISYFDW(96, ct) & JISYFDW(97, ct) & JISYFDW(98, ct) &
                    JISYFDW(99, ct) & JISYFDW(100, ct) & JISYFDW(50, ct) & JISYFDW(101, ct) & JISYFDW(102, ct) &
                    JISYFDW(103, ct) & JISYFDW(104, ct) & JISYFDW(105, ct) & JISYFDW(106, ct) & JISYFDW(107, ct) &
                    JISYFDW(108, ct) & JISYFDW(51, ct) & JISYFDW(109, ct) & JISYFDW(110, ct) & JISYFDW(111, ct) &
                    JISYFDW(112, ct) & JISYFDW(113, ct) & JISYFDW(114, ct) & JISYFDW(115, ct) & JISYFDW(116, ct) &
                    JISYFDW(52, ct) & JISYFDW(117, ct) & JISYFDW(118, ct) & JISYFDW(119, ct) & JISYFDW(120, ct) &
                    JISYFDW(121, ct) & JISYFDW(122, ct) & JISYFDW(123, ct) & JISYFDW(124, ct) & JISYFDW(53, ct) &
                    JISYFDW(125, ct) & JISYFDW(126, ct) & JISYFDW(127, ct) & JISYFDW(128, ct) & JISYFDW(129, ct) &
                    JISYFDW(130, ct) & JISYFDW(131, ct) & JISYFDW(132, ct)

                ' Type "12"; same field order as bufKougaku5.
                Dim bufKougaku8 As String =
                    JISYFDW(47, ct) & JISYFDW(77, ct) & JISYFDW(78, ct) & JISYFDW(79, ct) & JISYFDW(80, ct) &
                    JISYFDW(81, ct) & JISYFDW(82, ct) & JISYFDW(83, ct) & JISYFDW(84, ct) & JISYFDW(85, ct) &
                    JISYFDW(86, ct) & JISYFDW(87, ct) & JISYFDW(88, ct) & JISYFDW(89, ct) & JISYFDW(90, ct) &
                    JISYFDW(91, ct)

                ' Type "13" holds only fields 47 and 77, so most of its 924 characters are
                ' padding.
                Dim bufGaikyu As String =
                    JISYFDW(47, ct) & JISYFDW(77, ct)

                '**************
                'バイト長編集
                '**************
                If bufzirei.Length < 924 Then
                    ' Right-pads to 924 characters: a 600-character body gets 324 spaces. A body
                    ' already 924 or longer is left as it is, not cut. Length here counts
                    ' characters, not encoded bytes.
                    bufzirei = bufzirei & New String(" "c, 924 - bufzirei.Length)
                End If
                If bufGaiNen.Length < 924 Then
                    bufGaiNen = bufGaiNen & New String(" "c, 924 - bufGaiNen.Length)
                End If
                If bufGaiGetsu.Length < 924 Then
                    bufGaiGetsu = bufGaiGetsu & New String(" "c, 924 - bufGaiGetsu.Length)
                End If
                If bufHassoku.Length < 924 Then
                    bufHassoku = bufHassoku & New String(" "c, 924 - bufHassoku.Length)
                End If
                If bufKougaku1.Length < 924 Then
                    bufKougaku1 = bufKougaku1 & New String(" "c, 924 - bufKougaku1.Length)
                End If
                If bufKougaku2.Length < 924 Then
                    bufKougaku2 = bufKougaku2 & New String(" "c, 924 - bufKougaku2.Length)
                End If
                If bufKougaku3.Length < 924 Then
                    bufKougaku3 = bufKougaku3 & New String(" "c, 924 - bufKougaku3.Length)
                End If
                If bufKougaku4.Length < 924 Then
                    bufKougaku4 = bufKougaku4 & New String(" "c, 924 - bufKougaku4.Length)
                End If
                If bufKougaku5.Length < 924 Then
                    bufKougaku5 = bufKougaku5 & New String(" "c, 924 - bufKougaku5.Length)
                End If
                If bufKougaku6.Length < 924 Then
                    bufKougaku6 = bufKougaku6 & New String(" "c, 924 - bufKougaku6.Length)
                End If
                If bufKougaku7.Length < 924 Then
                    bufKougaku7 = bufKougaku7 & New String(" "c, 924 - bufKougaku7.Length)
                End If
                If bufKougaku8.Length < 924 Then
                    bufKougaku8 = bufKougaku8 & New String(" "c, 924 - bufKougaku8.Length)
                End If
                ' All thirteen bodies are built and padded for every row, though only the one
                ' chosen by field 3 goes into the record.
                If bufGaikyu.Length < 924 Then
                    bufGaikyu = bufGaikyu & New String(" "c, 924 - bufGaikyu.Length)
                End If

                ' Record layout: fields 0 and 1, the three-digit code, fields 3 to 5, an 84-space
                ' gap, the chosen body, then CRLF.
                buf = ""
                buf = buf & JISYFDW(0, ct)
                buf = buf & JISYFDW(1, ct)
                ' Val turns hcd into a number and "000" zero-pads it: "7" becomes "007" and
                ' non-numeric text gives "000". A value of four or more digits is not shortened.
                buf = buf & Val(hcd).ToString("000")
                buf = buf & JISYFDW(3, ct)
                buf = buf & JISYFDW(4, ct)
                buf = buf & JISYFDW(5, ct)
                buf = buf & New String(" "c, 84)
                ' Field 3 selects the body, with "01" to "13" mapping in order to the thirteen
                ' buffers. Any other value, including an unpadded "1", adds no body, so that
                ' record is only header, gap and CRLF.
                buf = buf &
                    If(JISYFDW(3, ct) = "01", bufzirei,
                    If(JISYFDW(3, ct) = "02", bufGaiNen,
                    If(JISYFDW(3, ct) = "03", bufGaiGetsu,
                    If(JISYFDW(3, ct) = "04", bufHassoku,
                    If(JISYFDW(3, ct) = "05", bufKougaku1,
                    If(JISYFDW(3, ct) = "06", bufKougaku2,
                    If(JISYFDW(3, ct) = "07", bufKougaku3,
                    If(JISYFDW(3, ct) = "08", bufKougaku4,
                    If(JISYFDW(3, ct) = "09", bufKougaku5,
                    If(JISYFDW(3, ct) = "10", bufKougaku6,
                    If(JISYFDW(3, ct) = "11", bufKougaku7,
                    If(JISYFDW(3, ct) = "12", bufKougaku8,
                    If(JISYFDW(3, ct) = "13", bufGaikyu, "")))))))))))))
                ' Every record ends in CRLF, so no built entry is an empty string.
                buf = buf & vbCrLf

                ' Growing to index ct keeps earlier entries; the new slots of keys0, keys4 and
                ' keys5 start as Nothing.
                ReDim Preserve keys0(ct)
                ReDim Preserve keys1(ct)
                ReDim Preserve keys2(ct)
                ReDim Preserve keys3(ct)
                ReDim Preserve keys4(ct)
                ReDim Preserve keys5(ct)
                ReDim Preserve ary(ct)
                ' keys1 to keys3 take the key parts for this row: field 1, the same three-digit
                ' code written into the record, and field 3.
                keys1(ct) = JISYFDW(1, ct)
                keys2(ct) = Val(hcd).ToString("000")
                keys3(ct) = JISYFDW(3, ct)
                ' The finished record sits at the same index as its key parts, which the paired
                ' sort below depends on.
                ary(ct) = buf
            Next

            Dim i0 As Integer
            ' Builds each sort key by concatenation, with VB treating Nothing as an empty string.
            ' As this method fills the parts, the key is field 1 & code & field 3: "13" & "007" &
            ' "05" gives "1300705".
            For i0 = 0 To OUTCNT
                keys0(i0) &= keys1(i0)
                keys0(i0) &= keys2(i0)
                keys0(i0) &= keys3(i0)
                keys0(i0) &= keys4(i0)
                keys0(i0) &= keys5(i0)
            Next
            'ﾐﾄﾞﾙｺｰﾄﾞｿｰﾄ機能追加
            Array.Sort(keys0, ary)

            ' keys0 and ary were sorted together above with the default string comparison, so
            ' records are written in key order. Records with equal keys have no guaranteed order
            ' among themselves.
            For ct As Integer = 0 To OUTCNT
                ' With no rows this loop does not run, so the lone empty slot is never written.
                If ary(ct) <> "" Then
                    sw.Write(ary(ct))
                End If
            Next

            ' Closing here flushes all records to disk before the Finally block runs.
            sw.Close()


        Catch ex As Exception
            ' The method name is prefixed to the message and the original is kept as the inner
            ' exception. Callers therefore see a failure as this exception, not as a False result.
            Throw New Exception("DJOY07015F14 " & ex.Message, ex)
        Finally
            ' Disposing in Finally releases the file on the error path as well. The handle has to
            ' be closed before File.Delete below can remove the file.
            If sw IsNot Nothing Then sw.Dispose()
            ' This runs even when an exception is propagating. With no records (OUTCNT = -1) the
            ' StreamWriter has still created an empty file, so it is removed. Otherwise OUTCNT
            ' + 1, the row count, is added: three records (OUTCNT = 2) add 3.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If DR IsNot Nothing Then
                DR.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so a normal return is always True.
        DJOY07015F14 = True

    End Function

End Class
