' Writes one fixed-layout text line per row of the shared JISYFDW table to the file at gPATH,
' encoded in code page 932. For each row it resolves the 保険者番号 through Refer and builds a header
' from columns 0 to 5 plus filler. It then appends one of twelve month layouts built from columns
' 47 to 110, padded to 924 characters and chosen by the month code in column 3. The lines are
' staged in the class-level ary array, sorted through keys in keys0 to keys5 by 取扱区分, 保険者番号 and
' 月次, and written in that order. JISYFDW and OUTCNT, the last row index, must be filled before the
' call; afterwards JISCNT grows by the row count, or the file is deleted when there are no rows.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every line is written. Any failure is rethrown wrapped, so the caller
    ''' never receives False. The file at gPATH is overwritten, not appended to.
    ''' </summary>
    Public Function DJOY06011113(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim strPRINT As String = ""

        ' The staging arrays are class-level. keys0 is built by appending, and keys4 and keys5 are
        ' never assigned in the loop, so without this reset, values from an earlier call would
        ' survive ReDim Preserve and end up in the sort keys.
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

        DJOY06011113 = False

        Dim sw As StreamWriter = Nothing
        Try


            ' Code page 932 is Shift_JIS, so the Length-based padding below counts characters, not
            ' bytes. A double-byte character makes a written line longer in bytes than its
            ' character count.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            sw = New StreamWriter(gPATH, False, enc)
            ' OUTCNT is the last index, not a count; with OUTCNT = -1 the loop body never runs.
            For ROW As Integer = 0 To OUTCNT

                ' Reads OLDHCD from 保険者マスタ for the row's columns 2 and 1, whose values are placed
                ' into the condition as they stand, without quotes.
                Dim 保険者番号 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, ROW) & " and TCD=" & JISYFDW(1, ROW))
                ' A lookup result of 0 counts as no old number, so the row's own column 2 is used
                ' instead.
                If 保険者番号 = "0" Then 保険者番号 = ""
                Dim 保険者ワーク As String
                If 保険者番号 <> "" Then 保険者ワーク = 保険者番号 Else 保険者ワーク = JISYFDW(2, ROW)

                ' All twelve month layouts are built for every row, though only the one matching
                ' column 3 is used. H01 and H02 are identical. H03 and H04 leave out columns 54
                ' and 55 and end earlier. H05 onward use only columns 77 and up, ending at 97, 100
                ' or 101.
                Dim H01 As String = JISYFDW(77, ROW) + JISYFDW(78, ROW) + JISYFDW(47, ROW) + JISYFDW(79, ROW) + JISYFDW(80, ROW) + JISYFDW(81, ROW) + JISYFDW(48, ROW) + JISYFDW(82, ROW) + JISYFDW(83, ROW) + JISYFDW(84, ROW) + JISYFDW(49, ROW) + JISYFDW(85, ROW) + JISYFDW(86, ROW) + JISYFDW(87, ROW) + JISYFDW(50, ROW) + JISYFDW(88, ROW) + JISYFDW(89, ROW) + JISYFDW(90, ROW) + JISYFDW(51, ROW) + JISYFDW(91, ROW) + JISYFDW(92, ROW) + JISYFDW(93, ROW) + JISYFDW(52, ROW) + JISYFDW(94, ROW) + JISYFDW(95, ROW) + JISYFDW(96, ROW) + JISYFDW(53, ROW) + JISYFDW(97, ROW) + JISYFDW(98, ROW) + JISYFDW(99, ROW) + JISYFDW(54, ROW) + JISYFDW(100, ROW) + JISYFDW(101, ROW) + JISYFDW(102, ROW) + JISYFDW(55, ROW) + JISYFDW(103, ROW) + JISYFDW(104, ROW) + JISYFDW(105, ROW) + JISYFDW(106, ROW) + JISYFDW(107, ROW) + JISYFDW(108, ROW) + JISYFDW(109, ROW) + JISYFDW(110, ROW)
                Dim H02 As String = JISYFDW(77, ROW) + JISYFDW(78, ROW) + JISYFDW(47, ROW) + JISYFDW(79, ROW) + JISYFDW(80, ROW) + JISYFDW(81, ROW) + JISYFDW(48, ROW) + JISYFDW(82, ROW) + JISYFDW(83, ROW) + JISYFDW(84, ROW) + JISYFDW(49, ROW) + JISYFDW(85, ROW) + JISYFDW(86, ROW) + JISYFDW(87, ROW) + JISYFDW(50, ROW) + JISYFDW(88, ROW) + JISYFDW(89, ROW) + JISYFDW(90, ROW) + JISYFDW(51, ROW) + JISYFDW(91, ROW) + JISYFDW(92, ROW) + JISYFDW(93, ROW) + JISYFDW(52, ROW) + JISYFDW(94, ROW) + JISYFDW(95, ROW) + JISYFDW(96, ROW) + JISYFDW(53, ROW) + JISYFDW(97, ROW) + JISYFDW(98, ROW) + JISYFDW(99, ROW) + JISYFDW(54, ROW) + JISYFDW(100, ROW) + JISYFDW(101, ROW) + JISYFDW(102, ROW) + JISYFDW(55, ROW) + JISYFDW(103, ROW) + JISYFDW(104, ROW) + JISYFDW(105, ROW) + JISYFDW(106, ROW) + JISYFDW(107, ROW) + JISYFDW(108, ROW) + JISYFDW(109, ROW) + JISYFDW(110, ROW)
                Dim H03 As String = JISYFDW(77, ROW) + JISYFDW(78, ROW) + JISYFDW(47, ROW) + JISYFDW(79, ROW) + JISYFDW(80, ROW) + JISYFDW(81, ROW) + JISYFDW(48, ROW) + JISYFDW(82, ROW) + JISYFDW(83, ROW) + JISYFDW(84, ROW) + JISYFDW(49, ROW) + JISYFDW(85, ROW) + JISYFDW(86, ROW) + JISYFDW(87, ROW) + JISYFDW(50, ROW) + JISYFDW(88, ROW) + JISYFDW(89, ROW) + JISYFDW(90, ROW) + JISYFDW(51, ROW) + JISYFDW(91, ROW) + JISYFDW(92, ROW) + JISYFDW(93, ROW) + JISYFDW(52, ROW) + JISYFDW(94, ROW) + JISYFDW(95, ROW) + JISYFDW(96, ROW) + JISYFDW(53, ROW) + JISYFDW(97, ROW) + JISYFDW(98, ROW) + JISYFDW(99, ROW) + JISYFDW(100, ROW) + JISYFDW(101, ROW) + JISYFDW(102, ROW) + JISYFDW(103, ROW) + JISYFDW(104, ROW)
                Dim H04 As String = JISYFDW(77, ROW) + JISYFDW(78, ROW) + JISYFDW(47, ROW) + JISYFDW(79, ROW) + JISYFDW(80, ROW) + JISYFDW(81, ROW) + JISYFDW(48, ROW) + JISYFDW(82, ROW) + JISYFDW(83, ROW) + JISYFDW(84, ROW) + JISYFDW(49, ROW) + JISYFDW(85, ROW) + JISYFDW(86, ROW) + JISYFDW(87, ROW) + JISYFDW(50, ROW) + JISYFDW(88, ROW) + JISYFDW(89, ROW) + JISYFDW(90, ROW) + JISYFDW(51, ROW) + JISYFDW(91, ROW) + JISYFDW(92, ROW) + JISYFDW(93, ROW) + JISYFDW(52, ROW) + JISYFDW(94, ROW) + JISYFDW(95, ROW) + JISYFDW(96, ROW) + JISYFDW(53, ROW) + JISYFDW(97, ROW) + JISYFDW(98, ROW) + JISYFDW(99, ROW) + JISYFDW(100, ROW) + JISYFDW(101, ROW) + JISYFDW(102, ROW) + JISYFDW(103, ROW) + JISYFDW(104, ROW) + JISYFDW(105, ROW) + JISYFDW(106, ROW) + JISYFDW(107, ROW)
                Dim H05 As String = JISYFDW(77, ROW) + JISYFDW(78, ROW) + JISYFDW(79, ROW) + JISYFDW(80, ROW) + JISYFDW(81, ROW) + JISYFDW(82, ROW) + JISYFDW(83, ROW) + JISYFDW(84, ROW) + JISYFDW(85, ROW) + JISYFDW(86, ROW) + JISYFDW(87, ROW) + JISYFDW(88, ROW) + JISYFDW(89, ROW) + JISYFDW(90, ROW) + JISYFDW(91, ROW) + JISYFDW(92, ROW) + JISYFDW(93, ROW) + JISYFDW(94, ROW) + JISYFDW(95, ROW) + JISYFDW(96, ROW) + JISYFDW(97, ROW) + JISYFDW(98, ROW) + JISYFDW(99, ROW) + JISYFDW(100, ROW) + JISYFDW(101, ROW)
                Dim H06 As String = JISYFDW(77, ROW) + JISYFDW(78, ROW) + JISYFDW(79, ROW) + JISYFDW(80, ROW) + JISYFDW(81, ROW) + JISYFDW(82, ROW) + JISYFDW(83, ROW) + JISYFDW(84, ROW) + JISYFDW(85, ROW) + JISYFDW(86, ROW) + JISYFDW(87, ROW) + JISYFDW(88, ROW) + JISYFDW(89, ROW) + JISYFDW(90, ROW) + JISYFDW(91, ROW) + JISYFDW(92, ROW) + JISYFDW(93, ROW) + JISYFDW(94, ROW) + JISYFDW(95, ROW) + JISYFDW(96, ROW) + JISYFDW(97, ROW) + JISYFDW(98, ROW) + JISYFDW(99, ROW) + JISYFDW(100, ROW) + JISYFDW(101, ROW)
                Dim H07 As String = JISYFDW(77, ROW) + JISYFDW(78, ROW) + JISYFDW(79, ROW) + JISYFDW(80, ROW) + JISYFDW(81, ROW) + JISYFDW(82, ROW) + JISYFDW(83, ROW) + JISYFDW(84, ROW) + JISYFDW(85, ROW) + JISYFDW(86, ROW) + JISYFDW(87, ROW) + JISYFDW(88, ROW) + JISYFDW(89, ROW) + JISYFDW(90, ROW) + JISYFDW(91, ROW) + JISYFDW(92, ROW) + JISYFDW(93, ROW) + JISYFDW(94, ROW) + JISYFDW(95, ROW) + JISYFDW(96, ROW) + JISYFDW(97, ROW)
                Dim H08 As String = JISYFDW(77, ROW) + JISYFDW(78, ROW) + JISYFDW(79, ROW) + JISYFDW(80, ROW) + JISYFDW(81, ROW) + JISYFDW(82, ROW) + JISYFDW(83, ROW) + JISYFDW(84, ROW) + JISYFDW(85, ROW) + JISYFDW(86, ROW) + JISYFDW(87, ROW) + JISYFDW(88, ROW) + JISYFDW(89, ROW) + JISYFDW(90, ROW) + JISYFDW(91, ROW) + JISYFDW(92, ROW) + JISYFDW(93, ROW) + JISYFDW(94, ROW) + JISYFDW(95, ROW) + JISYFDW(96, ROW) + JISYFDW(97, ROW) + JISYFDW(98, ROW) + JISYFDW(99, ROW) + JISYFDW(100, ROW)
                Dim H09 As String = JISYFDW(77, ROW) + JISYFDW(78, ROW) + JISYFDW(79, ROW) + JISYFDW(80, ROW) + JISYFDW(81, ROW) + JISYFDW(82, ROW) + JISYFDW(83, ROW) + JISYFDW(84, ROW) + JISYFDW(85, ROW) + JISYFDW(86, ROW) + JISYFDW(87, ROW) + JISYFDW(88, ROW) + JISYFDW(89, ROW) + JISYFDW(90, ROW) + JISYFDW(91, ROW) + JISYFDW(92, ROW) + JISYFDW(93, ROW) + JISYFDW(94, ROW) + JISYFDW(95, ROW) + JISYFDW(96, ROW) + JISYFDW(97, ROW) + JISYFDW(98, ROW) + JISYFDW(99, ROW) + JISYFDW(100, ROW) + JISYFDW(101, ROW)
                Dim H10 As String = JISYFDW(77, ROW) + JISYFDW(78, ROW) + JISYFDW(79, ROW) + JISYFDW(80, ROW) + JISYFDW(81, ROW) + JISYFDW(82, ROW) + JISYFDW(83, ROW) + JISYFDW(84, ROW) + JISYFDW(85, ROW) + JISYFDW(86, ROW) + JISYFDW(87, ROW) + JISYFDW(88, ROW) + JISYFDW(89, ROW) + JISYFDW(90, ROW) + JISYFDW(91, ROW) + JISYFDW(92, ROW) + JISYFDW(93, ROW) + JISYFDW(94, ROW) + JISYFDW(95, ROW) + JISYFDW(96, ROW) + JISYFDW(97, ROW) + JISYFDW(98, ROW) + JISYFDW(99, ROW) + JISYFDW(100, ROW) + JISYFDW(101, ROW)
                Dim H11 As String = JISYFDW(77, ROW) + JISYFDW(78, ROW) + JISYFDW(79, ROW) + JISYFDW(80, ROW) + JISYFDW(81, ROW) + JISYFDW(82, ROW) + JISYFDW(83, ROW) + JISYFDW(84, ROW) + JISYFDW(85, ROW) + JISYFDW(86, ROW) + JISYFDW(87, ROW) + JISYFDW(88, ROW) + JISYFDW(89, ROW) + JISYFDW(90, ROW) + JISYFDW(91, ROW) + JISYFDW(92, ROW) + JISYFDW(93, ROW) + JISYFDW(94, ROW) + JISYFDW(95, ROW) + JISYFDW(96, ROW) + JISYFDW(97, ROW)
                Dim H12 As String = JISYFDW(77, ROW) + JISYFDW(78, ROW) + JISYFDW(79, ROW) + JISYFDW(80, ROW) + JISYFDW(81, ROW) + JISYFDW(82, ROW) + JISYFDW(83, ROW) + JISYFDW(84, ROW) + JISYFDW(85, ROW) + JISYFDW(86, ROW) + JISYFDW(87, ROW) + JISYFDW(88, ROW) + JISYFDW(89, ROW) + JISYFDW(90, ROW) + JISYFDW(91, ROW) + JISYFDW(92, ROW) + JISYFDW(93, ROW) + JISYFDW(94, ROW) + JISYFDW(95, ROW) + JISYFDW(96, ROW) + JISYFDW(97, ROW) + JISYFDW(98, ROW) + JISYFDW(99, ROW) + JISYFDW(100, ROW)

                ' Padding only lengthens a layout. One already longer than 924 characters is
                ' written in full, so the line width is fixed only when the columns fit. Example:
                ' a 900-character H01 gets 24 spaces.
                If H01.Length < 924 Then
                    H01 += New String(" ", 924 - H01.Length)
                End If
                If H02.Length < 924 Then
                    H02 += New String(" ", 924 - H02.Length)
                End If
                If H03.Length < 924 Then
                    H03 += New String(" ", 924 - H03.Length)
                End If
                If H04.Length < 924 Then
                    H04 += New String(" ", 924 - H04.Length)
                End If
                If H05.Length < 924 Then
                    H05 += New String(" ", 924 - H05.Length)
                End If
                If H06.Length < 924 Then
                    H06 += New String(" ", 924 - H06.Length)
                End If
                If H07.Length < 924 Then
                    H07 += New String(" ", 924 - H07.Length)
                End If
                If H08.Length < 924 Then
                    H08 += New String(" ", 924 - H08.Length)
                End If
                If H09.Length < 924 Then
                    H09 += New String(" ", 924 - H09.Length)
                End If
                If H10.Length < 924 Then
                    H10 += New String(" ", 924 - H10.Length)
                End If
                If H11.Length < 924 Then
                    H11 += New String(" ", 924 - H11.Length)
                End If
                If H12.Length < 924 Then
                    H12 += New String(" ", 924 - H12.Length)
                End If

                strPRINT = ""
                strPRINT += JISYFDW(0, ROW) '作成者区分
                strPRINT += JISYFDW(1, ROW) '取扱区分
                ' Val turns the chosen number into a Double, and "000" left-pads it with zeros.
                ' "12" gives "012", while an empty or non-numeric value gives "000". Values of
                ' 1000 or more keep all their digits.
                strPRINT += Val(保険者ワーク).ToString("000") '保険者番号
                strPRINT += JISYFDW(3, ROW) '月次
                strPRINT += JISYFDW(4, ROW) '都道府県番号
                strPRINT += JISYFDW(5, ROW) '保健者番号
                ' Fixed 84-space filler between the header fields and the month layout.
                strPRINT += Space(84)
                ' Column 3 must match a two-digit text exactly. A code such as "1" or "13" matches
                ' nothing, and the line then holds only the header and the filler.
                strPRINT += If(JISYFDW(3, ROW) = "01", H01, If(JISYFDW(3, ROW) = "02", H02, If(JISYFDW(3, ROW) = "03", H03, If(JISYFDW(3, ROW) = "04", H04, If(JISYFDW(3, ROW) = "05", H05, If(JISYFDW(3, ROW) = "06", H06, If(JISYFDW(3, ROW) = "07", H07, If(JISYFDW(3, ROW) = "08", H08, If(JISYFDW(3, ROW) = "09", H09, If(JISYFDW(3, ROW) = "10", H10, If(JISYFDW(3, ROW) = "11", H11, If(JISYFDW(3, ROW) = "12", H12, ""))))))))))))
                ' vbNewLine ends each line with CR LF.
                strPRINT += vbNewLine

                ' Each array grows to ROW + 1 elements. New elements start as Nothing, which
                ' concatenates as an empty string when the keys are built below.
                ReDim Preserve keys0(ROW)
                ReDim Preserve keys1(ROW)
                ReDim Preserve keys2(ROW)
                ReDim Preserve keys3(ROW)
                ReDim Preserve keys4(ROW)
                ReDim Preserve keys5(ROW)
                ReDim Preserve ary(ROW)

                keys1(ROW) = JISYFDW(1, ROW)                  '取扱区分
                ' Uses the same formatted number as the printed line, so the sort order matches
                ' the written field.
                keys2(ROW) = Val(保険者ワーク).ToString("000") '保険者番号
                keys3(ROW) = JISYFDW(3, ROW)                  '月次
                ary(ROW) = strPRINT
            Next

            ' Builds each sort key as 取扱区分, then the 3-digit number, then 月次. For example, "1",
            ' "012" and "04" give "101204". keys4 and keys5 add nothing beyond index 0.
            For ROW As Integer = 0 To OUTCNT
                keys0(ROW) = keys0(ROW) & keys1(ROW) '取扱区分
                keys0(ROW) = keys0(ROW) & keys2(ROW) '保険者番号
                keys0(ROW) = keys0(ROW) & keys3(ROW) '月次
                keys0(ROW) = keys0(ROW) & keys4(ROW)
                keys0(ROW) = keys0(ROW) & keys5(ROW)
            Next

            ' Array.Sort reorders ary in step with keys0, using the current culture's string
            ' comparison. The sort is not stable, so lines with equal keys may come out in any
            ' order.
            Array.Sort(keys0, ary)

            For ROW As Integer = 0 To OUTCNT
                ' Skips empty entries. When OUTCNT = -1 this loop does not run, and the lone empty
                ' element is never written.
                If ary(ROW) <> "" Then
                    sw.Write(ary(ROW))
                End If
            Next

            ' Closing here flushes the buffered text before the Finally block checks and possibly
            ' deletes the file; the later Dispose on the closed writer does nothing further.
            sw.Close()

            ' Leaving the Try block this way still runs Finally first, then continues at EXITSUB.
            GoTo EXITSUB

        Catch ex As Exception
            ' Prefixes the message with the function name and keeps the original exception as
            ' InnerException. Finally still runs before the new exception propagates.
            Throw New Exception("DJOY06011113 " & ex.Message, ex)

        Finally
            If sw IsNot Nothing Then sw.Dispose()

            ' Runs even after an exception or the GoTo below. With OUTCNT = -1 no row was written,
            ' so the empty file just created is deleted. Otherwise OUTCNT + 1, the row count, is
            ' added to JISCNT.
            If OUTCNT = -1 And File.Exists(gPATH) = True Then
                File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If rs IsNot Nothing Then rs.Dispose()

        End Try

EXITSUB:

        ' Reached only when the Try block finished without an exception.
        DJOY06011113 = True

    End Function

End Class
