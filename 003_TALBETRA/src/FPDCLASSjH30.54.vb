' Loads fixed-width records from a Shift-JIS text file into the shared two-dimensional string
' array JISYFDW2, whose first index selects one of 201 columns and whose second index selects a
' row. DJIY060111Z01 takes the lines whose characters 7–8 are "01". DJIY060111Z02 takes those
' whose characters 7–8 are "02" or "03". Each maps its own layout onto columns 0–6 plus a run of
' columns from 8 upward. Both append after any rows already present, so calling them one after
' another stacks their rows in call order in the same array. On any exception, each one restores
' the array to the row count it had on entry and returns False.
Imports System.IO
Imports System.Text
Imports System.Web.UI

Partial Public Class FPDCLASSjH30

    '1
    Public Function DJIY060111Z01(ByVal gFILE As String) As Boolean

        ' False is the result for a missing file and for any exception; True is set only after the
        ' file has been read and either holds no matching lines or has had all its matching lines
        ' appended.
        DJIY060111Z01 = False
        ' Set only after the ReDim succeeds, so a failure before or during it leaves wKEEP at -2
        ' and the Catch leaves the array alone.
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try


            ' A missing file returns False before anything is read or changed.
            If IO.File.Exists(gFILE) = False Then
                DJIY060111Z01 = False
                Exit Function
            End If

            Dim BUFARR() As String = Nothing
            Dim BUFDATA As String = ""

            ' Code page 932 is Shift-JIS. The layout is in bytes; PadNameField pads the name field so
            ' that the Substring positions below, which count characters, match it.
            Dim code As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim sr As New System.IO.StreamReader(gFILE, code)
            Dim txt As String = sr.ReadToEnd
            Dim ARRY2BOTTOM As Integer = 0
            Dim DATALIST As Integer = -1

            sr.Close()

            ' Records must end in CRLF; with bare LF line ends the whole text stays one element.
            BUFARR = Split(txt, vbCrLf)

            Dim KAISU As Integer = 0
            ' This first pass counts matching lines so the array can be grown once to its final
            ' size. Any non-empty line shorter than 9 characters makes Substring throw here,
            ' before the array is touched, so the call returns False with JISYFDW2 unchanged.
            For BC = 0 To BUFARR.Length - 1
                If BUFARR(BC) <> "" Then
                    Dim KOMOKU As String = BUFARR(BC).Substring(7, 2)
                    If KOMOKU = "01" Then
                        KAISU = KAISU + 1
                    End If
                End If
            Next

            ' A file with no "01" lines, including an empty file, counts as success and adds
            ' nothing.
            If KAISU = 0 Then
                DJIY060111Z01 = True
                Exit Function
            End If

            If JISYFDW2 Is Nothing Then

                ' This gives 201 columns (0 to 200) by KAISU rows; for example, KAISU = 3 gives
                ' rows 0 to 2.
                ReDim JISYFDW2(200, KAISU - 1)
                wKEEP = -1
                ARRY2BOTTOM = 0
            Else
                ' Worked example: 5 existing rows and KAISU = 3 give ARRY2BOTTOM = 5 and a new
                ' upper bound of 5 - 1 + 3 = 7, so rows 5, 6 and 7 receive the new records. ReDim
                ' Preserve can only change the last dimension, which is why rows are the second
                ' index.
                ARRY2BOTTOM = JISYFDW2.GetLength(1)

                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + KAISU)
                wKEEP = ARRY2BOTTOM

            End If


            For FC = 0 To BUFARR.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If BUFARR(FC) = "" Then Continue For
                BUFDATA = BUFARR(FC)
                If BUFDATA.Substring(7, 2) = "01" Then
                    DATALIST = DATALIST + 1

                    ' Every column of the new row is set to "" first, so columns this layout never
                    ' fills (7 and 46 to 200) read as empty strings instead of Nothing.
                    For GC As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(GC, DATALIST + ARRY2BOTTOM) = ""
                    Next

                    BUFDATA = PadNameField(BUFDATA, code)
                    ' Columns 0–6 are trimmed at the end and lose commas, apostrophes, semicolons
                    ' and double quotes (Chr(34)); the later columns are only trimmed, so those
                    ' characters survive there.
                    JISYFDW2(0, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '項目定義子
                    JISYFDW2(1, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '検索番号
                    JISYFDW2(2, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '表示識別
                    JISYFDW2(3, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '履歴番号
                    JISYFDW2(4, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '元号略称
                    JISYFDW2(5, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '記号
                    JISYFDW2(6, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") 'カウンタ名称

                    ' From here, each group of four columns spans 49 characters: a 6-character
                    ' field, 4 skipped characters, then three 13-character fields (100–105, skip
                    ' 106–109, then 110, 123 and 136). The next group starts at 100 + 49 = 149,
                    ' and so on up to 492.
                    JISYFDW2(8, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(100, 6).TrimEnd '4月
                    JISYFDW2(9, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(110, 13).TrimEnd

                    JISYFDW2(10, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(123, 13).TrimEnd
                    JISYFDW2(11, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(136, 13).TrimEnd

                    JISYFDW2(12, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(149, 6).TrimEnd '5月
                    JISYFDW2(13, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(159, 13).TrimEnd
                    JISYFDW2(14, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(172, 13).TrimEnd
                    JISYFDW2(15, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(185, 13).TrimEnd

                    JISYFDW2(16, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(198, 6).TrimEnd '6月
                    JISYFDW2(17, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(208, 13).TrimEnd
                    JISYFDW2(18, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(221, 13).TrimEnd
                    JISYFDW2(19, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(234, 13).TrimEnd

                    JISYFDW2(20, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(247, 6).TrimEnd '7月
                    JISYFDW2(21, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(257, 13).TrimEnd
                    JISYFDW2(22, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(270, 13).TrimEnd
                    JISYFDW2(23, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(283, 13).TrimEnd

                    JISYFDW2(24, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(296, 6).TrimEnd '8月
                    JISYFDW2(25, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(306, 13).TrimEnd
                    JISYFDW2(26, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(319, 13).TrimEnd
                    JISYFDW2(27, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(332, 13).TrimEnd

                    JISYFDW2(28, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(345, 6).TrimEnd  '9月
                    JISYFDW2(29, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(355, 13).TrimEnd
                    JISYFDW2(30, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(368, 13).TrimEnd
                    JISYFDW2(31, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(381, 13).TrimEnd

                    JISYFDW2(32, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(394, 6).TrimEnd  '10月
                    JISYFDW2(33, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(404, 13).TrimEnd
                    JISYFDW2(34, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(417, 13).TrimEnd
                    JISYFDW2(35, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(430, 13).TrimEnd

                    JISYFDW2(36, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(443, 6).TrimEnd  '11月
                    JISYFDW2(37, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(453, 13).TrimEnd
                    JISYFDW2(38, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(466, 13).TrimEnd
                    JISYFDW2(39, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(479, 13).TrimEnd

                    JISYFDW2(40, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(492, 6).TrimEnd  '12月
                    JISYFDW2(41, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(502, 13).TrimEnd
                    JISYFDW2(42, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(515, 13).TrimEnd
                    JISYFDW2(43, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(528, 13).TrimEnd

                    ' Two trailing 13-character fields end at 554 + 13 = 567, so every "01" line
                    ' must be at least 567 characters long after padding. A shorter line makes
                    ' Substring throw and the whole load is rolled back.
                    JISYFDW2(44, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(541, 13).TrimEnd
                    JISYFDW2(45, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(554, 13).TrimEnd




                End If

            Next
            ' The fill loop selects exactly the lines the counting loop counted, so DATALIST ends
            ' at KAISU - 1 here and the result is True.
            If DATALIST >= 0 Then
                DJIY060111Z01 = True
            End If




        Catch ex As Exception
            ' On rollback, an array created by this call is discarded. An array that already
            ' existed is cut back to its original wKEEP rows, which keep their contents. wKEEP = 0
            ' leaves an empty array rather than Nothing.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY060111Z01 = False
        Finally
        End Try

    End Function

    '2

    Public Function DJIY060111Z02(ByVal gFILE As String) As Boolean

        ' This follows the same contract as DJIY060111Z01, applied to lines whose characters 7–8
        ' are "02" or "03".
        DJIY060111Z02 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try


            If IO.File.Exists(gFILE) = False Then
                DJIY060111Z02 = False
                Exit Function
            End If

            Dim BUFARR() As String = Nothing
            Dim BUFDATA As String = ""

            Dim code As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim sr As New System.IO.StreamReader(gFILE, code)
            Dim txt As String = sr.ReadToEnd
            Dim ARRY2BOTTOM As Integer = 0
            Dim DATALIST As Integer = -1

            sr.Close()

            BUFARR = Split(txt, vbCrLf)

            Dim KAISU As Integer = 0
            For BC = 0 To BUFARR.Length - 1

                If BUFARR(BC) <> "" Then
                    Dim KOMOKU As String = BUFARR(BC).Substring(7, 2)
                    ' Lines with any other code, including "01", are skipped in both passes.
                    If KOMOKU = "02" OrElse KOMOKU = "03" Then
                        KAISU = KAISU + 1
                    End If
                End If
            Next

            If KAISU = 0 Then
                DJIY060111Z02 = True
                Exit Function
            End If

            If JISYFDW2 Is Nothing Then

                ReDim JISYFDW2(200, KAISU - 1)
                wKEEP = -1
                ARRY2BOTTOM = 0
            Else
                ' When DJIY060111Z01 ran first, its rows occupy 0 to ARRY2BOTTOM - 1 and these
                ' records follow them.
                ARRY2BOTTOM = JISYFDW2.GetLength(1)

                ReDim Preserve JISYFDW2(200, JISYFDW2.GetLength(1) - 1 + KAISU)
                wKEEP = ARRY2BOTTOM

            End If


            For FC = 0 To BUFARR.Length - 1
                If BUFARR(FC) = "" Then Continue For
                BUFDATA = BUFARR(FC)
                Dim KOMOKU As String = BUFDATA.Substring(7, 2)
                ' Or and OrElse give the same result here because both operands are plain string
                ' comparisons.
                If KOMOKU = "02" Or KOMOKU = "03" Then
                    DATALIST = DATALIST + 1

                    ' Clearing leaves columns 7 and 28 to 200 as empty strings, since this layout
                    ' fills only 0–6 and 8–27.
                    For GC As Integer = 0 To JISYFDW2.GetLength(0) - 1
                        JISYFDW2(GC, DATALIST + ARRY2BOTTOM) = ""
                    Next

                    BUFDATA = PadNameField(BUFDATA, code)
                    JISYFDW2(0, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '項目定義子
                    JISYFDW2(1, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '検索番号
                    JISYFDW2(2, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '表示識別
                    JISYFDW2(3, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '履歴番号
                    JISYFDW2(4, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '元号略称
                    JISYFDW2(5, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") '記号
                    JISYFDW2(6, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace(Chr(34), "") 'カウンタ名称

                    ' Unlike the "01" layout, this one has no 6-character fields or gaps: twenty
                    ' 13-character fields sit back to back from 100, each starting at 100 + 13 ×
                    ' (column - 8). For example, column 27 starts at 100 + 13 × 19 = 347 and ends
                    ' at 360, which is the minimum padded line length.
                    JISYFDW2(8, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(100, 13).TrimEnd '4月
                    JISYFDW2(9, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(113, 13).TrimEnd

                    JISYFDW2(10, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(126, 13).TrimEnd
                    JISYFDW2(11, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(139, 13).TrimEnd

                    JISYFDW2(12, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(152, 13).TrimEnd '5月
                    JISYFDW2(13, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(165, 13).TrimEnd
                    JISYFDW2(14, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(178, 13).TrimEnd
                    JISYFDW2(15, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(191, 13).TrimEnd

                    JISYFDW2(16, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(204, 13).TrimEnd '6月
                    JISYFDW2(17, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(217, 13).TrimEnd
                    JISYFDW2(18, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(230, 13).TrimEnd
                    JISYFDW2(19, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(243, 13).TrimEnd

                    JISYFDW2(20, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(256, 13).TrimEnd '7月
                    JISYFDW2(21, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(269, 13).TrimEnd
                    JISYFDW2(22, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(282, 13).TrimEnd
                    JISYFDW2(23, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(295, 13).TrimEnd

                    JISYFDW2(24, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(308, 13).TrimEnd '8月
                    JISYFDW2(25, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(321, 13).TrimEnd
                    JISYFDW2(26, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(334, 13).TrimEnd
                    JISYFDW2(27, DATALIST + ARRY2BOTTOM) = BUFDATA.Substring(347, 13).TrimEnd






                End If

            Next
            ' The result is True whenever at least one "02" or "03" line was appended.
            If DATALIST >= 0 Then
                DJIY060111Z02 = True
            End If

        Catch ex As Exception
            ' This is the same rollback as in DJIY060111Z01: rows appended earlier by other calls
            ' stay, and only rows from this call are dropped.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            DJIY060111Z02 = False
        Finally
        End Try

    End Function


End Class
