' Writes rows of JISY012 out as a fixed-width text file. DJOY0102 builds a query for a year range
' and one TCD, and optionally one HCD, runs it through dbj, and writes one Shift_JIS line per row.
' Each line holds zero-padded codes, a today-stamp and thirty signed amounts. SqlText2 and
' SqlNumber turn the caller's filter strings into SQL literals. OUTCNT counts the lines of the
' current call, and the Finally block uses it to decide whether the file is kept and whether
' JISCNT grows.
Imports TALBETRA.STRNUM
Imports TALBETRA.FPDCLASS
Imports TALBETRA.FPDSUB
Imports TALBETRA.FPDCCLS

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True on every normal return; failure is reported only by an exception. Any SQL or
    ''' format error raised inside the Try comes back wrapped with this method's name, and the
    ''' half-written file is removed first.
    ''' </summary>
    Public Function DJOY0102(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim r As Boolean
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim wKeySQL As String = ""
        Dim w As String = ""
        ' Every column gets a tb1_ alias, and the loop reads rows only through those aliases, so
        ' renaming one here means changing the matching rs(...) lookup below.
        wKeySQL = "select "
        wKeySQL += " tb1.NENDO as tb1_NENDO"
        wKeySQL += ",tb1.TCD as tb1_TCD"
        wKeySQL += ",tb1.HCD as tb1_HCD"
        wKeySQL += ",tb1.J0061 as tb1_J0061"
        wKeySQL += ",tb1.J0062 as tb1_J0062"
        wKeySQL += ",tb1.J0063 as tb1_J0063"
        wKeySQL += ",tb1.J0064 as tb1_J0064"
        wKeySQL += ",tb1.J0065 as tb1_J0065"
        wKeySQL += ",tb1.J0066 as tb1_J0066"
        wKeySQL += ",tb1.J0071 as tb1_J0071"
        wKeySQL += ",tb1.J0072 as tb1_J0072"
        wKeySQL += ",tb1.J0073 as tb1_J0073"
        wKeySQL += ",tb1.J0074 as tb1_J0074"
        wKeySQL += ",tb1.J0081 as tb1_J0081"
        wKeySQL += ",tb1.J0082 as tb1_J0082"
        wKeySQL += ",tb1.J0083 as tb1_J0083"
        wKeySQL += ",tb1.J0084 as tb1_J0084"
        wKeySQL += ",tb1.J0091 as tb1_J0091"
        wKeySQL += ",tb1.J0092 as tb1_J0092"
        wKeySQL += ",tb1.J0093 as tb1_J0093"
        wKeySQL += ",tb1.J0094 as tb1_J0094"
        wKeySQL += ",tb1.J0121 as tb1_J0121"
        wKeySQL += ",tb1.J0122 as tb1_J0122"
        wKeySQL += ",tb1.J0123 as tb1_J0123"
        wKeySQL += ",tb1.J0124 as tb1_J0124"
        wKeySQL += ",tb1.J0141 as tb1_J0141"
        wKeySQL += ",tb1.J0142 as tb1_J0142"
        wKeySQL += ",tb1.J0143 as tb1_J0143"
        wKeySQL += ",tb1.J0144 as tb1_J0144"
        wKeySQL += ",tb1.J0171 as tb1_J0171"
        wKeySQL += ",tb1.J0172 as tb1_J0172"
        wKeySQL += ",tb1.J0173 as tb1_J0173"
        wKeySQL += ",tb1.J0174 as tb1_J0174"
        wKeySQL += " from JISY012 as tb1 "
        ' In Visual Basic, Nothing compares equal to "", so both a null and an empty HCD argument
        ' take this branch. That branch exports every HCD of the given TCD rather than a single
        ' one.
        If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "") Then
            ' The year bounds go in as quoted, escaped text, while TCD must parse as an integer.
            ' SqlNumber runs before the Try, so bad TCD text throws an unwrapped FormatException
            ' before any file is opened.
            wKeySQL = wKeySQL & " where " & " tb1.NENDO between " & SqlText2(g開始年度) & " and " & SqlText2(g終了年度) & " " & "  and " & "  tb1.TCD=" & SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" & " and " & "  EXISTS(" &
        "SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD" & ")" & " " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   " &
        "and   HCD=tb1.HCD)=1" & "" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1" &
        ".HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>" &
        "'913' and tb1.HCD<>'914')" & ""
        Else
            ' Same filter as the other branch plus tb1.HCD, which also goes through SqlNumber and
            ' so must be integer text.
            wKeySQL = wKeySQL & " where " & " tb1.NENDO between " & SqlText2(g開始年度) & " and " & SqlText2(g終了年度) & " " & "  and " & "  tb1.TCD=" & SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and " & "  tb1.HCD=" & SqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "" & " and " & "  EXISTS(" &
        "SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD" & ")" & " " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   " &
        "and   HCD=tb1.HCD)=1" & "" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1" &
        ".HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>" &
        "'913' and tb1.HCD<>'914') "
        End If
        ' This ordering fixes the line order in the output file, grouped by TCD and then by HCD.
        wKeySQL += " ORDER BY TCD ASC , HCD ASC "
        r = False
        ' OUTCNT is reset on each call, so the Finally test below sees only this call's lines.
        Me.OUTCNT = 0
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS. Every character written below is ASCII, so each
            ' character takes one byte in the file.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Passing False as the append flag overwrites any earlier file at gPATH instead of
            ' adding to it.
            sw = New System.IO.StreamWriter(gPATH, False, enc)

            rs = dbj.ExecuteSql2(wKeySQL)

            ' An empty result writes nothing and leaves OUTCNT at 0, so the Finally block deletes
            ' the freshly created file.
            If (rs.HasRows = True) Then
                Do Until (rs.Read() = False)
                    Dim w_NENDO As Date = rs("tb1_NENDO")
                    ' Looks up OLDHCD in 保険者マスタ for this row's HCD and TCD, building the filter
                    ' from the raw column values.
                    Dim w保険者マスタTCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))
                    If (w保険者マスタTCD = "0") Then
                        w保険者マスタTCD = ""
                    End If
                    ' A non-empty OLDHCD wins over the row's own HCD, and a stored "0" counts as
                    ' empty. For example, OLDHCD "15" gives "015" below, while OLDHCD "0" falls
                    ' back to tb1_HCD.
                    Dim w_HCD As String = If((w保険者マスタTCD <> ""), w保険者マスタTCD, rs("tb1_HCD"))
                    w = ""
                    ' The line starts with a 16-character key when every value fits its width: a
                    ' 2-digit year (a NENDO in 2019 gives "19"), a 2-digit TCD, a 3-digit HCD, the
                    ' literal "01" and today's yyMMdd.
                    w += Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    w += Val(rs("tb1_TCD")).ToString("00")
                    w += Val(w_HCD).ToString("000")
                    w += "01"
                    w += DateTime.Today.ToString("yyMMdd")
                    ' The DIV value is padded to at least one digit. If Val finds no number at the
                    ' start of the text it returns 0, which writes "0".
                    w += Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    ' These 84 spaces bring the header to 100 characters.
                    w += New String(" ", 84)
                    ' Each amount takes 13 characters: a sign character, "0" for zero or positive
                    ' and "-" for negative, followed by the absolute value padded to 12 digits.
                    ' For example, 1234 becomes "0000000001234" and -1234 becomes "-000000001234".
                    ' The other 29 amount lines repeat this pattern in column order.
                    w += If((rs("tb1_J0061") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0061"))).ToString("000000000000"))
                    w += If((rs("tb1_J0062") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0062"))).ToString("000000000000"))
                    w += If((rs("tb1_J0063") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0063"))).ToString("000000000000"))
                    w += If((rs("tb1_J0064") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0064"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0064"))).ToString("000000000000"))
                    w += If((rs("tb1_J0065") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0065"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0065"))).ToString("000000000000"))
                    w += If((rs("tb1_J0066") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0066"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0066"))).ToString("000000000000"))
                    w += If((rs("tb1_J0071") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0071"))).ToString("000000000000"))
                    w += If((rs("tb1_J0072") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0072"))).ToString("000000000000"))
                    w += If((rs("tb1_J0073") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0073"))).ToString("000000000000"))
                    w += If((rs("tb1_J0074") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0074"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0074"))).ToString("000000000000"))
                    w += If((rs("tb1_J0081") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0081"))).ToString("000000000000"))
                    w += If((rs("tb1_J0082") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0082"))).ToString("000000000000"))
                    w += If((rs("tb1_J0083") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0083"))).ToString("000000000000"))
                    w += If((rs("tb1_J0084") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0084"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0084"))).ToString("000000000000"))
                    w += If((rs("tb1_J0091") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0091"))).ToString("000000000000"))
                    w += If((rs("tb1_J0092") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0092"))).ToString("000000000000"))
                    w += If((rs("tb1_J0093") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0093"))).ToString("000000000000"))
                    w += If((rs("tb1_J0094") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0094"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0094"))).ToString("000000000000"))
                    w += If((rs("tb1_J0121") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0121"))).ToString("000000000000"))
                    w += If((rs("tb1_J0122") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0122"))).ToString("000000000000"))
                    w += If((rs("tb1_J0123") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0123"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0123"))).ToString("000000000000"))
                    w += If((rs("tb1_J0124") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0124"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0124"))).ToString("000000000000"))
                    w += If((rs("tb1_J0141") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0141"))).ToString("000000000000"))
                    w += If((rs("tb1_J0142") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0142"))).ToString("000000000000"))
                    w += If((rs("tb1_J0143") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0143"))).ToString("000000000000"))
                    w += If((rs("tb1_J0144") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0144"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0144"))).ToString("000000000000"))
                    w += If((rs("tb1_J0171") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0171"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0171"))).ToString("000000000000"))
                    w += If((rs("tb1_J0172") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0172"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0172"))).ToString("000000000000"))
                    w += If((rs("tb1_J0173") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0173"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0173"))).ToString("000000000000"))
                    w += If((rs("tb1_J0174") >= 0), "0" & Math.Abs(Decimal.Parse(rs("tb1_J0174"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0174"))).ToString("000000000000"))
                    w += New String(" ", 534)
                    w += vbCrLf
                    sw.Write(w)
                    ' The counter goes up only after a line has been written, so it matches the
                    ' number of lines in the file.
                    Me.OUTCNT += 1
                Loop
            End If
            sw.Close()
            r = True
        Catch ex As Exception
            ' The Finally block still runs before this exception leaves the method. Because r is
            ' still False at that point, the file is deleted.
            Throw New Exception("DJOY0102 " & ex.Message, ex)
        Finally
            ' This runs even when an exception is thrown. A run that wrote no record, or that
            ' failed, deletes the file, so a missing file means nothing matched or the run failed.
            ' Otherwise this call's count is added to JISCNT, which this method never resets and
            ' which therefore totals across calls.
            If (Not (sw Is Nothing)) Then
                sw.Close()
            End If
            If (Me.OUTCNT = 0 Or r = False) And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            ElseIf r Then
                Me.JISCNT += Me.OUTCNT
            End If

            If (Not (rs Is Nothing)) Then
                rs.Dispose()
            End If
        End Try
        ' This is reached only when no exception escaped the Try, so it overrides whatever r held.
        r = True
        Return r
    End Function

    ''' <summary>
    ''' Turns a string into a quoted SQL literal, doubling any embedded quote marks and treating
    ''' Nothing as empty. For example, ab'c becomes 'ab''c' and Nothing becomes ''.
    ''' </summary>
    Private Shared Function SqlText2(ByVal v As String) As String
        Return "'" & If(v, "").Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Parses the text as a 64-bit integer, allowing surrounding spaces and a leading sign, and
    ''' writes it back as plain digits. For example, " 013" becomes "13". Empty or non-numeric text
    ''' throws, so only digits, with an optional minus sign, reach the SQL.
    ''' </summary>
    Private Shared Function SqlNumber(ByVal v As String) As String
        Return Long.Parse(v, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
