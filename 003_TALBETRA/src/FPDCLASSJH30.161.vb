' Loads a fixed-layout Shift-JIS text file into the shared two-dimensional table JISYFDW2, one row
' per record whose type code at characters 7 to 8 is 09 or 12. A first pass counts those records
' so the table is sized once: either created, or grown by ReDim Preserve on its last dimension,
' the only one ReDim Preserve may change. A second pass blanks each new row and slices the record
' into columns 0 to 23. Successive calls append after the rows already held, and a failed call
' shrinks the table back.
Imports System.IO
Partial Public Class FPDCLASSjH30


    '---------------------------------------------------------------------
    '   保険者一覧表（総括票）作成
    '---------------------------------------------------------------------
    Public Function DJIY0702FZ05(ByVal gFILE As String) As Boolean

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            'ファイル存在チェック
            If File.Exists(gFILE) = False Then
                ' A missing file gives False and leaves the table untouched.
                DJIY0702FZ05 = False
                Exit Function
            End If

            Dim xyz() As String = Nothing
            Dim pd1 As String = ""
            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim dr As New StreamReader(gFILE, encoding)
            Dim allData As String = dr.ReadToEnd()
            Dim intcnt As Integer = 0
            Dim intcnt9 As Integer = -1

            'ファイルをクローズ
            dr.Close()

            '行単位で分ける
            xyz = Split(allData, Microsoft.VisualBasic.vbCrLf)
            Dim reccnt As Integer = 0
            ' A non-empty line shorter than nine characters throws here, before wKEEP changes, so
            ' the catch leaves the table as it was.
            For pi1 As Integer = 0 To xyz.Length - 1
                If xyz(pi1) <> "" Then
                    Dim dat01 As String = xyz(pi1).Substring(7, 2)
                    If dat01 = "09" OrElse dat01 = "12" Then
                        reccnt = reccnt + 1
                    End If
                End If
            Next

            ' A file with no 09 or 12 records still counts as success and leaves the table
            ' unchanged.
            If reccnt = 0 Then
                DJIY0702FZ05 = True
                Exit Function
            End If

            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, reccnt - 1)
                wKEEP = -1
                intcnt = 0
            Else
                ' Example: with 5 rows held and reccnt 3, intcnt is 5 and the table grows to row
                ' indices 0 to 7. The new rows land at 5, 6 and 7 as intcnt9 runs 0 to 2.
                intcnt = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + reccnt)
                wKEEP = intcnt
            End If

            For pi1 As Integer = 0 To xyz.Length - 1
                ' Empty lines are skipped, including the one Split leaves after a
                ' final CrLf.
                If xyz(pi1) = "" Then Continue For

                pd1 = xyz(pi1)

                Dim dat01 As String = pd1.Substring(7, 2)
                If dat01 = "09" Or dat01 = "12" Then
                    intcnt9 = intcnt9 + 1
                    ' Each new row's 201 columns start as empty strings, so column 7 and columns
                    ' 24 to 200, which this method never fills, hold "" rather than Nothing.
                    For i As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(i, intcnt9 + intcnt) = ""
                    Next
                    pd1 = PadNameField(pd1, encoding)
                    ' Columns 0 to 6 are trimmed and have commas, apostrophes, semicolons and
                    ' double quotes removed. Columns 8 onward are only trimmed.
                    JISYFDW2(0, intcnt9 + intcnt) = pd1.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(1, intcnt9 + intcnt) = pd1.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(2, intcnt9 + intcnt) = pd1.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(3, intcnt9 + intcnt) = pd1.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(4, intcnt9 + intcnt) = pd1.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(5, intcnt9 + intcnt) = pd1.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(6, intcnt9 + intcnt) = pd1.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                    JISYFDW2(8, intcnt9 + intcnt) = pd1.Substring(100, 10).TrimEnd
                    ' From offset 110 each field is 13 characters, so column 23 ends at 305. A
                    ' padded line shorter than that throws and triggers the rollback.
                    JISYFDW2(9, intcnt9 + intcnt) = pd1.Substring(110, 13).TrimEnd
                    JISYFDW2(10, intcnt9 + intcnt) = pd1.Substring(123, 13).TrimEnd
                    JISYFDW2(11, intcnt9 + intcnt) = pd1.Substring(136, 13).TrimEnd
                    JISYFDW2(12, intcnt9 + intcnt) = pd1.Substring(149, 13).TrimEnd
                    JISYFDW2(13, intcnt9 + intcnt) = pd1.Substring(162, 13).TrimEnd
                    JISYFDW2(14, intcnt9 + intcnt) = pd1.Substring(175, 13).TrimEnd
                    JISYFDW2(15, intcnt9 + intcnt) = pd1.Substring(188, 13).TrimEnd
                    JISYFDW2(16, intcnt9 + intcnt) = pd1.Substring(201, 13).TrimEnd
                    JISYFDW2(17, intcnt9 + intcnt) = pd1.Substring(214, 13).TrimEnd
                    JISYFDW2(18, intcnt9 + intcnt) = pd1.Substring(227, 13).TrimEnd
                    JISYFDW2(19, intcnt9 + intcnt) = pd1.Substring(240, 13).TrimEnd
                    JISYFDW2(20, intcnt9 + intcnt) = pd1.Substring(253, 13).TrimEnd
                    JISYFDW2(21, intcnt9 + intcnt) = pd1.Substring(266, 13).TrimEnd
                    JISYFDW2(22, intcnt9 + intcnt) = pd1.Substring(279, 13).TrimEnd
                    JISYFDW2(23, intcnt9 + intcnt) = pd1.Substring(292, 13).TrimEnd
                End If
            Next
            ' Execution reaches here only with reccnt above zero, so at least one row has been
            ' written and the result is True.
            If intcnt9 >= 0 Then
                DJIY0702FZ05 = True
            End If

        Catch ex As Exception
            ' A line too short for an offset ends here, and the table is put back as it was before
            ' the call.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Shrinking back to wKEEP rows drops each row this call added, for example from 8
                ' rows back to 5.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY0702FZ05 = False
        Finally

        End Try
    End Function

End Class
