' Exports column groups from the JISY0933公 rows matching a given NENDO and TCD with HCD 999,
' appending them as comma-separated lines to a code page 932 text file at pPATH. Each function
' builds its SQL, opens the file for append, runs the query through dbj.ExecuteSql2, and writes
' one line per row: a key of four-digit year, two-digit TCD, the digit 9 and its own group code
' (09 to 14), then the Val of each column, passed through CNM_CUT. The functions share the OUTCNT
' counter and add it to the running JISCNT total, so calls against one path accumulate lines in
' call order.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Exports J0081 to J0089, without J0084 and J0087, under group code 09; it returns True only
    ''' when the whole export finishes, because any failure leaves by an exception before the final
    ''' assignment.
    ''' </summary>
    Public Function J07034公FD09(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlTxt As String = ""
        Dim WK_ALL As String = ""
        Dim fcnt As Boolean = False
        Dim bppp As Boolean = False
        SqlTxt = "select "
        SqlTxt = SqlTxt & " tb1.NENDO As tb1_NENDO"
        SqlTxt = SqlTxt & ",tb1.TCD As tb1_TCD"
        SqlTxt = SqlTxt & ",tb1.J0081 As tb1_J0081"
        SqlTxt = SqlTxt & ",tb1.J0082 As tb1_J0082"
        SqlTxt = SqlTxt & ",tb1.J0083 As tb1_J0083"
        SqlTxt = SqlTxt & ",tb1.J0085 As tb1_J0085"
        SqlTxt = SqlTxt & ",tb1.J0086 As tb1_J0086"
        SqlTxt = SqlTxt & ",tb1.J0088 As tb1_J0088"
        SqlTxt = SqlTxt & ",tb1.J0089 As tb1_J0089"
        SqlTxt = SqlTxt & " from JISY0933公 As tb1 "
        ' The year goes in as a quoted literal with each single quote doubled, so a value like O'X
        ' becomes 'O''X' and cannot end the literal early.
        SqlTxt = SqlTxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val reads only the leading number and ignores blanks, so "13" or " 13" selects TCD=13
        ' and non-numeric text selects TCD=0; the invariant culture keeps a decimal point rather
        ' than a comma in the SQL.
        SqlTxt = SqlTxt & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture)
        ' Rows are chosen by HCD 999, but the key written in the loop carries the single digit 9
        ' for that segment.
        SqlTxt = SqlTxt & "   and   tb1.HCD=999 "

        J07034公FD09 = False

        ' Code page 932 is Shift_JIS, so the file is written in that encoding rather than the
        ' StreamWriter default of UTF-8.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFl As System.IO.StreamWriter

        ' Append mode keeps existing content at pPATH and creates the file if missing. The
        ' constructor sits outside the Try, so a failure to open the file propagates without the
        ' name prefix and the Finally block does not run.
        cFl = New System.IO.StreamWriter(pPATH, True, enc)
        ' fcnt marks the writer as still open, so the Finally block can close it if the Try exits
        ' early.
        fcnt = True
        bppp = True
        Try
            ' OUTCNT is not local; resetting it makes it count only this call's lines before they
            ' are added to JISCNT.
            OUTCNT = 0

            ' If ExecuteSql2 throws, dr stays Nothing, which is why the Finally block checks it
            ' before Dispose.
            dr = dbj.ExecuteSql2(SqlTxt)

            If dr.HasRows Then
                Do While dr.Read
                    ' A NENDO value that cannot be read as a date throws here, and the exception
                    ' is wrapped with the function name below.
                    Dim wkNendo As Date = CDate(dr("tb1_NENDO"))
                    ' Only the four-digit year is kept: a NENDO of 2023/04/01 gives "2023".
                    Dim tb1_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    ' Formatting with "00" pads: TCD 5 gives "05" and 13 gives "13"; a value of
                    ' 100 or more gives three digits and lengthens the key.
                    Dim tb1_TCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim tb1_HCD As String = "9"
                    Dim tb1_GCD As String = "09"
                    WK_ALL = ""
                    ' With year 2023 and TCD 5 the key is "2023" & "05" & "9" & "09" =
                    ' "202305909", nine characters whenever TCD is under 100.
                    WK_ALL = WK_ALL & tb1_NENDO & tb1_TCD & tb1_HCD & tb1_GCD
                    ' Each column goes through Val, so "12abc" writes 12 and non-numeric text
                    ' writes 0; Val yields a Double, so the values are written in numeric form.
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0081"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0082"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0083"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0085"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0086"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0088"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0089"))

                    ' The whole line, key and values, passes through CNM_CUT before it is written,
                    ' and OUTCNT then counts it.
                    cFl.WriteLine(CNM_CUT(WK_ALL))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' Closing inside the Try flushes the buffered lines. fcnt is cleared only after Close
            ' returns, so a failing Close leads to a second close attempt in Finally.
            cFl.Close()
            fcnt = False
        Catch ex As Exception
            ' Keeps the original exception as InnerException and puts the function name before its
            ' message, so the caller can tell which group failed.
            Throw New Exception("J07034公FD09 " & ex.Message, ex)
        Finally
            ' Reached when the Try exits early; closing here flushes the lines already written, so
            ' a failure mid-loop leaves part of this group's lines in the file.
            If fcnt = True Then
                cFl.Close()
            End If
            If bppp = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' JISCNT sums OUTCNT across calls. This runs even while an exception is
                ' propagating, so lines written before a failure are still counted.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, after the writer is closed, and only if the query
            ' returned one.
            If Not dr Is Nothing Then dr.Dispose()
        End Try

        J07034公FD09 = True
    End Function
    ''' <summary>
    ''' Same flow as J07034公FD09, for J0091 to J0099 without J0094 and J0097, under group code 10.
    ''' </summary>
    Public Function J07034公FD10(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlTxt As String = ""
        Dim WK_ALL As String = ""
        Dim fcnt As Boolean = False
        Dim bppp As Boolean = False
        SqlTxt = "select "
        SqlTxt = SqlTxt & " tb1.NENDO As tb1_NENDO"
        SqlTxt = SqlTxt & ",tb1.TCD As tb1_TCD"
        SqlTxt = SqlTxt & ",tb1.J0091 As tb1_J0091"
        SqlTxt = SqlTxt & ",tb1.J0092 As tb1_J0092"
        SqlTxt = SqlTxt & ",tb1.J0093 As tb1_J0093"
        SqlTxt = SqlTxt & ",tb1.J0095 As tb1_J0095"
        SqlTxt = SqlTxt & ",tb1.J0096 As tb1_J0096"
        SqlTxt = SqlTxt & ",tb1.J0098 As tb1_J0098"
        SqlTxt = SqlTxt & ",tb1.J0099 As tb1_J0099"
        SqlTxt = SqlTxt & " from JISY0933公 As tb1 "
        SqlTxt = SqlTxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SqlTxt = SqlTxt & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture)
        SqlTxt = SqlTxt & "   and   tb1.HCD=999 "

        J07034公FD10 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFl As System.IO.StreamWriter

        ' Because of append mode, calling FD09 and then FD10 with the same path leaves FD09's
        ' lines first, followed by FD10's.
        cFl = New System.IO.StreamWriter(pPATH, True, enc)
        fcnt = True
        bppp = True
        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SqlTxt)

            If dr.HasRows Then
                Do While dr.Read
                    Dim wkNendo As Date = CDate(dr("tb1_NENDO"))
                    Dim tb1_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim tb1_TCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim tb1_HCD As String = "9"
                    ' With year 2023 and TCD 5 the key reads "202305910".
                    Dim tb1_GCD As String = "10"
                    WK_ALL = ""
                    WK_ALL = WK_ALL & tb1_NENDO & tb1_TCD & tb1_HCD & tb1_GCD
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0091"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0092"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0093"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0095"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0096"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0098"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0099"))

                    cFl.WriteLine(CNM_CUT(WK_ALL))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            cFl.Close()
            fcnt = False
        Catch ex As Exception
            ' The FD10 prefix separates this group's failures from those of the other exports.
            Throw New Exception("J07034公FD10 " & ex.Message, ex)
        Finally
            If fcnt = True Then
                cFl.Close()
            End If
            If bppp = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' Adds this call's group 10 lines to the running JISCNT total.
                JISCNT = JISCNT + OUTCNT
            End If
            ' Disposed only when ExecuteSql2 returned a reader.
            If Not dr Is Nothing Then dr.Dispose()
        End Try

        J07034公FD10 = True
    End Function
    ''' <summary>
    ''' Same flow for J0101 to J0109 without J0104 and J0107, under group code 11.
    ''' </summary>
    Public Function J07034公FD11(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlTxt As String = ""
        Dim WK_ALL As String = ""
        Dim fcnt As Boolean = False
        Dim bppp As Boolean = False
        SqlTxt = "select "
        SqlTxt = SqlTxt & " tb1.NENDO As tb1_NENDO"
        SqlTxt = SqlTxt & ",tb1.TCD As tb1_TCD"
        SqlTxt = SqlTxt & ",tb1.J0101 As tb1_J0101"
        SqlTxt = SqlTxt & ",tb1.J0102 As tb1_J0102"
        SqlTxt = SqlTxt & ",tb1.J0103 As tb1_J0103"
        SqlTxt = SqlTxt & ",tb1.J0105 As tb1_J0105"
        SqlTxt = SqlTxt & ",tb1.J0106 As tb1_J0106"
        SqlTxt = SqlTxt & ",tb1.J0108 As tb1_J0108"
        SqlTxt = SqlTxt & ",tb1.J0109 As tb1_J0109"
        SqlTxt = SqlTxt & " from JISY0933公 As tb1 "
        SqlTxt = SqlTxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Non-numeric TCD text still produces a valid query, TCD=0, which normally matches no rows
        ' and so writes no lines.
        SqlTxt = SqlTxt & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture)
        SqlTxt = SqlTxt & "   and   tb1.HCD=999 "

        J07034公FD11 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFl As System.IO.StreamWriter

        cFl = New System.IO.StreamWriter(pPATH, True, enc)
        fcnt = True
        bppp = True
        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SqlTxt)

            If dr.HasRows Then
                Do While dr.Read
                    Dim wkNendo As Date = CDate(dr("tb1_NENDO"))
                    Dim tb1_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim tb1_TCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim tb1_HCD As String = "9"
                    ' With year 2023 and TCD 5 the key reads "202305911".
                    Dim tb1_GCD As String = "11"
                    WK_ALL = ""
                    WK_ALL = WK_ALL & tb1_NENDO & tb1_TCD & tb1_HCD & tb1_GCD
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0101"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0102"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0103"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0105"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0106"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0108"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0109"))

                    cFl.WriteLine(CNM_CUT(WK_ALL))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            cFl.Close()
            ' fcnt cleared here means the writer was closed normally and Finally skips the second
            ' Close.
            fcnt = False
        Catch ex As Exception
            Throw New Exception("J07034公FD11 " & ex.Message, ex)
        Finally
            If fcnt = True Then
                cFl.Close()
            End If
            If bppp = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' Group 11's line count joins the JISCNT total even when no rows matched, adding
                ' 0.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not dr Is Nothing Then dr.Dispose()
        End Try

        J07034公FD11 = True
    End Function
    ''' <summary>
    ''' Same flow for J0111 to J0119 without J0114 and J0117, under group code 12.
    ''' </summary>
    Public Function J07034公FD12(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlTxt As String = ""
        Dim WK_ALL As String = ""
        Dim fcnt As Boolean = False
        Dim bppp As Boolean = False
        SqlTxt = "select "
        SqlTxt = SqlTxt & " tb1.NENDO As tb1_NENDO"
        SqlTxt = SqlTxt & ",tb1.TCD As tb1_TCD"
        SqlTxt = SqlTxt & ",tb1.J0111 As tb1_J0111"
        SqlTxt = SqlTxt & ",tb1.J0112 As tb1_J0112"
        SqlTxt = SqlTxt & ",tb1.J0113 As tb1_J0113"
        SqlTxt = SqlTxt & ",tb1.J0115 As tb1_J0115"
        SqlTxt = SqlTxt & ",tb1.J0116 As tb1_J0116"
        SqlTxt = SqlTxt & ",tb1.J0118 As tb1_J0118"
        SqlTxt = SqlTxt & ",tb1.J0119 As tb1_J0119"
        SqlTxt = SqlTxt & " from JISY0933公 As tb1 "
        SqlTxt = SqlTxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SqlTxt = SqlTxt & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture)
        ' The WHERE clause is identical in all six functions; only the selected columns and the
        ' group code differ.
        SqlTxt = SqlTxt & "   and   tb1.HCD=999 "

        J07034公FD12 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFl As System.IO.StreamWriter

        cFl = New System.IO.StreamWriter(pPATH, True, enc)
        fcnt = True
        bppp = True
        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SqlTxt)

            If dr.HasRows Then
                Do While dr.Read
                    Dim wkNendo As Date = CDate(dr("tb1_NENDO"))
                    Dim tb1_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim tb1_TCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim tb1_HCD As String = "9"
                    ' With year 2023 and TCD 5 the key reads "202305912".
                    Dim tb1_GCD As String = "12"
                    WK_ALL = ""
                    WK_ALL = WK_ALL & tb1_NENDO & tb1_TCD & tb1_HCD & tb1_GCD
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0111"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0112"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0113"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0115"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0116"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0118"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0119"))

                    ' Lines keep the row order the reader returns; the query has no ORDER BY.
                    cFl.WriteLine(CNM_CUT(WK_ALL))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            cFl.Close()
            fcnt = False
        Catch ex As Exception
            Throw New Exception("J07034公FD12 " & ex.Message, ex)
        Finally
            If fcnt = True Then
                cFl.Close()
            End If
            If bppp = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' Adds group 12's lines to JISCNT.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not dr Is Nothing Then dr.Dispose()
        End Try

        J07034公FD12 = True
    End Function
    ''' <summary>
    ''' Same flow but with only two columns, J0121 and J0122, under group code 13, so each line
    ''' holds a key and two values.
    ''' </summary>
    Public Function J07034公FD13(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlTxt As String = ""
        Dim WK_ALL As String = ""
        Dim fcnt As Boolean = False
        Dim bppp As Boolean = False
        SqlTxt = "select "
        SqlTxt = SqlTxt & " tb1.NENDO As tb1_NENDO"
        SqlTxt = SqlTxt & ",tb1.TCD As tb1_TCD"
        SqlTxt = SqlTxt & ",tb1.J0121 As tb1_J0121"
        SqlTxt = SqlTxt & ",tb1.J0122 As tb1_J0122"
        SqlTxt = SqlTxt & " from JISY0933公 As tb1 "
        SqlTxt = SqlTxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SqlTxt = SqlTxt & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture)
        SqlTxt = SqlTxt & "   and   tb1.HCD=999 "

        J07034公FD13 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFl As System.IO.StreamWriter

        cFl = New System.IO.StreamWriter(pPATH, True, enc)
        fcnt = True
        bppp = True
        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SqlTxt)

            If dr.HasRows Then
                Do While dr.Read
                    Dim wkNendo As Date = CDate(dr("tb1_NENDO"))
                    Dim tb1_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim tb1_TCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim tb1_HCD As String = "9"
                    ' With year 2023 and TCD 5 the key reads "202305913".
                    Dim tb1_GCD As String = "13"
                    WK_ALL = ""
                    WK_ALL = WK_ALL & tb1_NENDO & tb1_TCD & tb1_HCD & tb1_GCD
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0121"))
                    ' A row with J0121 of 4 and J0122 of "x" writes "202305913,4,0", since Val of
                    ' "x" is 0.
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0122"))

                    cFl.WriteLine(CNM_CUT(WK_ALL))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            cFl.Close()
            fcnt = False
        Catch ex As Exception
            ' Wrapped like the others, with the FD13 name as prefix.
            Throw New Exception("J07034公FD13 " & ex.Message, ex)
        Finally
            If fcnt = True Then
                cFl.Close()
            End If
            If bppp = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' Adds group 13's lines to JISCNT.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not dr Is Nothing Then dr.Dispose()
        End Try

        J07034公FD13 = True
    End Function
    ''' <summary>
    ''' Same flow for eight columns, J0131 to J0139 without J0134, under group code 14, so each line
    ''' holds a key and eight values.
    ''' </summary>
    Public Function J07034公FD14(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlTxt As String = ""
        Dim WK_ALL As String = ""
        Dim fcnt As Boolean = False
        Dim bppp As Boolean = False
        SqlTxt = "select "
        SqlTxt = SqlTxt & " tb1.NENDO As tb1_NENDO"
        SqlTxt = SqlTxt & ",tb1.TCD As tb1_TCD"
        SqlTxt = SqlTxt & ",tb1.J0131 As tb1_J0131"
        SqlTxt = SqlTxt & ",tb1.J0132 As tb1_J0132"
        SqlTxt = SqlTxt & ",tb1.J0133 As tb1_J0133"
        SqlTxt = SqlTxt & ",tb1.J0135 As tb1_J0135"
        SqlTxt = SqlTxt & ",tb1.J0136 As tb1_J0136"
        SqlTxt = SqlTxt & ",tb1.J0137 As tb1_J0137"
        SqlTxt = SqlTxt & ",tb1.J0138 As tb1_J0138"
        SqlTxt = SqlTxt & ",tb1.J0139 As tb1_J0139"
        SqlTxt = SqlTxt & " from JISY0933公 As tb1 "
        SqlTxt = SqlTxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SqlTxt = SqlTxt & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(System.Globalization.CultureInfo.InvariantCulture)
        SqlTxt = SqlTxt & "   and   tb1.HCD=999 "

        J07034公FD14 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFl As System.IO.StreamWriter

        cFl = New System.IO.StreamWriter(pPATH, True, enc)
        fcnt = True
        bppp = True
        Try
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SqlTxt)

            If dr.HasRows Then
                Do While dr.Read
                    Dim wkNendo As Date = CDate(dr("tb1_NENDO"))
                    Dim tb1_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim tb1_TCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim tb1_HCD As String = "9"
                    ' With year 2023 and TCD 5 the key reads "202305914".
                    Dim tb1_GCD As String = "14"
                    WK_ALL = ""
                    WK_ALL = WK_ALL & tb1_NENDO & tb1_TCD & tb1_HCD & tb1_GCD
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0131"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0132"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0133"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0135"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0136"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0137"))
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0138"))
                    ' A full line is the key followed by eight comma-separated numbers, one per
                    ' selected column in SELECT order.
                    WK_ALL = WK_ALL & "," & Val(dr("tb1_J0139"))

                    ' Each line goes through CNM_CUT, as in the other groups.
                    cFl.WriteLine(CNM_CUT(WK_ALL))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            cFl.Close()
            fcnt = False
        Catch ex As Exception
            Throw New Exception("J07034公FD14 " & ex.Message, ex)
        Finally
            If fcnt = True Then
                cFl.Close()
            End If
            If bppp = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' After the six exports, JISCNT holds the total lines they wrote, counted from
                ' wherever it stood before.
                JISCNT = JISCNT + OUTCNT
            End If
            ' Releases the reader after the output file is closed, matching the order in the other
            ' functions.
            If Not dr Is Nothing Then dr.Dispose()
        End Try

        J07034公FD14 = True
    End Function
End Class
