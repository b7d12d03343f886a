' Exports rows from the JISY0813公 and JISY08A公 tables to a comma-separated text file in code page
' 932 (Shift_JIS), with one public function per record number. Each function builds a query
' filtered on pﾈﾝﾄﾞ, the numeric value of pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and HCD=999, and reads the rows through
' dbj.ExecuteSql2. It writes one line per row, and the line's first field joins the four-digit
' year, the two-digit TCD, a fixed "9" and the record number. J07032公FD01 opens pPATH for
' overwrite while the other five append, so FD01 has to run first on a path or it discards lines
' the others wrote. Each call resets the shared OUTCNT to its own line count and adds it to the
' running JISCNT total, and only FD01 deletes the file when it wrote nothing.
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Appends record 20, built from JISY0813公, to pPATH. It returns True when it finishes and
    ''' throws a wrapped exception otherwise.
    ''' </summary>
    Public Function J07031公FD20(ByVal pPATH As String,
                              ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SSQL As String = ""
        Dim OUTREC As String = ""
        Dim CDATE1 As Date

        ' OpenFlag tracks whether cFile still needs closing, so the Finally block closes it only
        ' when the Try did not. Setting CreateFlag to True below keeps the Finally block from
        ' deleting the file.
        Dim OpenFlag As Boolean = False
        Dim CreateFlag As Boolean = False

        SSQL = "select "
        SSQL = SSQL & " tb1.NENDO As tb1_NENDO"
        SSQL = SSQL & ",tb1.TCD As tb1_TCD"
        SSQL = SSQL & ",tb1.J0191 As tb1_J0191"
        SSQL = SSQL & ",tb1.J0192 As tb1_J0192"
        SSQL = SSQL & ",tb1.J0193 As tb1_J0193"
        SSQL = SSQL & " from JISY0813公 As tb1 "
        ' pﾈﾝﾄﾞ is embedded as a quoted literal with each single quote doubled, so O'X becomes
        ' 'O''X'. pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes through Val, so "13" and " 13" both give 13, and non-numeric
        ' text gives 0, which matches TCD=0.
        SSQL = SSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                          "  and   tb1.HCD=999 " '公立（ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ）
        ' This False is not what callers see. A normal exit reaches Return True, and a failure
        ' leaves through the rethrow in Catch.
        J07031公FD20 = False


        Dim enc As Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode adds to an existing file and creates it when absent. The writer is opened
        ' before Try, so a bad path throws from here unwrapped and none of the Finally cleanup
        ' runs.
        Dim cFile As New System.IO.StreamWriter(pPATH, True, enc)

        OpenFlag = True
        CreateFlag = True
        Try
            ' OUTCNT is a class field shared by every export method, so it is zeroed here and
            ' holds only this call's line count when Finally adds it to JISCNT.
            OUTCNT = 0
            ODR = dbj.ExecuteSql2(SSQL)
            ' With no matching rows the loop is skipped, and the file is left as it was, or
            ' created empty if it did not exist.
            If ODR.HasRows = True Then
                Do Until ODR.Read = False
                    ' Assigning the column to a Date converts it, so a value that cannot become a
                    ' Date throws here before any part of the line is built.
                    CDATE1 = ODR("tb1_NENDO")
                    ' NENDO is turned into text, parsed as a date and cut to its year, so a value
                    ' of 2020/04/01 gives "2020".
                    Dim NENDO As String = Date.Parse(ODR("tb1_NENDO")).ToString("yyyy")
                    ' Val returns a Double, and the "00" format pads it to two digits, so TCD 1
                    ' becomes "01" and 13 stays "13".
                    Dim ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = Val(ODR("tb1_TCD")).ToString("00")
                    Dim 調査区分 As String = "9"
                    Dim ﾚｺｰﾄﾞ番号 As String = "20"

                    OUTREC = ""
                    ' The key field is year, TCD, "9" and the record number run together without
                    ' separators. For year 2020 and TCD 13 it is "202013920".
                    OUTREC = OUTREC & NENDO & ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ & 調査区分 & ﾚｺｰﾄﾞ番号
                    ' J0191 and J0192 go through Val, so they print as plain numbers: 12 gives
                    ' "12" and 1.5 gives "1.5". J0193 is appended as the reader returned it,
                    ' without Val.
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0191"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0192"))
                    OUTREC = OUTREC & "," & ODR("tb1_J0193")

                    ' CNM_CUT receives the whole line, key field included, and its result is what
                    ' gets written.
                    cFile.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT += 1
                Loop
            End If
            ' Closing inside Try flushes the buffered lines. Clearing OpenFlag afterwards stops
            ' the Finally block from closing the writer a second time.
            cFile.Close()
            OpenFlag = False
        Catch ex As System.Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so a caller running several exports can tell which one failed.
            Throw New Exception("J07031公FD20 " & ex.Message, ex)
        Finally
            If OpenFlag = True Then
                cFile.Close()
            End If
            ' Because CreateFlag is True here, this always takes Else. The appended file is never
            ' deleted, and OUTCNT is added to JISCNT, including any lines written before a
            ' failure.
            If CreateFlag = False And OUTCNT = 0 Then
                If File.Exists(pPATH) Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            ' ODR stays Nothing when ExecuteSql2 throws, so the reader is disposed only if one was
            ' obtained.
            If ODR Is Nothing = False Then
                ODR.Dispose()
            End If
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Writes record 01 from JISY08A公. Unlike the other five methods, it truncates pPATH instead of
    ''' appending.
    ''' </summary>
    Public Function J07032公FD01(ByVal pPATH As String,
                              ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SSQL As String = ""
        Dim OUTREC As String = ""
        Dim CDATE1 As Date

        Dim OpenFlag As Boolean = False
        ' CreateFlag is never set True in this method, so the Finally block deletes pPATH whenever
        ' no line was written.
        Dim CreateFlag As Boolean = False

        SSQL = "select "
        SSQL = SSQL & " tb1.NENDO As tb1_NENDO"
        SSQL = SSQL & ",tb1.TCD As tb1_TCD"
        SSQL = SSQL & ",tb1.J0001 As tb1_J0001"
        SSQL = SSQL & " from JISY08A公 As tb1 "
        SSQL = SSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                          "  and   tb1.HCD=999 " '公立（ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ）
        J07032公FD01 = False


        Dim enc As Encoding = System.Text.Encoding.GetEncoding(932)
        ' False opens pPATH for overwrite and discards its earlier content, so this method starts
        ' the file and the appending methods must come after it.
        Dim cFile As New System.IO.StreamWriter(pPATH, False, enc)

        OpenFlag = True
        Try
            OUTCNT = 0
            ODR = dbj.ExecuteSql2(SSQL)
            If ODR.HasRows = True Then
                Do Until ODR.Read = False
                    CDATE1 = ODR("tb1_NENDO")
                    Dim NENDO As String = Date.Parse(ODR("tb1_NENDO")).ToString("yyyy")
                    Dim ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = Val(ODR("tb1_TCD")).ToString("00")
                    Dim 調査区分 As String = "9"
                    Dim ﾚｺｰﾄﾞ番号 As String = "01"

                    OUTREC = ""
                    OUTREC = OUTREC & NENDO & ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ & 調査区分 & ﾚｺｰﾄﾞ番号
                    ' J0001 is turned into text, parsed as Decimal and printed with exactly eight
                    ' decimals: 0.5 gives "0.50000000" and 12.345 gives "12.34500000". A value
                    ' that does not parse throws and ends the export.
                    OUTREC = OUTREC & "," & Decimal.Parse(ODR("tb1_J0001")).ToString("0.00000000")

                    cFile.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT += 1
                Loop
            End If
            cFile.Close()
            OpenFlag = False
        Catch ex As System.Exception
            Throw New Exception("J07032公FD01 " & ex.Message, ex)
        Finally
            If OpenFlag = True Then
                cFile.Close()
            End If
            ' With CreateFlag False, an export that finds no rows, or that fails before its first
            ' line, removes the truncated file and adds nothing to JISCNT. If any line was
            ' written, the file stays even after a failure and OUTCNT is added.
            If CreateFlag = False And OUTCNT = 0 Then
                If File.Exists(pPATH) Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            If ODR Is Nothing = False Then
                ODR.Dispose()
            End If
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Appends record 02 from JISY08A公, with eight values per row.
    ''' </summary>
    Public Function J07032公FD02(ByVal pPATH As String,
                              ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SSQL As String = ""
        Dim OUTREC As String = ""
        Dim CDATE1 As Date

        Dim OpenFlag As Boolean = False
        Dim CreateFlag As Boolean = False

        SSQL = "select "
        SSQL = SSQL & " tb1.NENDO As tb1_NENDO"
        SSQL = SSQL & ",tb1.TCD As tb1_TCD"
        ' The columns are J0011 to J0013 and then J0015 to J0019, in the same order they are
        ' written to the line below.
        SSQL = SSQL & ",tb1.J0011 As tb1_J0011"
        SSQL = SSQL & ",tb1.J0012 As tb1_J0012"
        SSQL = SSQL & ",tb1.J0013 As tb1_J0013"
        SSQL = SSQL & ",tb1.J0015 As tb1_J0015"
        SSQL = SSQL & ",tb1.J0016 As tb1_J0016"
        SSQL = SSQL & ",tb1.J0017 As tb1_J0017"
        SSQL = SSQL & ",tb1.J0018 As tb1_J0018"
        SSQL = SSQL & ",tb1.J0019 As tb1_J0019"
        SSQL = SSQL & " from JISY08A公 As tb1 "
        SSQL = SSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                          "  and   tb1.HCD=999 " '公立（ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ）
        J07032公FD02 = False


        Dim enc As Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFile As New System.IO.StreamWriter(pPATH, True, enc)

        OpenFlag = True
        CreateFlag = True
        Try
            OUTCNT = 0
            ODR = dbj.ExecuteSql2(SSQL)
            If ODR.HasRows = True Then
                Do Until ODR.Read = False
                    CDATE1 = ODR("tb1_NENDO")
                    Dim NENDO As String = Date.Parse(ODR("tb1_NENDO")).ToString("yyyy")
                    Dim ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = Val(ODR("tb1_TCD")).ToString("00")
                    Dim 調査区分 As String = "9"
                    Dim ﾚｺｰﾄﾞ番号 As String = "02"

                    OUTREC = ""
                    ' For year 2020 and TCD 13 the key is "202013902", followed by eight
                    ' comma-separated values, for example "202013902,5,0,3,1,0,0,2,4".
                    OUTREC = OUTREC & NENDO & ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ & 調査区分 & ﾚｺｰﾄﾞ番号
                    ' Val keeps a leading numeric part and gives 0 for text with none, so "12abc"
                    ' gives 12 and "abc" gives 0.
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0011"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0012"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0013"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0015"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0016"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0017"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0018"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0019"))

                    cFile.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT += 1
                Loop
            End If
            cFile.Close()
            OpenFlag = False
        Catch ex As System.Exception
            Throw New Exception("J07032公FD02 " & ex.Message, ex)
        Finally
            If OpenFlag = True Then
                cFile.Close()
            End If
            ' This always takes Else because CreateFlag is True, so an empty result leaves the
            ' file in place and adds 0 to JISCNT.
            If CreateFlag = False And OUTCNT = 0 Then
                If File.Exists(pPATH) Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            If ODR Is Nothing = False Then
                ODR.Dispose()
            End If
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Appends record 03 from JISY08A公, using J0021 to J0023 and then J0025 to J0029 in that order.
    ''' </summary>
    Public Function J07032公FD03(ByVal pPATH As String,
                              ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SSQL As String = ""
        Dim OUTREC As String = ""
        Dim CDATE1 As Date

        Dim OpenFlag As Boolean = False
        Dim CreateFlag As Boolean = False

        SSQL = "select "
        SSQL = SSQL & " tb1.NENDO As tb1_NENDO"
        SSQL = SSQL & ",tb1.TCD As tb1_TCD"
        SSQL = SSQL & ",tb1.J0021 As tb1_J0021"
        SSQL = SSQL & ",tb1.J0022 As tb1_J0022"
        SSQL = SSQL & ",tb1.J0023 As tb1_J0023"
        SSQL = SSQL & ",tb1.J0025 As tb1_J0025"
        SSQL = SSQL & ",tb1.J0026 As tb1_J0026"
        SSQL = SSQL & ",tb1.J0027 As tb1_J0027"
        SSQL = SSQL & ",tb1.J0028 As tb1_J0028"
        SSQL = SSQL & ",tb1.J0029 As tb1_J0029"
        SSQL = SSQL & " from JISY08A公 As tb1 "
        SSQL = SSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                          "  and   tb1.HCD=999 " '公立（ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ）
        J07032公FD03 = False


        Dim enc As Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFile As New System.IO.StreamWriter(pPATH, True, enc)

        OpenFlag = True
        CreateFlag = True
        Try
            OUTCNT = 0
            ODR = dbj.ExecuteSql2(SSQL)
            If ODR.HasRows = True Then
                Do Until ODR.Read = False
                    CDATE1 = ODR("tb1_NENDO")
                    Dim NENDO As String = Date.Parse(ODR("tb1_NENDO")).ToString("yyyy")
                    Dim ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = Val(ODR("tb1_TCD")).ToString("00")
                    Dim 調査区分 As String = "9"
                    Dim ﾚｺｰﾄﾞ番号 As String = "03"

                    OUTREC = ""
                    ' For year 2020 and TCD 13 the key field is "202013903".
                    OUTREC = OUTREC & NENDO & ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ & 調査区分 & ﾚｺｰﾄﾞ番号
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0021"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0022"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0023"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0025"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0026"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0027"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0028"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0029"))

                    cFile.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT += 1
                Loop
            End If
            cFile.Close()
            OpenFlag = False
        Catch ex As System.Exception
            ' The wrapped message starts with this method's name, for example "J07032公FD03 "
            ' followed by the original message.
            Throw New Exception("J07032公FD03 " & ex.Message, ex)
        Finally
            If OpenFlag = True Then
                cFile.Close()
            End If
            If CreateFlag = False And OUTCNT = 0 Then
                If File.Exists(pPATH) Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            If ODR Is Nothing = False Then
                ODR.Dispose()
            End If
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Appends record 04 from JISY08A公, using J0031 to J0033 and then J0035 to J0039 in that order.
    ''' </summary>
    Public Function J07032公FD04(ByVal pPATH As String,
                              ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SSQL As String = ""
        Dim OUTREC As String = ""
        Dim CDATE1 As Date

        Dim OpenFlag As Boolean = False
        Dim CreateFlag As Boolean = False

        SSQL = "select "
        SSQL = SSQL & " tb1.NENDO As tb1_NENDO"
        SSQL = SSQL & ",tb1.TCD As tb1_TCD"
        SSQL = SSQL & ",tb1.J0031 As tb1_J0031"
        SSQL = SSQL & ",tb1.J0032 As tb1_J0032"
        SSQL = SSQL & ",tb1.J0033 As tb1_J0033"
        SSQL = SSQL & ",tb1.J0035 As tb1_J0035"
        SSQL = SSQL & ",tb1.J0036 As tb1_J0036"
        SSQL = SSQL & ",tb1.J0037 As tb1_J0037"
        SSQL = SSQL & ",tb1.J0038 As tb1_J0038"
        SSQL = SSQL & ",tb1.J0039 As tb1_J0039"
        SSQL = SSQL & " from JISY08A公 As tb1 "
        SSQL = SSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                          "  and   tb1.HCD=999 " '公立（ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ）
        J07032公FD04 = False


        Dim enc As Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFile As New System.IO.StreamWriter(pPATH, True, enc)

        OpenFlag = True
        CreateFlag = True
        Try
            OUTCNT = 0
            ODR = dbj.ExecuteSql2(SSQL)
            If ODR.HasRows = True Then
                Do Until ODR.Read = False
                    CDATE1 = ODR("tb1_NENDO")
                    Dim NENDO As String = Date.Parse(ODR("tb1_NENDO")).ToString("yyyy")
                    Dim ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = Val(ODR("tb1_TCD")).ToString("00")
                    Dim 調査区分 As String = "9"
                    Dim ﾚｺｰﾄﾞ番号 As String = "04"

                    OUTREC = ""
                    ' For year 2020 and TCD 47 the key field is "202047904".
                    OUTREC = OUTREC & NENDO & ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ & 調査区分 & ﾚｺｰﾄﾞ番号
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0031"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0032"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0033"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0035"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0036"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0037"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0038"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0039"))

                    cFile.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT += 1
                Loop
            End If
            cFile.Close()
            OpenFlag = False
        Catch ex As System.Exception
            Throw New Exception("J07032公FD04 " & ex.Message, ex)
        Finally
            If OpenFlag = True Then
                cFile.Close()
            End If
            If CreateFlag = False And OUTCNT = 0 Then
                If File.Exists(pPATH) Then
                    File.Delete(pPATH)
                End If
            Else
                ' JISCNT keeps growing across every export call, while OUTCNT covers only this
                ' one.
                JISCNT += OUTCNT
            End If
            If ODR Is Nothing = False Then
                ODR.Dispose()
            End If
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Appends record 05 from JISY08A公, using J0041 to J0043 and then J0045 to J0049 in that order.
    ''' </summary>
    Public Function J07032公FD05(ByVal pPATH As String,
                              ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim ODR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SSQL As String = ""
        Dim OUTREC As String = ""
        Dim CDATE1 As Date

        Dim OpenFlag As Boolean = False
        Dim CreateFlag As Boolean = False

        SSQL = "select "
        SSQL = SSQL & " tb1.NENDO As tb1_NENDO"
        SSQL = SSQL & ",tb1.TCD As tb1_TCD"
        SSQL = SSQL & ",tb1.J0041 As tb1_J0041"
        SSQL = SSQL & ",tb1.J0042 As tb1_J0042"
        SSQL = SSQL & ",tb1.J0043 As tb1_J0043"
        SSQL = SSQL & ",tb1.J0045 As tb1_J0045"
        SSQL = SSQL & ",tb1.J0046 As tb1_J0046"
        SSQL = SSQL & ",tb1.J0047 As tb1_J0047"
        SSQL = SSQL & ",tb1.J0048 As tb1_J0048"
        SSQL = SSQL & ",tb1.J0049 As tb1_J0049"
        SSQL = SSQL & " from JISY08A公 As tb1 "
        SSQL = SSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                          "  and   tb1.HCD=999 " '公立（ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ）
        J07032公FD05 = False


        Dim enc As Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFile As New System.IO.StreamWriter(pPATH, True, enc)

        OpenFlag = True
        CreateFlag = True
        Try
            OUTCNT = 0
            ODR = dbj.ExecuteSql2(SSQL)
            If ODR.HasRows = True Then
                Do Until ODR.Read = False
                    CDATE1 = ODR("tb1_NENDO")
                    Dim NENDO As String = Date.Parse(ODR("tb1_NENDO")).ToString("yyyy")
                    Dim ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = Val(ODR("tb1_TCD")).ToString("00")
                    Dim 調査区分 As String = "9"
                    Dim ﾚｺｰﾄﾞ番号 As String = "05"

                    OUTREC = ""
                    ' For year 2020 and TCD 5 the padded key field is "202005905".
                    OUTREC = OUTREC & NENDO & ﾄﾄﾞｳﾌｹﾝｺｰﾄﾞ & 調査区分 & ﾚｺｰﾄﾞ番号
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0041"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0042"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0043"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0045"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0046"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0047"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0048"))
                    OUTREC = OUTREC & "," & Val(ODR("tb1_J0049"))

                    cFile.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT += 1
                Loop
            End If
            cFile.Close()
            OpenFlag = False
        Catch ex As System.Exception
            Throw New Exception("J07032公FD05 " & ex.Message, ex)
        Finally
            If OpenFlag = True Then
                cFile.Close()
            End If
            If CreateFlag = False And OUTCNT = 0 Then
                If File.Exists(pPATH) Then
                    File.Delete(pPATH)
                End If
            Else
                ' The failure path also reaches this line, so JISCNT counts lines already written
                ' before a failed row.
                JISCNT += OUTCNT
            End If
            If ODR Is Nothing = False Then
                ODR.Dispose()
            End If
        End Try

        ' Reached only when the Try completed, so a True result means every selected row was
        ' written.
        Return True
    End Function
End Class
