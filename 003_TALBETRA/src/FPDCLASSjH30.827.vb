' Exports per-year, per-TCD figures from the database into Shift-JIS comma-separated text files,
' with one function per record layout. Each function builds a SELECT over JISY0832公 (JISY0813公 for
' J07031公FD01) filtered by the year string, the numeric TCD and HCD=999. It runs the query through
' dbj.ExecuteSql2 and writes one line per row: a key made of the four-digit year, the two-digit
' TCD, the digit 9 and a two-digit record code, followed by the selected columns. The class-level
' OUTCNT is reset at the start of every call and counts that call's lines; the Finally block adds
' it into the running total JISCNT. The J07026 functions append to pPATH, while J07031公FD01
' truncates the file and deletes it again when no line was written, so on a shared path FD01 must
' run before any appending call for that output to survive.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True only after every row is written and the file is closed. Any failure is rethrown
    ''' rather than reported, so a caller never actually receives False.
    ''' </summary>
    Public Function J07026公FD15(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim stb_SQL As String = ""
        Dim strOUT As String = ""
        Dim file_open As Boolean = False
        Dim outputdata_sw As Boolean = False

        ' Column aliases carry a tb1_ prefix, and the loop reads each value back by that alias, so
        ' renaming only one side makes the reader lookup fail.
        stb_SQL = "select "
        stb_SQL += " tb1.NENDO As tb1_NENDO"
        stb_SQL += ",tb1.TCD As tb1_TCD"
        stb_SQL += ",tb1.J0141 As tb1_J0141"
        stb_SQL += ",tb1.J0142 As tb1_J0142"
        stb_SQL += ",tb1.J0143 As tb1_J0143"
        stb_SQL += ",tb1.J0145 As tb1_J0145"
        stb_SQL += ",tb1.J0146 As tb1_J0146"
        stb_SQL += ",tb1.J0147 As tb1_J0147"
        stb_SQL += ",tb1.J0148 As tb1_J0148"
        stb_SQL += ",tb1.J0149 As tb1_J0149"
        stb_SQL += " from JISY0832公 As tb1 "
        ' The year is embedded as a quoted literal with each single quote doubled, so an input
        ' such as O'X becomes 'O''X' in the statement.
        stb_SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val reads only leading numeric characters: "13" gives 13, "7a" gives 7, and a
        ' non-numeric or empty value gives 0, which then quietly matches TCD=0 instead of failing.
        stb_SQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        ' Only HCD 999 rows are exported; the output key records this as the single digit 9.
        stb_SQL += "   and   tb1.HCD=999 "

        J07026公FD15 = False
        '出力ファイルオープン
        Dim objEncoding As System.Text.Encoding
        ' Code page 932 is Shift-JIS. On .NET Core and later, this lookup throws unless the
        ' code-pages encoding provider has been registered.
        objEncoding = System.Text.Encoding.GetEncoding(932)  '932はシフトJIS

        ' Opened with append=True, so new lines follow whatever pPATH already holds. Because the
        ' writer is created before the Try, an open failure propagates without the function-name
        ' prefix, and none of the Finally cleanup runs.
        Dim sw As New System.IO.StreamWriter(pPATH, True, objEncoding)
        file_open = True
        ' With this flag set to True, Finally always takes the JISCNT branch for this function and
        ' never deletes the file, even when no row was written.
        outputdata_sw = True
        Try

            ' Reset inside the Try before the query, so OUTCNT reflects only this call even if the
            ' query throws.
            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb_SQL)

            ' With no rows the loop is skipped, the empty append still succeeds, True is returned
            ' and 0 is added to JISCNT.
            If dr.HasRows Then
                While dr.Read

                    ' Assigning NENDO to a Date forces a conversion that throws for a value not
                    ' readable as a date, so such a row aborts the whole export through the Catch.
                    Dim wCHK As Date = dr("tb1_NENDO")
                    ' The key starts with the four-digit year of NENDO; for example, 2021-04-01
                    ' gives 2021.
                    Dim wNEN = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    ' Format 00 pads TCD to two digits, so 7 becomes 07. A value of 100 or more
                    ' keeps all its digits and lengthens the key.
                    Dim wTCD = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD = "9"
                    ' Record code 15 marks this layout. With year 2021 and TCD 7, the key is 2021
                    ' + 07 + 9 + 15 = 202107915.
                    Dim wSHU = "15"
                    strOUT = ""
                    ' Each field that follows is appended as a comma and the column passed through
                    ' Val, which yields a Double; trailing zeros therefore drop, so 12.50 is
                    ' written as 12.5.
                    strOUT += wNEN + wTCD + wHCD + wSHU

                    '項目15
                    strOUT += "," & Val(dr("tb1_J0141"))
                    '項目16
                    strOUT += "," & Val(dr("tb1_J0142"))
                    '項目17
                    strOUT += "," & Val(dr("tb1_J0143"))
                    '項目18
                    strOUT += "," & Val(dr("tb1_J0145"))
                    '項目19
                    strOUT += "," & Val(dr("tb1_J0146"))
                    '項目20
                    strOUT += "," & Val(dr("tb1_J0147"))
                    '項目21
                    strOUT += "," & Val(dr("tb1_J0148"))
                    '項目22
                    strOUT += "," & Val(dr("tb1_J0149"))


                    ' The whole line, key included, passes through CNM_CUT before writing, so a
                    ' layout change goes through it too.
                    sw.WriteLine(CNM_CUT(strOUT))
                    ' Counts only lines actually written; the final value is what Finally adds to
                    ' JISCNT.
                    OUTCNT += 1
                End While
            End If

            ' Closing here and clearing file_open stops Finally from closing the writer a second
            ' time on the success path.
            sw.Close()
            file_open = False

            J07026公FD15 = True
            Exit Function
        Catch ex As Exception
            ' Prefixes the message with the function name and keeps the original as
            ' InnerException; Finally still runs before the new exception leaves.
            Throw New Exception("J07026公FD15 " & ex.Message, ex)
        Finally
            ' file_open is still True only when an exception skipped the close above, and this
            ' close flushes any lines already written.
            If file_open = True Then
                sw.Close()
            End If
            ' outputdata_sw is never cleared after being set to True, so here this test is False
            ' and the Else branch always runs.
            If outputdata_sw = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' JISCNT accumulates across calls, including lines written before an exception cut
                ' a call short.
                JISCNT += OUTCNT
            End If

            ' dr stays Nothing when the query itself threw, hence the check before disposing.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Same flow as J07026公FD15, but with record code 16 and two value columns, giving lines such
    ''' as 202107916,3,4.
    ''' </summary>
    Public Function J07026公FD16(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim stb_SQL As String = ""
        Dim strOUT As String = ""
        Dim file_open As Boolean = False
        Dim outputdata_sw As Boolean = False

        stb_SQL = "select "
        stb_SQL += " tb1.NENDO As tb1_NENDO"
        stb_SQL += ",tb1.TCD As tb1_TCD"
        stb_SQL += ",tb1.J0151 As tb1_J0151"
        stb_SQL += ",tb1.J0152 As tb1_J0152"
        stb_SQL += " from JISY0832公 As tb1 "
        stb_SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stb_SQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        stb_SQL += "   and   tb1.HCD=999 "

        J07026公FD16 = False
        '出力ファイルオープン
        Dim objEncoding As System.Text.Encoding
        objEncoding = System.Text.Encoding.GetEncoding(932)  '932はシフトJIS

        ' Also appends, so successive calls on one path stack their lines in call order.
        Dim sw As New System.IO.StreamWriter(pPATH, True, objEncoding)
        file_open = True
        outputdata_sw = True
        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb_SQL)

            If dr.HasRows Then
                While dr.Read

                    Dim wCHK As Date = dr("tb1_NENDO")
                    Dim wNEN = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD = "9"
                    ' Code 16 makes the key for year 2021 and TCD 7 read 202107916.
                    Dim wSHU = "16"
                    strOUT = ""
                    strOUT += wNEN + wTCD + wHCD + wSHU

                    '項目24
                    strOUT += "," & Val(dr("tb1_J0151"))
                    '項目25
                    strOUT += "," & Val(dr("tb1_J0152"))


                    ' Each row contributes one line, so the file gains exactly OUTCNT lines from
                    ' this call.
                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT += 1
                End While
            End If

            sw.Close()
            file_open = False

            J07026公FD16 = True
            Exit Function
        Catch ex As Exception
            Throw New Exception("J07026公FD16 " & ex.Message, ex)
        Finally
            If file_open = True Then
                sw.Close()
            End If
            ' Again unreachable as a delete here: outputdata_sw was set True before the Try.
            If outputdata_sw = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Same flow with record code 17 and eight value columns, J0161 to J0169 without J0164, each
    ''' passed through Val.
    ''' </summary>
    Public Function J07026公FD17(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim stb_SQL As String = ""
        Dim strOUT As String = ""
        Dim file_open As Boolean = False
        Dim outputdata_sw As Boolean = False

        stb_SQL = "select "
        stb_SQL += " tb1.NENDO As tb1_NENDO"
        stb_SQL += ",tb1.TCD As tb1_TCD"
        stb_SQL += ",tb1.J0161 As tb1_J0161"
        stb_SQL += ",tb1.J0162 As tb1_J0162"
        stb_SQL += ",tb1.J0163 As tb1_J0163"
        stb_SQL += ",tb1.J0165 As tb1_J0165"
        stb_SQL += ",tb1.J0166 As tb1_J0166"
        stb_SQL += ",tb1.J0167 As tb1_J0167"
        stb_SQL += ",tb1.J0168 As tb1_J0168"
        stb_SQL += ",tb1.J0169 As tb1_J0169"
        stb_SQL += " from JISY0832公 As tb1 "
        stb_SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stb_SQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        stb_SQL += "   and   tb1.HCD=999 "

        J07026公FD17 = False
        '出力ファイルオープン
        Dim objEncoding As System.Text.Encoding
        objEncoding = System.Text.Encoding.GetEncoding(932)  '932はシフトJIS

        ' Appends like its siblings; a failure part-way leaves the earlier lines in the file.
        Dim sw As New System.IO.StreamWriter(pPATH, True, objEncoding)
        file_open = True
        outputdata_sw = True
        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb_SQL)

            If dr.HasRows Then
                While dr.Read

                    Dim wCHK As Date = dr("tb1_NENDO")
                    Dim wNEN = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD = "9"
                    ' Code 17 gives a key such as 202107917 for year 2021 and TCD 7.
                    Dim wSHU = "17"
                    strOUT = ""
                    strOUT += wNEN + wTCD + wHCD + wSHU

                    '項目26
                    strOUT += "," & Val(dr("tb1_J0161"))
                    '項目27
                    strOUT += "," & Val(dr("tb1_J0162"))
                    '項目28
                    strOUT += "," & Val(dr("tb1_J0163"))
                    '項目29
                    strOUT += "," & Val(dr("tb1_J0165"))
                    '項目30
                    strOUT += "," & Val(dr("tb1_J0166"))
                    '項目31
                    strOUT += "," & Val(dr("tb1_J0167"))
                    '項目32
                    strOUT += "," & Val(dr("tb1_J0168"))
                    '項目33
                    strOUT += "," & Val(dr("tb1_J0169"))


                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT += 1
                End While
            End If

            sw.Close()
            file_open = False

            J07026公FD17 = True
            Exit Function
        Catch ex As Exception
            ' Errors from the Date conversion, DateTime.Parse or a missing alias all surface here
            ' with the FD17 prefix.
            Throw New Exception("J07026公FD17 " & ex.Message, ex)
        Finally
            If file_open = True Then
                sw.Close()
            End If
            If outputdata_sw = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Same flow with record code 18 and eight value columns from J0171 to J0179 without J0174.
    ''' </summary>
    Public Function J07026公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim stb_SQL As String = ""
        Dim strOUT As String = ""
        Dim file_open As Boolean = False
        Dim outputdata_sw As Boolean = False

        stb_SQL = "select "
        stb_SQL += " tb1.NENDO As tb1_NENDO"
        stb_SQL += ",tb1.TCD As tb1_TCD"
        stb_SQL += ",tb1.J0171 As tb1_J0171"
        stb_SQL += ",tb1.J0172 As tb1_J0172"
        stb_SQL += ",tb1.J0173 As tb1_J0173"
        stb_SQL += ",tb1.J0175 As tb1_J0175"
        stb_SQL += ",tb1.J0176 As tb1_J0176"
        stb_SQL += ",tb1.J0177 As tb1_J0177"
        stb_SQL += ",tb1.J0178 As tb1_J0178"
        stb_SQL += ",tb1.J0179 As tb1_J0179"
        stb_SQL += " from JISY0832公 As tb1 "
        stb_SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stb_SQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        stb_SQL += "   and   tb1.HCD=999 "

        J07026公FD18 = False
        '出力ファイルオープン
        Dim objEncoding As System.Text.Encoding
        objEncoding = System.Text.Encoding.GetEncoding(932)  '932はシフトJIS

        Dim sw As New System.IO.StreamWriter(pPATH, True, objEncoding)
        file_open = True
        outputdata_sw = True
        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb_SQL)

            If dr.HasRows Then
                While dr.Read

                    Dim wCHK As Date = dr("tb1_NENDO")
                    Dim wNEN = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD = "9"
                    ' Code 18 gives a key such as 202107918; the four J0175–J0178 fields share one
                    ' item label above them but are separate comma fields.
                    Dim wSHU = "18"
                    strOUT = ""
                    strOUT += wNEN + wTCD + wHCD + wSHU

                    '項目34
                    strOUT += "," & Val(dr("tb1_J0171"))
                    '項目35
                    strOUT += "," & Val(dr("tb1_J0172"))
                    '項目36
                    strOUT += "," & Val(dr("tb1_J0173"))
                    '項目36_1
                    strOUT += "," & Val(dr("tb1_J0175"))
                    '項目36_1
                    strOUT += "," & Val(dr("tb1_J0176"))
                    '項目36_1
                    strOUT += "," & Val(dr("tb1_J0177"))
                    '項目36_1
                    strOUT += "," & Val(dr("tb1_J0178"))
                    '項目37
                    strOUT += "," & Val(dr("tb1_J0179"))


                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT += 1
                End While
            End If

            sw.Close()
            file_open = False

            J07026公FD18 = True
            Exit Function
        Catch ex As Exception
            Throw New Exception("J07026公FD18 " & ex.Message, ex)
        Finally
            If file_open = True Then
                sw.Close()
            End If
            ' As in the other appending exports, this always falls through to adding OUTCNT to
            ' JISCNT.
            If outputdata_sw = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Same flow with record code 19 and two value columns, J0181 and J0182.
    ''' </summary>
    Public Function J07026公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim stb_SQL As String = ""
        Dim strOUT As String = ""
        Dim file_open As Boolean = False
        Dim outputdata_sw As Boolean = False

        stb_SQL = "select "
        stb_SQL += " tb1.NENDO As tb1_NENDO"
        stb_SQL += ",tb1.TCD As tb1_TCD"
        stb_SQL += ",tb1.J0181 As tb1_J0181"
        stb_SQL += ",tb1.J0182 As tb1_J0182"
        stb_SQL += " from JISY0832公 As tb1 "
        stb_SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stb_SQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        stb_SQL += "   and   tb1.HCD=999 "

        J07026公FD19 = False
        '出力ファイルオープン
        Dim objEncoding As System.Text.Encoding
        objEncoding = System.Text.Encoding.GetEncoding(932)  '932はシフトJIS

        Dim sw As New System.IO.StreamWriter(pPATH, True, objEncoding)
        file_open = True
        outputdata_sw = True
        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb_SQL)

            If dr.HasRows Then
                While dr.Read

                    Dim wCHK As Date = dr("tb1_NENDO")
                    Dim wNEN = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD = "9"
                    ' Code 19 gives a key such as 202107919.
                    Dim wSHU = "19"
                    strOUT = ""
                    strOUT += wNEN + wTCD + wHCD + wSHU

                    '項目38
                    strOUT += "," & Val(dr("tb1_J0181"))
                    '項目39
                    strOUT += "," & Val(dr("tb1_J0182"))


                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT += 1
                End While
            End If

            sw.Close()
            file_open = False

            J07026公FD19 = True
            Exit Function
        Catch ex As Exception
            Throw New Exception("J07026公FD19 " & ex.Message, ex)
        Finally
            If file_open = True Then
                sw.Close()
            End If
            If outputdata_sw = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Same flow with record code 20 and three columns, the last written without Val.
    ''' </summary>
    Public Function J07026公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim stb_SQL As String = ""
        Dim strOUT As String = ""
        Dim file_open As Boolean = False
        Dim outputdata_sw As Boolean = False

        stb_SQL = "select "
        stb_SQL += " tb1.NENDO As tb1_NENDO"
        stb_SQL += ",tb1.TCD As tb1_TCD"
        stb_SQL += ",tb1.J0191 As tb1_J0191"
        stb_SQL += ",tb1.J0192 As tb1_J0192"
        stb_SQL += ",tb1.J0193 As tb1_J0193"
        stb_SQL += " from JISY0832公 As tb1 "
        stb_SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stb_SQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        stb_SQL += "   and   tb1.HCD=999 "

        J07026公FD20 = False
        '出力ファイルオープン
        Dim objEncoding As System.Text.Encoding
        objEncoding = System.Text.Encoding.GetEncoding(932)  '932はシフトJIS

        Dim sw As New System.IO.StreamWriter(pPATH, True, objEncoding)
        file_open = True
        outputdata_sw = True
        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb_SQL)

            If dr.HasRows Then
                While dr.Read

                    Dim wCHK As Date = dr("tb1_NENDO")
                    Dim wNEN = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD = "9"
                    ' Code 20 gives a key such as 202107920.
                    Dim wSHU = "20"
                    strOUT = ""
                    strOUT += wNEN + wTCD + wHCD + wSHU

                    '項目40
                    strOUT += "," & Val(dr("tb1_J0191"))
                    '項目41
                    strOUT += "," & Val(dr("tb1_J0192"))
                    '項目42
                    strOUT = strOUT & "," & dr("tb1_J0193")


                    ' Unlike the other fields, J0193 is appended by direct string conversion with
                    ' no Val step, so its text reaches the line as the database returns it.
                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT += 1
                End While
            End If

            sw.Close()
            file_open = False

            J07026公FD20 = True
            Exit Function
        Catch ex As Exception
            Throw New Exception("J07026公FD20 " & ex.Message, ex)
        Finally
            If file_open = True Then
                sw.Close()
            End If
            If outputdata_sw = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Same export pattern against JISY0813公, with record code 01 and one decimal column. It
    ''' overwrites pPATH instead of appending and removes the file when nothing was written.
    ''' </summary>
    Public Function J07031公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim stb_SQL As String = ""
        Dim strOUT As String = ""
        Dim file_open As Boolean = False
        Dim outputdata_sw As Boolean = False

        stb_SQL = "select "
        stb_SQL += " tb1.NENDO As tb1_NENDO"
        stb_SQL += ",tb1.TCD As tb1_TCD"
        stb_SQL += ",tb1.J0001 As tb1_J0001"
        stb_SQL += " from JISY0813公 As tb1 "
        stb_SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        stb_SQL += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        stb_SQL += "   and   tb1.HCD=999 "

        J07031公FD01 = False
        '出力ファイルオープン
        Dim objEncoding As System.Text.Encoding
        objEncoding = System.Text.Encoding.GetEncoding(932)  '932はシフトJIS

        ' append=False creates or truncates pPATH, so calling this after an appending export on
        ' the same path discards that earlier output.
        Dim sw As New System.IO.StreamWriter(pPATH, False, objEncoding)
        ' outputdata_sw is left False here, which arms the delete branch in Finally.
        file_open = True
        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(stb_SQL)

            If dr.HasRows Then
                While dr.Read

                    Dim wCHK As Date = dr("tb1_NENDO")
                    Dim wNEN = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD = "9"
                    ' Code 01 gives a key such as 202107901 for year 2021 and TCD 7.
                    Dim wSHU = "01"
                    strOUT = ""
                    strOUT += wNEN + wTCD + wHCD + wSHU

                    '項目1
                    strOUT += "," & Decimal.Parse(dr("tb1_J0001")).ToString("0.00000000")


                    ' The single field goes through Decimal.Parse and format 0.00000000, fixing
                    ' eight decimal places, so 0.5 is written as 0.50000000. A value that does not
                    ' parse as a decimal throws and ends the export.
                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT += 1
                End While
            End If

            sw.Close()
            file_open = False

            J07031公FD01 = True
            Exit Function
        Catch ex As Exception
            Throw New Exception("J07031公FD01 " & ex.Message, ex)
        Finally
            If file_open = True Then
                sw.Close()
            End If
            ' When the query fails or returns no rows, OUTCNT is 0 and the file just created is
            ' deleted, so no empty file remains. If an exception comes after some lines, the
            ' partial file is kept and its count goes into JISCNT.
            If outputdata_sw = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            ' Disposed last, after the file decision, whichever path led here.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function
End Class
