' Writes the records held in JISYFDW to the file at gPATH as Shift-JIS (code page 932) text, one
' line per record, in sorted order. Each line has a header from fields 0, 1, 3, 4 and 5 plus a
' three-digit billing insurer number, then 84 spaces and a body chosen by field 3. All lines are
' built first and paired with sort keys in keys0 to keys5 and ary. The lines are then sorted
' together with their keys and written. Afterwards, a run with no records deletes the file, and
' any other run adds its record count to JISCNT.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30

    Public Function DJOY060123(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        DJOY060123 = False
        Dim OdbcReader As OdbcDataReader = Nothing
        Dim 保険者番号 As String = ""

        ' Resetting the shared arrays to one empty element stops entries from an earlier call
        ' reaching the sort. With OUTCNT = -1 this lone empty entry is all that gets sorted, and
        ' it is skipped when writing.
        ReDim keys0(0) : ReDim keys1(0) : ReDim keys2(0) : ReDim keys3(0) : ReDim keys4(0) : ReDim keys5(0) : ReDim ary(0)
        keys0(0) = "" : keys1(0) = "" : keys2(0) = "" : keys3(0) = "" : keys4(0) = "" : keys5(0) = "" : ary(0) = ""
        Dim sw As StreamWriter = Nothing
        Try

            Dim enc As Encoding = Encoding.GetEncoding(932)
            sw = New StreamWriter(gPATH, False, enc)

            For idx As Integer = 0 To OUTCNT
                Dim seikyu_hcd As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, idx) & " and TCD=" & JISYFDW(1, idx))
                ' The master's OLDHCD value replaces field 2 as the insurer number when one is
                ' found. A result of "0" counts as none, so field 2 is kept.
                If seikyu_hcd = "0" Then seikyu_hcd = ""

                Dim seikyu_hno As String = If(seikyu_hcd <> "", seikyu_hcd, JISYFDW(2, idx))

                Dim out1 As String = ""
                out1 = JISYFDW(77, idx) & JISYFDW(78, idx) & JISYFDW(47, idx) & JISYFDW(79, idx) & JISYFDW(80, idx) & JISYFDW(81, idx) & JISYFDW(48, idx) & JISYFDW(82, idx) & JISYFDW(83, idx) & JISYFDW(84, idx) & JISYFDW(49, idx) & JISYFDW(85, idx) & JISYFDW(86, idx) & JISYFDW(87, idx) & JISYFDW(50, idx) & JISYFDW(88, idx) & JISYFDW(89, idx) & JISYFDW(90, idx) & JISYFDW(51, idx) & JISYFDW(91, idx) & JISYFDW(92, idx) & JISYFDW(93, idx) & JISYFDW(52, idx) & JISYFDW(94, idx) & JISYFDW(95, idx) & JISYFDW(96, idx) & JISYFDW(53, idx) & JISYFDW(97, idx) & JISYFDW(98, idx) & JISYFDW(99, idx) & JISYFDW(100, idx) & JISYFDW(101, idx) & JISYFDW(102, idx) & JISYFDW(103, idx) & JISYFDW(104, idx)

                Dim out2 As String = ""
                out2 = JISYFDW(77, idx) & JISYFDW(78, idx) & JISYFDW(47, idx) & JISYFDW(79, idx) & JISYFDW(80, idx) & JISYFDW(81, idx) & JISYFDW(48, idx) & JISYFDW(82, idx) & JISYFDW(83, idx) & JISYFDW(84, idx) & JISYFDW(49, idx) & JISYFDW(85, idx) & JISYFDW(86, idx) & JISYFDW(87, idx) & JISYFDW(50, idx) & JISYFDW(88, idx) & JISYFDW(89, idx) & JISYFDW(90, idx) & JISYFDW(51, idx) & JISYFDW(91, idx) & JISYFDW(92, idx) & JISYFDW(93, idx) & JISYFDW(52, idx) & JISYFDW(94, idx) & JISYFDW(95, idx) & JISYFDW(96, idx) & JISYFDW(53, idx) & JISYFDW(97, idx) & JISYFDW(98, idx) & JISYFDW(99, idx) & JISYFDW(100, idx) & JISYFDW(101, idx) & JISYFDW(102, idx) & JISYFDW(103, idx) & JISYFDW(104, idx) & JISYFDW(105, idx) & JISYFDW(106, idx) & JISYFDW(107, idx)

                ' Bodies shorter than 924 characters are padded with spaces; longer ones are not
                ' cut.
                If out1.Length < 924 Then
                    out1 = out1 & New String(" "c, 924 - out1.Length)
                End If
                If out2.Length < 924 Then
                    out2 = out2 & New String(" "c, 924 - out2.Length)
                End If

                Dim out As String = ""
                out = ""
                out = out & JISYFDW(0, idx)
                out = out & JISYFDW(1, idx)
                ' Val followed by ToString("000") gives three digits, so "7" becomes "007", and
                ' text that Val cannot read becomes "000".
                out = out & Val(seikyu_hno).ToString("000")
                out = out & JISYFDW(3, idx)
                out = out & JISYFDW(4, idx)
                out = out & JISYFDW(5, idx)
                out = out & New String(" "c, 84)
                ' Field 3 "01" picks the body without fields 105 to 107, and "02" picks the body
                ' with them. Any other value leaves the line with only its header and padding.
                out = out & If(JISYFDW(3, idx) = "01", out1, If(JISYFDW(3, idx) = "02", out2, ""))
                out = out & vbCrLf

                ReDim Preserve keys0(idx)
                ReDim Preserve keys1(idx)
                ReDim Preserve keys2(idx)
                ReDim Preserve keys3(idx)
                ReDim Preserve keys4(idx)
                ReDim Preserve keys5(idx)
                ReDim Preserve ary(idx)

                keys1(idx) = JISYFDW(1, idx)
                keys2(idx) = Val(seikyu_hno).ToString("000")
                keys3(idx) = JISYFDW(3, idx)
                ary(idx) = out
            Next

            For i As Integer = 0 To OUTCNT
                ' keys4 and keys5 are never filled, so the key is field 1, the insurer number and
                ' field 3. For example, "13" + "007" + "01" gives "1300701".
                keys0(i) &= keys1(i)
                keys0(i) &= keys2(i)
                keys0(i) &= keys3(i)
                keys0(i) &= keys4(i)
                keys0(i) &= keys5(i)
            Next

            ' Sorting keys0 moves ary in step with it, so the lines come out ordered by that key.
            Array.Sort(keys0, ary)

            For i As Integer = 0 To OUTCNT
                If ary(i) <> "" Then
                    sw.Write(ary(i))
                End If
            Next

            sw.Close()

        Catch ex As Exception
            ' Any failure is rethrown with the function name prefixed, so the function either
            ' returns True or throws.
            Throw New Exception("DJOY060123 " + ex.Message, ex)
        Finally
            If sw IsNot Nothing Then sw.Dispose()
            ' This runs even after an exception. With no records the empty file is removed;
            ' otherwise JISCNT grows by OUTCNT + 1.
            If OUTCNT = -1 And IO.File.Exists(gPATH) Then
                IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()
        End Try

        DJOY060123 = True
    End Function

End Class
