' Loads fixed-width Shift_JIS records from a text file into the shared two-dimensional string
' array JISK04W1, then writes selected rows of that array into the JISK04 table. DJIK04041 must
' run first: it allocates or extends JISK04W1 with one row per non-empty line and fills field
' slots by byte offset. DJIK04042 reads those slots, filters rows by year and by ワーク有, and for
' each accepted row tries an UPDATE keyed on CHKKEY, falling back to an INSERT. Repeated DJIK04041
' calls append rows, so DJIK04042 sees every row loaded so far, and SqlNumber8 turns numeric slots
' into SQL literals for both statements.
Imports System.Math
Imports System.IO
Partial Public Class FPDCLASSjH30

#Region "対象者情報"
    ''' <summary>
    ''' Returns False when the file is missing or any step throws. Returns True when the file has no
    ''' non-empty lines or every non-empty line was stored. A failure leaves JISK04W1 as it was
    ''' before the call: removed if this call created it, or cut back to its earlier row count.
    ''' </summary>
    Public Function DJIK04041(gFILE As String) As Boolean
        DJIK04041 = False
        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If System.IO.File.Exists(gFILE) = False Then
                DJIK04041 = False
                Exit Function
            End If

            Dim sr As System.IO.StreamReader
            Dim line() As String = Nothing
            Dim sLine As String = ""

            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' The whole file is read as code page 932 and then split on CRLF only, so a lone LF
            ' does not end a record and stays inside that line's bytes.
            sr = New System.IO.StreamReader(gFILE, enc)
            Dim allText As String = sr.ReadToEnd()

            Dim offset As Integer = 0
            Dim icount As Integer = -1
            sr.Close()

            line = Split(allText, vbCrLf)

            ' Non-empty lines are counted first so that the array grows by exactly the number of
            ' records; blank lines get no row.
            Dim maxGyou As Integer = 0
            For i = 0 To line.Length - 1
                If line(i) <> "" Then
                    maxGyou = maxGyou + 1
                End If
            Next

            If maxGyou = 0 Then
                DJIK04041 = True
                Exit Function
            End If

            ' Rows sit on the second dimension because ReDim Preserve can only resize the last
            ' dimension. Each call keeps earlier rows and appends maxGyou new ones starting at
            ' offset; for example, 5 existing rows and 3 new lines give offset 5 and a new upper
            ' bound of 7.
            If JISK04W1 Is Nothing Then
                ReDim JISK04W1(200, maxGyou - 1)
                wKEEP = -1
                offset = 0
            Else
                offset = JISK04W1.GetLength(1)
                ReDim Preserve JISK04W1(200, JISK04W1.GetLength(1) - 1 + maxGyou)
                wKEEP = offset
            End If

            For i = 0 To line.Length - 1
                ' Empty lines are skipped, including the one a final CRLF leaves.
                If line(i) = "" Then
                    Continue For
                End If
                sLine = line(i)

                Dim gSJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
                ' The offsets below are byte positions, so each line is turned back into Shift_JIS
                ' bytes, where a double-byte character takes two positions.
                Dim byteBuffer() As Byte = gSJIS.GetBytes(sLine)

                icount = icount + 1

                Dim j As Integer
                ' All 201 slots are reset to an empty string, so slots the record does not fill
                ' (11–18, 31–46, 51–54, 58 and 67 upward) read as "" rather than Nothing.
                For j = 0 To JISK04W1.GetLength(0) - 1
                    JISK04W1(j, icount + offset) = ""
                Next j

                ' Each field is decoded from its byte slice, has trailing spaces trimmed, and
                ' loses commas, single quotes, semicolons and double quotes, which keeps those
                ' characters out of the SQL text DJIK04042 builds. A slice past the end of the
                ' bytes throws, so every record must be at least 580 bytes long (the last field
                ' ends at 540+40); a shorter line fails the whole call and rolls it back.
                JISK04W1(0, icount + offset) = gSJIS.GetString(byteBuffer, 0, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(1, icount + offset) = gSJIS.GetString(byteBuffer, 2, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(2, icount + offset) = gSJIS.GetString(byteBuffer, 4, 3).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(3, icount + offset) = gSJIS.GetString(byteBuffer, 7, 2).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(4, icount + offset) = gSJIS.GetString(byteBuffer, 9, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(5, icount + offset) = gSJIS.GetString(byteBuffer, 15, 1).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(6, icount + offset) = gSJIS.GetString(byteBuffer, 16, 84).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(7, icount + offset) = gSJIS.GetString(byteBuffer, 100, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(8, icount + offset) = gSJIS.GetString(byteBuffer, 113, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(9, icount + offset) = gSJIS.GetString(byteBuffer, 126, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(10, icount + offset) = gSJIS.GetString(byteBuffer, 139, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                ' Slot numbers do not follow byte order: after slot 10, the 13-byte fields go to
                ' slots 19–30, 47–50 and 63–66, and DJIK04042 reads them by these slot numbers.
                JISK04W1(19, icount + offset) = gSJIS.GetString(byteBuffer, 152, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(20, icount + offset) = gSJIS.GetString(byteBuffer, 165, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(21, icount + offset) = gSJIS.GetString(byteBuffer, 178, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(22, icount + offset) = gSJIS.GetString(byteBuffer, 191, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(23, icount + offset) = gSJIS.GetString(byteBuffer, 204, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(24, icount + offset) = gSJIS.GetString(byteBuffer, 217, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(25, icount + offset) = gSJIS.GetString(byteBuffer, 230, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(26, icount + offset) = gSJIS.GetString(byteBuffer, 243, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(27, icount + offset) = gSJIS.GetString(byteBuffer, 256, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(28, icount + offset) = gSJIS.GetString(byteBuffer, 269, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(29, icount + offset) = gSJIS.GetString(byteBuffer, 282, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(30, icount + offset) = gSJIS.GetString(byteBuffer, 295, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(47, icount + offset) = gSJIS.GetString(byteBuffer, 308, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(48, icount + offset) = gSJIS.GetString(byteBuffer, 321, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(49, icount + offset) = gSJIS.GetString(byteBuffer, 334, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(50, icount + offset) = gSJIS.GetString(byteBuffer, 347, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                ' Bytes 360–411 fill slots 63–66 before the following fields fill the lower slots
                ' 55–57 and 59–62.
                JISK04W1(63, icount + offset) = gSJIS.GetString(byteBuffer, 360, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(64, icount + offset) = gSJIS.GetString(byteBuffer, 373, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(65, icount + offset) = gSJIS.GetString(byteBuffer, 386, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(66, icount + offset) = gSJIS.GetString(byteBuffer, 399, 13).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(55, icount + offset) = gSJIS.GetString(byteBuffer, 412, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(56, icount + offset) = gSJIS.GetString(byteBuffer, 428, 16).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                ' Slot 57 is the six-byte field that DJIK04042 turns into J0004.
                JISK04W1(57, icount + offset) = gSJIS.GetString(byteBuffer, 444, 6).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(59, icount + offset) = gSJIS.GetString(byteBuffer, 450, 30).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(60, icount + offset) = gSJIS.GetString(byteBuffer, 480, 30).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(61, icount + offset) = gSJIS.GetString(byteBuffer, 510, 30).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")
                JISK04W1(62, icount + offset) = gSJIS.GetString(byteBuffer, 540, 40).TrimEnd().Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "")

            Next
            ' maxGyou is at least 1 here, so reaching this point means at least one record was
            ' stored.
            If icount >= 0 Then
                DJIK04041 = True
            End If
            Exit Function
        Catch ex As Exception
            ' wKEEP records how far allocation got. A value of -1 means this call created the
            ' array, so it is dropped. Zero or more is the earlier row count, so the array shrinks
            ' back to it and partly filled rows are discarded. A value of -2 means the failure
            ' came before allocation, and the array is left untouched.
            If wKEEP = -1 Then
                JISK04W1 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISK04W1(200, wKEEP - 1)
            End If
            DJIK04041 = False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Parses with NumberStyles.Float and the invariant culture and prints the result back. A sign,
    ''' decimal point and exponent are accepted but thousands separators are not: " -0012.50"
    ''' becomes "-12.50" (the scale is kept) and "1E3" becomes "1000". An empty or non-numeric field
    ''' throws FormatException, which DJIK04042 rethrows.
    ''' </summary>
    Private Function SqlNumber8(ByVal value As String) As String
        Return Decimal.Parse(value.Trim(), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Returns False if DJIK04041 has not loaded JISK04W1. Each row whose year lies within the
    ''' bounds and passes ワーク有 is written to JISK04: first an UPDATE of the row with the same
    ''' CHKKEY, then an INSERT of the same values when the UPDATE result is zero or less. Any
    ''' exception is rethrown with the method name prefixed, and rows written before it are not
    ''' undone here.
    ''' </summary>
    Public Function DJIK04042(
                            ByVal g開始年度 As String,
                            ByVal g終了年度 As String,
                            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                            ) As Boolean

        DJIK04042 = False

        Try
            If JISK04W1 Is Nothing Then
                DJIK04042 = False
                Exit Function
            End If

            Dim cSQLSt As String
            cSQLSt = ""

            ' Both values are read once before the loop; J0004 below uses them as multipliers, one
            ' for each side of its "20" test.
            Dim iTaisyoseiki As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変換変数", ""))
            Dim iwarekiwareki As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変数年", ""))

            For i = 0 To JISK04W1.GetLength(1) - 1

                ' Processing stops at the first row with an empty slot 0, so no later row is
                ' written, including rows appended by a later DJIK04041 call.
                If JISK04W1(0, i) Is Nothing OrElse JISK04W1(0, i) = "" Then
                    Exit For
                End If
                ' Slot 0 is a two-digit year counted from 2000: "30" gives "20300101" and so
                ' January 1 of 2030. A non-numeric value gives Val 0 and hence 2000.
                Dim work年度 As String = (Val(JISK04W1(0, i)) + 2000).ToString("0000") & "0101"
                ' The parsed date is assigned to a String, so a年月 holds it as text in the current
                ' culture's short date form with no time part; the same text goes into NENDO.
                Dim a年月 As String = DateTime.Parse(work年度.Substring(0, 4) & "/" & work年度.Substring(4, 2) & "/" & work年度.Substring(6, 2))

                ' The bounds are compared as strings, so they must use the same text form as a年月
                ' for this test to follow date order.
                If a年月 >= g開始年度 And a年月 <= g終了年度 Then
                    Dim t都道府県 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim w保険者区分 As String = "00"
                    ' For example, 2030, "13" and "123" give "20300000001312300". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    Dim cCHKKEY As String = DateTime.Parse(a年月).ToString("yyyy") & "000000" &
                                                t都道府県 &
                                                Val(JISK04W1(2, i)).ToString("000") &
                                                Integer.Parse(w保険者区分).ToString("00")

                    ' Rows for which ワーク有 returns False are skipped with no write; the prefecture
                    ' number is spliced into its condition exactly as given.
                    If ワーク有(JISK04W1(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then

                        ' SQL is built by concatenation: text values go inside single quotes, from
                        ' which DJIK04041 has already removed quote characters, and numbers go in
                        ' bare.
                        cSQLSt = ""
                        cSQLSt = cSQLSt & "UPDATE JISK04"
                        cSQLSt = cSQLSt & "   SET "
                        cSQLSt = cSQLSt & "NENDO = '" & a年月 & "'"
                        cSQLSt = cSQLSt & ",TUKI = null"
                        cSQLSt = cSQLSt & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        cSQLSt = cSQLSt & ",HCD = " & Val(JISK04W1(2, i)).ToString("000")
                        cSQLSt = cSQLSt & ",DIV = 00"
                        cSQLSt = cSQLSt & ",CHKKEY = '" & cCHKKEY & "'"
                        cSQLSt = cSQLSt & ",J0002 = '" & JISK04W1(55, i).Trim() & "'"
                        cSQLSt = cSQLSt & ",J0003 = '" & JISK04W1(56, i).Trim() & "'"
                        ' Slot 57 becomes NULL when it is blank or "000000". Otherwise the string
                        ' is added numerically to one Refer2 value times 10000, chosen by whether
                        ' its first two characters compare at or above "20" as text, and the sum
                        ' is padded to eight digits. For example, a multiplier of 100 and "250401"
                        ' give 1000000 + 250401 = 1250401, written as '01250401'.
                        cSQLSt = cSQLSt & ",J0004 = " & If((JISK04W1(57, i) = "" Or JISK04W1(57, i) = "000000"), "NULL",
                                                                    (If(JISK04W1(57, i).Substring(0, 2) >= "20",
                                                                        "'" & (iTaisyoseiki * 10000 + JISK04W1(57, i)).ToString("00000000") & "'",
                                                                        "'" & (iwarekiwareki * 10000 + JISK04W1(57, i)).ToString("00000000") & "'")))
                        ' Each numeric slot must hold a parsable number; a blank one makes
                        ' SqlNumber8 throw, which ends the whole run.
                        cSQLSt = cSQLSt & ",J0011 = " & SqlNumber8(JISK04W1(7, i))
                        cSQLSt = cSQLSt & ",J0012 = " & SqlNumber8(JISK04W1(8, i))
                        cSQLSt = cSQLSt & ",J0013 = " & SqlNumber8(JISK04W1(9, i))
                        cSQLSt = cSQLSt & ",J0014 = " & SqlNumber8(JISK04W1(10, i))
                        cSQLSt = cSQLSt & ",J0041 = " & SqlNumber8(JISK04W1(19, i))
                        cSQLSt = cSQLSt & ",J0042 = " & SqlNumber8(JISK04W1(20, i))
                        cSQLSt = cSQLSt & ",J0043 = " & SqlNumber8(JISK04W1(21, i))
                        cSQLSt = cSQLSt & ",J0044 = " & SqlNumber8(JISK04W1(22, i))
                        cSQLSt = cSQLSt & ",J0051 = " & SqlNumber8(JISK04W1(23, i))
                        cSQLSt = cSQLSt & ",J0052 = " & SqlNumber8(JISK04W1(24, i))
                        cSQLSt = cSQLSt & ",J0053 = " & SqlNumber8(JISK04W1(25, i))
                        cSQLSt = cSQLSt & ",J0054 = " & SqlNumber8(JISK04W1(26, i))
                        cSQLSt = cSQLSt & ",J0061 = " & SqlNumber8(JISK04W1(27, i))
                        cSQLSt = cSQLSt & ",J0062 = " & SqlNumber8(JISK04W1(28, i))
                        cSQLSt = cSQLSt & ",J0063 = " & SqlNumber8(JISK04W1(29, i))
                        cSQLSt = cSQLSt & ",J0064 = " & SqlNumber8(JISK04W1(30, i))
                        cSQLSt = cSQLSt & ",J0111 = " & SqlNumber8(JISK04W1(47, i))
                        cSQLSt = cSQLSt & ",J0112 = " & SqlNumber8(JISK04W1(48, i))
                        cSQLSt = cSQLSt & ",J0113 = " & SqlNumber8(JISK04W1(49, i))
                        cSQLSt = cSQLSt & ",J0114 = " & SqlNumber8(JISK04W1(50, i))
                        cSQLSt = cSQLSt & ",J0131 = " & SqlNumber8(JISK04W1(63, i))
                        cSQLSt = cSQLSt & ",J0132 = " & SqlNumber8(JISK04W1(64, i))
                        cSQLSt = cSQLSt & ",J0133 = " & SqlNumber8(JISK04W1(65, i))
                        cSQLSt = cSQLSt & ",J0134 = " & SqlNumber8(JISK04W1(66, i))
                        ' These four text slots keep only the end trimming done at load, unlike
                        ' J0002 and J0003, which are trimmed at both ends here.
                        cSQLSt = cSQLSt & ",J0151 = '" & JISK04W1(59, i) & "'"
                        cSQLSt = cSQLSt & ",J0152 = '" & JISK04W1(60, i) & "'"
                        cSQLSt = cSQLSt & ",J0153 = '" & JISK04W1(61, i) & "'"
                        cSQLSt = cSQLSt & ",J0154 = '" & JISK04W1(62, i) & "'"

                        cSQLSt = cSQLSt & ",SEL = 0"
                        ' Date.Today becomes text in the current culture's short date form, the
                        ' same way NENDO is written.
                        cSQLSt = cSQLSt & ",CDATE = '" & Date.Today & "'"
                        cSQLSt = cSQLSt & " WHERE "
                        ' CHKKEY alone picks the row, so two records in one call with the same
                        ' year and insurer code map to one row, and the later record overwrites
                        ' the earlier one.
                        cSQLSt = cSQLSt & "CHKKEY = '" & cCHKKEY & "'"

                        Dim gUpdateCNT As Integer = dbj.ExecuteSql5(cSQLSt)

                        ' A result of zero or less from the UPDATE leads to an INSERT carrying the
                        ' same values, in the same column order as the UPDATE's SET list.
                        If gUpdateCNT <= 0 Then

                            cSQLSt = ""
                            cSQLSt = cSQLSt & "Insert Into JISK04"
                            cSQLSt = cSQLSt & "  ("
                            cSQLSt = cSQLSt & "NENDO"
                            cSQLSt = cSQLSt & ",TUKI"
                            cSQLSt = cSQLSt & ",TCD"
                            cSQLSt = cSQLSt & ",HCD"
                            cSQLSt = cSQLSt & ",DIV"
                            cSQLSt = cSQLSt & ",CHKKEY"
                            cSQLSt = cSQLSt & ",J0002"
                            cSQLSt = cSQLSt & ",J0003"
                            cSQLSt = cSQLSt & ",J0004"
                            cSQLSt = cSQLSt & ",J0011"
                            cSQLSt = cSQLSt & ",J0012"
                            cSQLSt = cSQLSt & ",J0013"
                            cSQLSt = cSQLSt & ",J0014"
                            cSQLSt = cSQLSt & ",J0041"
                            cSQLSt = cSQLSt & ",J0042"
                            cSQLSt = cSQLSt & ",J0043"
                            cSQLSt = cSQLSt & ",J0044"
                            cSQLSt = cSQLSt & ",J0051"
                            cSQLSt = cSQLSt & ",J0052"
                            cSQLSt = cSQLSt & ",J0053"
                            cSQLSt = cSQLSt & ",J0054"
                            cSQLSt = cSQLSt & ",J0061"
                            cSQLSt = cSQLSt & ",J0062"
                            cSQLSt = cSQLSt & ",J0063"
                            cSQLSt = cSQLSt & ",J0064"
                            cSQLSt = cSQLSt & ",J0111"
                            cSQLSt = cSQLSt & ",J0112"
                            cSQLSt = cSQLSt & ",J0113"
                            cSQLSt = cSQLSt & ",J0114"
                            cSQLSt = cSQLSt & ",J0131"
                            cSQLSt = cSQLSt & ",J0132"
                            cSQLSt = cSQLSt & ",J0133"
                            cSQLSt = cSQLSt & ",J0134"
                            cSQLSt = cSQLSt & ",J0151"
                            cSQLSt = cSQLSt & ",J0152"
                            cSQLSt = cSQLSt & ",J0153"
                            cSQLSt = cSQLSt & ",J0154"
                            cSQLSt = cSQLSt & ",SEL"
                            cSQLSt = cSQLSt & ",CDATE"
                            cSQLSt = cSQLSt & ") Values  ("
                            cSQLSt = cSQLSt & " '" & a年月 & "'"
                            cSQLSt = cSQLSt & ", null"
                            ' TCD and HCD go in unquoted, as in the UPDATE, with HCD zero-padded
                            ' to three digits.
                            cSQLSt = cSQLSt & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            cSQLSt = cSQLSt & "," & Val(JISK04W1(2, i)).ToString("000")
                            cSQLSt = cSQLSt & "," & "00"
                            cSQLSt = cSQLSt & ",'" & cCHKKEY & "'"
                            cSQLSt = cSQLSt & ", '" & JISK04W1(55, i).Trim() & "'"
                            cSQLSt = cSQLSt & ", '" & JISK04W1(56, i).Trim() & "'"
                            cSQLSt = cSQLSt & "," & If((JISK04W1(57, i) = "" Or JISK04W1(57, i) = "000000"), "NULL",
                                                                        (If(JISK04W1(57, i).Substring(0, 2) >= "20",
                                                                            "'" & (iTaisyoseiki * 10000 + JISK04W1(57, i)).ToString("00000000") & "'",
                                                                            "'" & (iwarekiwareki * 10000 + JISK04W1(57, i)).ToString("00000000") & "'")))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(7, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(8, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(9, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(10, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(19, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(20, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(21, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(22, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(23, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(24, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(25, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(26, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(27, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(28, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(29, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(30, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(47, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(48, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(49, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(50, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(63, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(64, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(65, i))
                            cSQLSt = cSQLSt & "," & SqlNumber8(JISK04W1(66, i))
                            cSQLSt = cSQLSt & ", '" & JISK04W1(59, i) & "'"
                            cSQLSt = cSQLSt & ", '" & JISK04W1(60, i) & "'"
                            cSQLSt = cSQLSt & ", '" & JISK04W1(61, i) & "'"
                            cSQLSt = cSQLSt & ", '" & JISK04W1(62, i) & "'"
                            cSQLSt = cSQLSt & "," & "0"
                            cSQLSt = cSQLSt & ", '" & Date.Today & "'"
                            cSQLSt = cSQLSt & ")"

                            Dim gInsertCNT As Integer = dbj.ExecuteSql5(cSQLSt)
                        End If
                    End If
                End If
            Next
            ' True is returned once the loop ends, whether or not any row passed the filters.
            DJIK04042 = True
        Catch ex As Exception
            ' The original exception is kept as the InnerException, and the message gains the
            ' method name.
            Throw New System.Exception("DJIK04042 " & ex.Message, ex)
        Finally
        End Try

    End Function
#End Region

End Class
