' Loads fixed-width text records from a file decoded with code page 932 into the shared
' two-dimensional string table JISYFDW2. DJIY0802F02 takes lines of kind "02" or "04", DJIY0802F03
' kind "03" and DJIY0802F04 kinds "05" or "07", where the kind is the two characters at offset 7.
' Each loader reads the whole file, counts its matching lines and grows the table's second
' dimension by exactly that count. It then fills the new rows, so rows left by earlier calls stay
' in place and the new ones follow them. Every row gets the same 100-character header in columns 0
' to 6, while the detail columns from 8 on follow each kind's own layout. If an exception is
' thrown after the table has grown, the loader shrinks or clears the table back to its earlier
' state and returns False.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False when the file does not exist or any step throws. It returns True both when the
    ''' file has no kind "02" or "04" line and when every such line was stored, so a caller that
    ''' must tell these apart has to compare the table's row count before and after the call.
    ''' </summary>
    Public Function DJIY0802F02(ByVal gFILE As String) As Boolean
        Dim ans As Boolean = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If System.IO.File.Exists(gFILE) = False Then
                ans = False
                Exit Try
            End If
            Dim READTEXT() As String = Nothing
            Dim LINEX As String = ""
            Dim SR1 As System.IO.StreamReader = Nothing
            Dim EncodingJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' The file is opened and read completely before the table is touched, so a failure to
            ' open or read it leaves wKEEP at -2 and the catch block changes nothing.
            SR1 = New System.IO.StreamReader(gFILE, EncodingJIS)
            Dim alltext As String = SR1.ReadToEnd
            ' i310 is the row index where this call's first row goes, and LCOUNT is the zero-based
            ' index of the last matching line stored so far, starting at -1.
            Dim i310 As Integer = 0
            Dim LCOUNT As Integer = -1
            SR1.Close()

            ' Only CRLF ends a record, so a file with bare LF endings arrives as a single element
            ' and only its first nine characters decide whether anything matches.
            READTEXT = Split(alltext, vbCrLf)
            Dim LL As Integer = 0
            ' This counting pass sizes the table before any row is written. A non-empty line
            ' shorter than nine characters makes Substring(7, 2) throw here, before wKEEP is set,
            ' so the call returns False with the table untouched.
            For i10 As Integer = 0 To READTEXT.Length - 1
                If READTEXT(i10) <> "" Then
                    Select Case READTEXT(i10).Substring(7, 2)
                        Case "02", "04"
                            LL += 1
                    End Select
                End If
            Next i10
            ' With no matching line the call succeeds without creating or growing the table, so a
            ' table that was Nothing stays Nothing.
            If LL = 0 Then
                ans = True
                Exit Try
            End If
            ' Rows are the second dimension because ReDim Preserve may only resize the last
            ' dimension, while the 201 columns (indices 0 to 200) stay fixed. Example: a table
            ' with 5 rows and a file with 3 matching lines gives i310 = 5 and a new upper bound of
            ' 4 + 3 = 7, so the new rows are 5, 6 and 7.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, LL - 1)
                ' wKEEP changes only after the resize has succeeded, so the catch block undoes
                ' exactly what this call did to the table.
                wKEEP = -1
                i310 = 0
            Else
                i310 = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, (JISYFDW2.GetLength(1) - 1) + LL)
                wKEEP = i310
            End If

            ' Empty lines are skipped, as in the counting pass.
            For i10 As Integer = 0 To READTEXT.Length - 1
                If READTEXT(i10) = "" Then
                    Continue For
                End If
                LINEX = READTEXT(i10)

                ' The kind test reads the raw line, the same characters the counting pass checked,
                ' so this pass selects exactly LL lines and LCOUNT ends at LL - 1.
                Select Case LINEX.Substring(7, 2)
                    Case "02", "04"
                        ' Because LCOUNT starts at -1, the first matching line lands in row i310
                        ' and the last in row i310 + LL - 1.
                        LCOUNT = LCOUNT + 1
                        ' Every one of the 201 columns of the new row is set to an empty string
                        ' first. Columns this layout never writes, such as 7 and 16 to 200 here,
                        ' therefore read as "" rather than Nothing.
                        For i20 As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(i20, LCOUNT + i310) = ""
                        Next i20

                        ' All slicing below works on the string PadNameField returns, not on the
                        ' raw line, so the layout offsets apply to its result.
                        LINEX = PadNameField(LINEX, EncodingJIS)
                        ' The header spans characters 0 to 99 in seven fields of widths 2, 2, 3,
                        ' 2, 6, 1 and 84 (2 + 2 + 3 + 2 + 6 + 1 + 84 = 100). Each header value is
                        ' right-trimmed and then has commas, single quotes, semicolons and double
                        ' quotes removed, while the detail values below are only right-trimmed.
                        JISYFDW2(0, LCOUNT + i310) = LINEX.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レコード区分
                        JISYFDW2(1, LCOUNT + i310) = LINEX.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '識別区分
                        JISYFDW2(2, LCOUNT + i310) = LINEX.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '事業所番号
                        JISYFDW2(3, LCOUNT + i310) = LINEX.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '記録区分
                        JISYFDW2(4, LCOUNT + i310) = LINEX.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '診療年月
                        JISYFDW2(5, LCOUNT + i310) = LINEX.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '用途区分
                        JISYFDW2(6, LCOUNT + i310) = LINEX.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '予備
                        ' //明細部
                        JISYFDW2(8, LCOUNT + i310) = LINEX.Substring(100, 13).TrimEnd   '公費等の県コード 2+3
                        ' Detail fields are consecutive 13-character slots starting at 100. A
                        ' matching line therefore needs at least 191 + 13 = 204 characters, and a
                        ' shorter one throws, and the table is put back as it was before the call.
                        JISYFDW2(9, LCOUNT + i310) = LINEX.Substring(113, 13).TrimEnd   '公費負担者番号
                        JISYFDW2(10, LCOUNT + i310) = LINEX.Substring(126, 13).TrimEnd  '公費負担医療の受給者番号
                        JISYFDW2(11, LCOUNT + i310) = LINEX.Substring(139, 13).TrimEnd  '公費給付率
                        JISYFDW2(12, LCOUNT + i310) = LINEX.Substring(152, 13).TrimEnd  '公費優先順位1
                        JISYFDW2(13, LCOUNT + i310) = LINEX.Substring(165, 13).TrimEnd  '公費優先順位2
                        JISYFDW2(14, LCOUNT + i310) = LINEX.Substring(178, 13).TrimEnd  '公費優先順位3
                        JISYFDW2(15, LCOUNT + i310) = LINEX.Substring(191, 13).TrimEnd  '公費優先順位4

                End Select
            Next i10

            ' LCOUNT stays -1 only when no matching line was loaded.
            If LCOUNT >= 0 Then
                ans = True
            End If
        Catch ex As Exception
            ' Any exception ends in False, whether from a short line or a failed read, and the
            ' table is put back as it was before the call.
            If wKEEP = -1 Then
                ' A table this call created is dropped entirely, returning the field to Nothing as
                ' it was before.
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' A table that already existed is shrunk back to its wKEEP rows, discarding the
                ' appended ones. In the earlier example the upper bound 7 returns to 4, and rows 0
                ' to 4 keep their data because ReDim Preserve keeps elements inside the new
                ' bounds.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ans = False
        Finally

        End Try
        Return ans
    End Function
    ''' <summary>
    ''' Same flow and return rules as DJIY0802F02, but it takes kind "03" lines and fills detail
    ''' columns 8 to 77 from a longer layout.
    ''' </summary>
    Public Function DJIY0802F03(ByVal gFILE As String) As Boolean
        Dim ans As Boolean = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If System.IO.File.Exists(gFILE) = False Then
                ans = False
                Exit Try
            End If
            Dim READTEXT() As String = Nothing
            Dim LINEX As String = ""
            Dim SR1 As System.IO.StreamReader = Nothing
            Dim EncodingJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' A failure to open or read the file happens before wKEEP changes, so it returns False
            ' with the table as it was.
            SR1 = New System.IO.StreamReader(gFILE, EncodingJIS)
            Dim alltext As String = SR1.ReadToEnd
            Dim i310 As Integer = 0
            Dim LCOUNT As Integer = -1
            SR1.Close()

            ' Only CRLF separates records. A trailing CRLF gives an empty element, which the
            ' filling loop skips.
            READTEXT = Split(alltext, vbCrLf)
            Dim LL As Integer = 0
            For i10 As Integer = 0 To READTEXT.Length - 1
                If READTEXT(i10) <> "" Then
                    ' A non-empty line under nine characters throws here and ends the call with
                    ' False before the table is resized.
                    Select Case READTEXT(i10).Substring(7, 2)
                        Case "03"
                            LL += 1
                    End Select
                End If
            Next i10
            If LL = 0 Then
                ans = True
                Exit Try
            End If
            ' The table grows by exactly LL rows. A first call creates it with LL rows, and a
            ' later call appends LL rows after the existing GetLength(1) rows.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, LL - 1)
                wKEEP = -1
                i310 = 0
            Else
                i310 = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, (JISYFDW2.GetLength(1) - 1) + LL)
                wKEEP = i310
            End If

            ' Empty lines are skipped, as in the counting pass.
            For i10 As Integer = 0 To READTEXT.Length - 1
                If READTEXT(i10) = "" Then
                    Continue For
                End If
                LINEX = READTEXT(i10)

                Select Case LINEX.Substring(7, 2)
                    Case "03"

                        ' Rows are filled in file order, from row i310 up to i310 + LL - 1.
                        LCOUNT = LCOUNT + 1
                        For i20 As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(i20, LCOUNT + i310) = ""
                        Next i20

                        ' Header columns 0 to 6 are cut from the padded line exactly as in
                        ' DJIY0802F02, with the same character removal.
                        LINEX = PadNameField(LINEX, EncodingJIS)
                        JISYFDW2(0, LCOUNT + i310) = LINEX.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レコード区分
                        JISYFDW2(1, LCOUNT + i310) = LINEX.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '識別区分
                        JISYFDW2(2, LCOUNT + i310) = LINEX.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '事業所番号
                        JISYFDW2(3, LCOUNT + i310) = LINEX.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '記録区分
                        JISYFDW2(4, LCOUNT + i310) = LINEX.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '診療年月
                        JISYFDW2(5, LCOUNT + i310) = LINEX.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '用途区分
                        JISYFDW2(6, LCOUNT + i310) = LINEX.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '予備
                        '//明細部
                        JISYFDW2(8, LCOUNT + i310) = LINEX.Substring(100, 10).TrimEnd   '10桁の医療機関コード
                        JISYFDW2(9, LCOUNT + i310) = LINEX.Substring(110, 13).TrimEnd   '保険種別1
                        JISYFDW2(10, LCOUNT + i310) = LINEX.Substring(123, 13).TrimEnd  '本人職員数1
                        JISYFDW2(11, LCOUNT + i310) = LINEX.Substring(136, 13).TrimEnd  '被扶養者・本人以外数1
                        JISYFDW2(12, LCOUNT + i310) = LINEX.Substring(149, 13).TrimEnd  '保険種別2
                        JISYFDW2(13, LCOUNT + i310) = LINEX.Substring(162, 13).TrimEnd  '本人職員数2
                        JISYFDW2(14, LCOUNT + i310) = LINEX.Substring(175, 13).TrimEnd  '被扶養者・本人以外数2
                        JISYFDW2(15, LCOUNT + i310) = LINEX.Substring(188, 13).TrimEnd  '保険種別3
                        JISYFDW2(16, LCOUNT + i310) = LINEX.Substring(201, 13).TrimEnd  '保険3本人職員数
                        JISYFDW2(17, LCOUNT + i310) = LINEX.Substring(214, 13).TrimEnd  '保険3被扶養者・本人以外
                        ' The 10-wide slots fall on different places within the three-column
                        ' groups (columns 18, 28, 38 and so on), so a slot's width cannot be told
                        ' from the field's place in its group.
                        JISYFDW2(18, LCOUNT + i310) = LINEX.Substring(227, 10).TrimEnd  '保険種別4 15-18
                        JISYFDW2(19, LCOUNT + i310) = LINEX.Substring(237, 13).TrimEnd  '保険4本人職員数
                        JISYFDW2(20, LCOUNT + i310) = LINEX.Substring(250, 13).TrimEnd  '保険4被扶養者・本人以外
                        JISYFDW2(21, LCOUNT + i310) = LINEX.Substring(263, 13).TrimEnd  '保険種別5
                        JISYFDW2(22, LCOUNT + i310) = LINEX.Substring(276, 13).TrimEnd  '保険5本人職員数
                        JISYFDW2(23, LCOUNT + i310) = LINEX.Substring(289, 13).TrimEnd  '保険5被扶養者・本人以外
                        JISYFDW2(24, LCOUNT + i310) = LINEX.Substring(302, 13).TrimEnd  '保険種別6 24-25
                        JISYFDW2(25, LCOUNT + i310) = LINEX.Substring(315, 13).TrimEnd  '保険6本人職員数
                        JISYFDW2(26, LCOUNT + i310) = LINEX.Substring(328, 13).TrimEnd  '保険6被扶養者・本人以外
                        JISYFDW2(27, LCOUNT + i310) = LINEX.Substring(341, 13).TrimEnd  '保険種別7
                        JISYFDW2(28, LCOUNT + i310) = LINEX.Substring(354, 10).TrimEnd  '保険7本人職員数
                        JISYFDW2(29, LCOUNT + i310) = LINEX.Substring(364, 13).TrimEnd  '保険7被扶養者・本人以外
                        JISYFDW2(30, LCOUNT + i310) = LINEX.Substring(377, 13).TrimEnd  '保険種別8
                        JISYFDW2(31, LCOUNT + i310) = LINEX.Substring(390, 13).TrimEnd  '保険8本人職員数
                        JISYFDW2(32, LCOUNT + i310) = LINEX.Substring(403, 13).TrimEnd  '保険8被扶養者・本人以外
                        JISYFDW2(33, LCOUNT + i310) = LINEX.Substring(416, 13).TrimEnd  '保険種別9
                        JISYFDW2(34, LCOUNT + i310) = LINEX.Substring(429, 13).TrimEnd  '保険9本人職員数
                        JISYFDW2(35, LCOUNT + i310) = LINEX.Substring(442, 13).TrimEnd  '保険9被扶養者・本人以外
                        JISYFDW2(36, LCOUNT + i310) = LINEX.Substring(455, 13).TrimEnd  '保険種別10
                        JISYFDW2(37, LCOUNT + i310) = LINEX.Substring(468, 13).TrimEnd  '保険10本人職員数
                        JISYFDW2(38, LCOUNT + i310) = LINEX.Substring(481, 10).TrimEnd  '保険10被扶養者・本人以外
                        JISYFDW2(39, LCOUNT + i310) = LINEX.Substring(491, 13).TrimEnd  '保険種別11
                        JISYFDW2(40, LCOUNT + i310) = LINEX.Substring(504, 13).TrimEnd  '保険11本人職員数
                        JISYFDW2(41, LCOUNT + i310) = LINEX.Substring(517, 13).TrimEnd  '保険11被扶養者・本人以外
                        JISYFDW2(42, LCOUNT + i310) = LINEX.Substring(530, 13).TrimEnd  '保険種別12
                        JISYFDW2(43, LCOUNT + i310) = LINEX.Substring(543, 13).TrimEnd  '保険12本人職員数
                        JISYFDW2(44, LCOUNT + i310) = LINEX.Substring(556, 13).TrimEnd  '保険12被扶養者・本人以外
                        JISYFDW2(45, LCOUNT + i310) = LINEX.Substring(569, 13).TrimEnd  '保険種別13
                        JISYFDW2(46, LCOUNT + i310) = LINEX.Substring(582, 13).TrimEnd  '保険13本人職員数
                        JISYFDW2(47, LCOUNT + i310) = LINEX.Substring(595, 13).TrimEnd  '保険13被扶養者・本人以外
                        JISYFDW2(48, LCOUNT + i310) = LINEX.Substring(608, 10).TrimEnd  '保険種別14
                        JISYFDW2(49, LCOUNT + i310) = LINEX.Substring(618, 13).TrimEnd  '保険14本人職員数
                        JISYFDW2(50, LCOUNT + i310) = LINEX.Substring(631, 13).TrimEnd  '保険14被扶養者・本人以外
                        JISYFDW2(51, LCOUNT + i310) = LINEX.Substring(644, 13).TrimEnd  '保険種別15
                        JISYFDW2(52, LCOUNT + i310) = LINEX.Substring(657, 13).TrimEnd  '保険15本人職員数
                        JISYFDW2(53, LCOUNT + i310) = LINEX.Substring(670, 13).TrimEnd  '保険15被扶養者・本人以外
                        JISYFDW2(54, LCOUNT + i310) = LINEX.Substring(683, 13).TrimEnd  '保険種別16
                        JISYFDW2(55, LCOUNT + i310) = LINEX.Substring(696, 13).TrimEnd  '保険16本人職員数
                        JISYFDW2(56, LCOUNT + i310) = LINEX.Substring(709, 13).TrimEnd  '保険16被扶養者・本人以外
                        JISYFDW2(57, LCOUNT + i310) = LINEX.Substring(722, 13).TrimEnd  '保険種別17
                        JISYFDW2(58, LCOUNT + i310) = LINEX.Substring(735, 10).TrimEnd  '保険17本人職員数
                        JISYFDW2(59, LCOUNT + i310) = LINEX.Substring(745, 13).TrimEnd  '保険17被扶養者・本人以外
                        JISYFDW2(60, LCOUNT + i310) = LINEX.Substring(758, 13).TrimEnd  '保険種別18
                        JISYFDW2(61, LCOUNT + i310) = LINEX.Substring(771, 13).TrimEnd  '保険18本人職員数
                        JISYFDW2(62, LCOUNT + i310) = LINEX.Substring(784, 13).TrimEnd  '保険18被扶養者・本人以外
                        JISYFDW2(63, LCOUNT + i310) = LINEX.Substring(797, 13).TrimEnd  '保険種別19
                        JISYFDW2(64, LCOUNT + i310) = LINEX.Substring(810, 13).TrimEnd  '保険19本人職員数
                        JISYFDW2(65, LCOUNT + i310) = LINEX.Substring(823, 13).TrimEnd  '保険19被扶養者・本人以外
                        JISYFDW2(66, LCOUNT + i310) = LINEX.Substring(836, 13).TrimEnd  '保険種別20
                        JISYFDW2(67, LCOUNT + i310) = LINEX.Substring(849, 13).TrimEnd  '保険20本人職員数
                        JISYFDW2(68, LCOUNT + i310) = LINEX.Substring(862, 10).TrimEnd  '保険20被扶養者・本人以外
                        JISYFDW2(69, LCOUNT + i310) = LINEX.Substring(872, 13).TrimEnd  '保険種別21
                        JISYFDW2(70, LCOUNT + i310) = LINEX.Substring(885, 13).TrimEnd  '保険21本人職員数
                        JISYFDW2(71, LCOUNT + i310) = LINEX.Substring(898, 13).TrimEnd  '保険21被扶養者・本人以外
                        JISYFDW2(72, LCOUNT + i310) = LINEX.Substring(911, 13).TrimEnd  '保険種別22
                        JISYFDW2(73, LCOUNT + i310) = LINEX.Substring(924, 13).TrimEnd  '保険22本人職員数
                        JISYFDW2(74, LCOUNT + i310) = LINEX.Substring(937, 13).TrimEnd  '保険22被扶養者・本人以外
                        JISYFDW2(75, LCOUNT + i310) = LINEX.Substring(950, 13).TrimEnd  '保険種別23
                        JISYFDW2(76, LCOUNT + i310) = LINEX.Substring(963, 13).TrimEnd  '保険23本人職員数
                        ' The line must hold at least 976 + 13 = 989 characters. Anything shorter
                        ' throws, and the method returns False and puts the table back as it was.
                        JISYFDW2(77, LCOUNT + i310) = LINEX.Substring(976, 13).TrimEnd  '保険23被扶養者・本人以外

                End Select
            Next i10

            ' Returns False only when no matching line was loaded.
            If LCOUNT >= 0 Then
                ans = True
            End If
        Catch ex As Exception
            ' A table this call created is dropped, and an extended one is shrunk back to the
            ' wKEEP rows it had before the call.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' The first wKEEP rows keep their data, because ReDim Preserve keeps existing
                ' elements that lie inside the new bounds.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ans = False
        Finally

        End Try
        Return ans
    End Function

    ''' <summary>
    ''' Same flow and return rules as DJIY0802F02, but it takes kind "05" and "07" lines into one
    ''' shared layout that fills detail columns 8 to 70.
    ''' </summary>
    Public Function DJIY0802F04(ByVal gFILE As String) As Boolean
        Dim ans As Boolean = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If System.IO.File.Exists(gFILE) = False Then
                ans = False
                Exit Try
            End If
            Dim READTEXT() As String = Nothing
            Dim LINEX As String = ""
            Dim SR1 As System.IO.StreamReader = Nothing
            Dim EncodingJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' A failure to open or read the file happens before wKEEP changes, so it returns False
            ' and leaves the table as it was.
            SR1 = New System.IO.StreamReader(gFILE, EncodingJIS)
            Dim alltext As String = SR1.ReadToEnd
            Dim i310 As Integer = 0
            Dim LCOUNT As Integer = -1
            SR1.Close()

            ' Only CRLF separates records. A trailing CRLF gives an empty element, which the
            ' filling loop skips.
            READTEXT = Split(alltext, vbCrLf)
            Dim LL As Integer = 0
            For i10 As Integer = 0 To READTEXT.Length - 1
                If READTEXT(i10) <> "" Then
                    Select Case READTEXT(i10).Substring(7, 2)
                        ' Both kinds share one layout, so each "05" line and each "07" line adds
                        ' one row.
                        Case "05", "07"
                            LL += 1
                    End Select
                End If
            Next i10
            If LL = 0 Then
                ans = True
                Exit Try
            End If
            ' The table grows by exactly LL rows, either as a new table or appended after the
            ' GetLength(1) rows it already holds.
            If JISYFDW2 Is Nothing Then
                ReDim JISYFDW2(200, LL - 1)
                wKEEP = -1
                i310 = 0
            Else
                i310 = JISYFDW2.GetLength(1)
                ReDim Preserve JISYFDW2(200, (JISYFDW2.GetLength(1) - 1) + LL)
                wKEEP = i310
            End If

            ' Empty lines are skipped, as in the counting pass.
            For i10 As Integer = 0 To READTEXT.Length - 1
                If READTEXT(i10) = "" Then
                    Continue For
                End If
                LINEX = READTEXT(i10)

                ' This matches the same two kinds as the counting pass, so exactly LL rows are
                ' written.
                Select Case LINEX.Substring(7, 2)
                    Case "05", "07"

                        LCOUNT = LCOUNT + 1
                        For i20 As Integer = 0 To JISYFDW2.GetLength(0) - 1
                            JISYFDW2(i20, LCOUNT + i310) = ""
                        Next i20

                        ' Header columns 0 to 6 are cut from the padded line exactly as in the
                        ' other two loaders.
                        LINEX = PadNameField(LINEX, EncodingJIS)
                        JISYFDW2(0, LCOUNT + i310) = LINEX.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'レコード区分
                        JISYFDW2(1, LCOUNT + i310) = LINEX.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '識別区分
                        JISYFDW2(2, LCOUNT + i310) = LINEX.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '事業所番号
                        JISYFDW2(3, LCOUNT + i310) = LINEX.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '記録区分
                        JISYFDW2(4, LCOUNT + i310) = LINEX.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '診療年月
                        JISYFDW2(5, LCOUNT + i310) = LINEX.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '用途区分
                        JISYFDW2(6, LCOUNT + i310) = LINEX.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '予備
                        ' //明細部
                        JISYFDW2(8, LCOUNT + i310) = LINEX.Substring(100, 10).TrimEnd   '10桁の医療機関コード
                        JISYFDW2(9, LCOUNT + i310) = LINEX.Substring(110, 13).TrimEnd   '保険種別1
                        JISYFDW2(10, LCOUNT + i310) = LINEX.Substring(123, 13).TrimEnd  '本人職員数1
                        JISYFDW2(11, LCOUNT + i310) = LINEX.Substring(136, 13).TrimEnd  '被扶養者・本人以外数1
                        JISYFDW2(12, LCOUNT + i310) = LINEX.Substring(149, 13).TrimEnd  '保険種別2
                        JISYFDW2(13, LCOUNT + i310) = LINEX.Substring(162, 13).TrimEnd  '本人職員数2
                        JISYFDW2(14, LCOUNT + i310) = LINEX.Substring(175, 13).TrimEnd  '被扶養者・本人以外数2
                        JISYFDW2(15, LCOUNT + i310) = LINEX.Substring(188, 13).TrimEnd  '保険種別3
                        JISYFDW2(16, LCOUNT + i310) = LINEX.Substring(201, 13).TrimEnd  '保険3本人職員数
                        ' Slot 17 is 10 wide here, so slot 18 starts at 224, whereas DJIY0802F03
                        ' puts its slot 18 at 227. Offsets must therefore not be copied between
                        ' the two layouts, even where the column labels match.
                        JISYFDW2(17, LCOUNT + i310) = LINEX.Substring(214, 10).TrimEnd  '保険3被扶養者・本人以外
                        JISYFDW2(18, LCOUNT + i310) = LINEX.Substring(224, 13).TrimEnd  '保険種別4
                        JISYFDW2(19, LCOUNT + i310) = LINEX.Substring(237, 13).TrimEnd  '保険4本人職員数
                        JISYFDW2(20, LCOUNT + i310) = LINEX.Substring(250, 13).TrimEnd  '保険4被扶養者・本人以外
                        JISYFDW2(21, LCOUNT + i310) = LINEX.Substring(263, 13).TrimEnd  '保険種別5
                        JISYFDW2(22, LCOUNT + i310) = LINEX.Substring(276, 13).TrimEnd  '保険5本人職員数
                        JISYFDW2(23, LCOUNT + i310) = LINEX.Substring(289, 13).TrimEnd  '保険5被扶養者・本人以外
                        JISYFDW2(24, LCOUNT + i310) = LINEX.Substring(302, 13).TrimEnd  '保険種別6
                        JISYFDW2(25, LCOUNT + i310) = LINEX.Substring(315, 13).TrimEnd  '保険6本人職員数
                        JISYFDW2(26, LCOUNT + i310) = LINEX.Substring(328, 10).TrimEnd  '保険6被扶養者・本人以外
                        JISYFDW2(27, LCOUNT + i310) = LINEX.Substring(338, 13).TrimEnd  '保険種別7
                        JISYFDW2(28, LCOUNT + i310) = LINEX.Substring(351, 13).TrimEnd  '保険7本人職員数
                        JISYFDW2(29, LCOUNT + i310) = LINEX.Substring(364, 13).TrimEnd  '保険7被扶養者・本人以外
                        JISYFDW2(30, LCOUNT + i310) = LINEX.Substring(377, 13).TrimEnd  '保険種別8
                        JISYFDW2(31, LCOUNT + i310) = LINEX.Substring(390, 13).TrimEnd  '保険8本人職員数
                        JISYFDW2(32, LCOUNT + i310) = LINEX.Substring(403, 13).TrimEnd  '保険8被扶養者・本人以外
                        JISYFDW2(33, LCOUNT + i310) = LINEX.Substring(416, 13).TrimEnd  '保険種別9
                        JISYFDW2(34, LCOUNT + i310) = LINEX.Substring(429, 13).TrimEnd  '保険9本人職員数
                        JISYFDW2(35, LCOUNT + i310) = LINEX.Substring(442, 10).TrimEnd  '保険9被扶養者・本人以外
                        JISYFDW2(36, LCOUNT + i310) = LINEX.Substring(452, 13).TrimEnd  '保険種別10
                        JISYFDW2(37, LCOUNT + i310) = LINEX.Substring(465, 13).TrimEnd  '保険10本人職員数
                        JISYFDW2(38, LCOUNT + i310) = LINEX.Substring(478, 13).TrimEnd  '保険10被扶養者・本人以外
                        JISYFDW2(39, LCOUNT + i310) = LINEX.Substring(491, 13).TrimEnd  '保険種別11
                        JISYFDW2(40, LCOUNT + i310) = LINEX.Substring(504, 13).TrimEnd  '保険11本人職員数
                        JISYFDW2(41, LCOUNT + i310) = LINEX.Substring(517, 13).TrimEnd  '保険11被扶養者・本人以外
                        JISYFDW2(42, LCOUNT + i310) = LINEX.Substring(530, 13).TrimEnd  '保険種別12
                        JISYFDW2(43, LCOUNT + i310) = LINEX.Substring(543, 13).TrimEnd  '保険12本人職員数
                        JISYFDW2(44, LCOUNT + i310) = LINEX.Substring(556, 10).TrimEnd  '保険12被扶養者・本人以外
                        JISYFDW2(45, LCOUNT + i310) = LINEX.Substring(566, 13).TrimEnd  '保険種別13
                        JISYFDW2(46, LCOUNT + i310) = LINEX.Substring(579, 13).TrimEnd  '保険13本人職員数
                        JISYFDW2(47, LCOUNT + i310) = LINEX.Substring(592, 13).TrimEnd  '保険13被扶養者・本人以外
                        JISYFDW2(48, LCOUNT + i310) = LINEX.Substring(605, 13).TrimEnd  '保険種別14
                        JISYFDW2(49, LCOUNT + i310) = LINEX.Substring(618, 13).TrimEnd  '保険14本人職員数
                        JISYFDW2(50, LCOUNT + i310) = LINEX.Substring(631, 13).TrimEnd  '保険14被扶養者・本人以外
                        JISYFDW2(51, LCOUNT + i310) = LINEX.Substring(644, 13).TrimEnd  '保険種別15
                        JISYFDW2(52, LCOUNT + i310) = LINEX.Substring(657, 13).TrimEnd  '保険15本人職員数
                        JISYFDW2(53, LCOUNT + i310) = LINEX.Substring(670, 10).TrimEnd  '保険15被扶養者・本人以外
                        JISYFDW2(54, LCOUNT + i310) = LINEX.Substring(680, 13).TrimEnd  '保険種別16
                        JISYFDW2(55, LCOUNT + i310) = LINEX.Substring(693, 13).TrimEnd  '保険16本人職員数
                        JISYFDW2(56, LCOUNT + i310) = LINEX.Substring(706, 13).TrimEnd  '保険16被扶養者・本人以外
                        JISYFDW2(57, LCOUNT + i310) = LINEX.Substring(719, 13).TrimEnd  '保険種別17
                        JISYFDW2(58, LCOUNT + i310) = LINEX.Substring(732, 13).TrimEnd  '保険17本人職員数
                        JISYFDW2(59, LCOUNT + i310) = LINEX.Substring(745, 13).TrimEnd  '保険17被扶養者・本人以外
                        JISYFDW2(60, LCOUNT + i310) = LINEX.Substring(758, 13).TrimEnd  '保険種別18
                        JISYFDW2(61, LCOUNT + i310) = LINEX.Substring(771, 13).TrimEnd  '保険18本人職員数
                        JISYFDW2(62, LCOUNT + i310) = LINEX.Substring(784, 10).TrimEnd  '保険18被扶養者・本人以外
                        JISYFDW2(63, LCOUNT + i310) = LINEX.Substring(794, 13).TrimEnd  '保険種別19
                        JISYFDW2(64, LCOUNT + i310) = LINEX.Substring(807, 13).TrimEnd  '保険19本人職員数
                        JISYFDW2(65, LCOUNT + i310) = LINEX.Substring(820, 13).TrimEnd  '保険19被扶養者・本人以外
                        JISYFDW2(66, LCOUNT + i310) = LINEX.Substring(833, 13).TrimEnd  '保険種別20
                        JISYFDW2(67, LCOUNT + i310) = LINEX.Substring(846, 13).TrimEnd  '保険20本人職員数
                        JISYFDW2(68, LCOUNT + i310) = LINEX.Substring(859, 13).TrimEnd  '保険20被扶養者・本人以外
                        JISYFDW2(69, LCOUNT + i310) = LINEX.Substring(872, 13).TrimEnd  '保険種別21
                        ' The line must hold at least 885 + 13 = 898 characters, or the method
                        ' returns False and puts the table back as it was before the call.
                        JISYFDW2(70, LCOUNT + i310) = LINEX.Substring(885, 13).TrimEnd  '保険21本人職員数

                End Select
            Next i10

            ' This is reached only with LL above zero, and the fill loop then matches the same LL
            ' lines, so LCOUNT is LL - 1 here and the result is True.
            If LCOUNT >= 0 Then
                ans = True
            End If
        Catch ex As Exception
            ' Any exception ends in False, and the table is put back as it was before the call.
            If wKEEP = -1 Then
                JISYFDW2 = Nothing
            ElseIf wKEEP >= 0 Then
                ' Example: 10 rows before the call and 2 appended give upper bound 11, and this
                ' shrinks the table back to upper bound wKEEP - 1 = 9.
                ReDim Preserve JISYFDW2(200, wKEEP - 1)
            End If
            ans = False
        Finally

        End Try
        Return ans
    End Function
End Class
