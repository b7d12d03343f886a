' Writes a Shift_JIS file of fixed-layout person change records, one line for each row 0 to OUTCNT
' of the shared JISYFDW table. Each line starts with header fields, a three-digit insurer number
' and 84 spaces, followed by a data block chosen by the record code in column 3. Lines are sorted
' by a composite key before writing. Afterwards an empty result deletes the file, and otherwise
' JISCNT grows by the row count.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.Text
Imports System.IO
Imports System.Data.OleDb

Imports System.Web.HttpContext

Partial Public Class FPDCLASSjH30
    '被保険者異動情報CSVファイル作成

    Public Function DJOY0601217(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '****************************************************************
        'RECE_Hファイル作成（個人異動）ＣＳＶ
        '****************************************************************
        Dim OdbcDR As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim f As Boolean

        ' The key and line arrays are declared outside this method, so they are reset here to one
        ' empty element. This keeps entries from an earlier call out of the sort.
        ReDim keys0(0) : ReDim keys1(0) : ReDim keys2(0) : ReDim keys3(0) : ReDim keys4(0) : ReDim keys5(0)
        ReDim ary(0)
        keys0(0) = "" : keys1(0) = "" : keys2(0) = "" : keys3(0) = "" : keys4(0) = "" : keys5(0) = ""
        ary(0) = ""
        f = False
        Dim SW1 As StreamWriter = Nothing
        Try
            Dim enc As Encoding = Encoding.GetEncoding(932)
            ' Code page 932 is Shift_JIS, and False overwrites any existing file at gPATH.
            SW1 = New StreamWriter(gPATH, False, enc)

            ' The loop runs OUTCNT + 1 times. With OUTCNT = -1 it never runs.
            For i = 0 To OUTCNT
                ' The insurer master lookup may give a replacement number. A result of "0" is
                ' treated like no result, so column 2 is used instead.
                Dim h As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                If h = "0" Then h = ""
                Dim w_hknjanum As String = If(h = "", JISYFDW(2, i), h)
                ' The six blocks pick different column sets, and only one is kept, by the code in
                ' column 3. Blocks 3 to 6 leave out columns 47 to 53.
                Dim mDATA1 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(48, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(49, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(50, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(51, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(52, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(53, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i)
                Dim mDATA2 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(47, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(48, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(49, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(50, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(51, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(52, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(53, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i)
                Dim mDATA3 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i)
                Dim mDATA4 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)
                Dim mDATA5 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)
                Dim mDATA6 As String = JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i)
                ' Each block is padded with spaces to 924 characters. A longer block is kept at
                ' full length, not cut.
                If mDATA1.Length < 924 Then mDATA1 &= New String(" ", 924 - mDATA1.Length)
                If mDATA2.Length < 924 Then mDATA2 &= New String(" ", 924 - mDATA2.Length)
                If mDATA3.Length < 924 Then mDATA3 &= New String(" ", 924 - mDATA3.Length)
                If mDATA4.Length < 924 Then mDATA4 &= New String(" ", 924 - mDATA4.Length)
                If mDATA5.Length < 924 Then mDATA5 &= New String(" ", 924 - mDATA5.Length)
                If mDATA6.Length < 924 Then mDATA6 &= New String(" ", 924 - mDATA6.Length)
                SQL = ""
                SQL &= JISYFDW(0, i) '1
                SQL &= JISYFDW(1, i) '2
                ' Val turns the number into a value before formatting, so "7" becomes "007". Text
                ' with no leading digits becomes 0 and gives "000".
                SQL &= Val(w_hknjanum).ToString("000") '3
                SQL &= JISYFDW(3, i) '4
                SQL &= JISYFDW(4, i) '5
                SQL &= JISYFDW(5, i) '6
                SQL &= Space(84)
                ' Codes "01" to "06" pick mDATA1 to mDATA6. Any other code leaves the line ending
                ' after the 84 spaces.
                SQL &= If(JISYFDW(3, i) = "01", mDATA1, If(JISYFDW(3, i) = "02", mDATA2, If(JISYFDW(3, i) = "03", mDATA3, If(JISYFDW(3, i) = "04", mDATA4, If(JISYFDW(3, i) = "05", mDATA5, If(JISYFDW(3, i) = "06", mDATA6, ""))))))
                SQL &= vbCrLf

                ' ReDim Preserve grows each array by one slot while keeping earlier entries. The
                ' new slots start as Nothing.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' keys0, keys4 and keys5 get no value here, so the sort key comes from keys1 to
                ' keys3 alone.
                keys1(i) = JISYFDW(1, i)
                keys2(i) = Val(w_hknjanum).ToString("000")
                keys3(i) = JISYFDW(3, i)
                ary(i) = SQL
            Next

            For i = 0 To OUTCNT
                ' Nothing joined with a string gives that string. For example, keys1 "13", keys2
                ' "005" and keys3 "02" give the key "1300502".
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next
            ' ary is reordered in step with keys0, so each line moves with its own key.
            Array.Sort(keys0, ary)

            For i = 0 To OUTCNT
                ' Empty entries are skipped, so the single blank slot left when OUTCNT = -1 writes
                ' nothing.
                If ary(i) <> "" Then SW1.Write(ary(i))
            Next i

            ' Closing here flushes the file before Finally runs. Setting SW1 to Nothing stops
            ' Finally from disposing it a second time.
            SW1.Close() : SW1 = Nothing

        Catch ex As Exception
            ' The method name is put in front of the message, and the first exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY0601217 " & ex.Message, ex)
        Finally
            If SW1 IsNot Nothing Then SW1.Dispose()
            ' This runs even after an error. With OUTCNT = -1 no rows exist, so the empty file is
            ' removed. Otherwise OUTCNT + 1, the row count, is added to JISCNT.
            If OUTCNT = -1 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If IsNothing(OdbcDR) = False Then OdbcDR.Dispose() : OdbcDR = Nothing
        End Try

        ' This is reached only when no exception was thrown, because Catch rethrows, so a normal
        ' return always gives True.
        f = True
        DJOY0601217 = f
    End Function

End Class
