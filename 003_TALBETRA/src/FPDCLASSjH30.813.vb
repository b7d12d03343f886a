' Exports rows of table JISY0812A公 as comma-separated lines appended to a text file in code page
' 932, with one public function per block of J columns. Each function selects the rows that match
' a given NENDO and TCD with HCD 999. For each row it builds a key from the NENDO year, the
' two-digit TCD, a fixed "9" and a two-digit suffix fixed per function (09 through 14), then
' appends that function's column values in order. Every line passes through CNM_CUT before
' writing, and the shared members OUTCNT and JISCNT hold the counts: each call resets OUTCNT,
' counts its own lines in it, and adds it to JISCNT in its Finally block. Because the file is
' opened for appending, calling several of these functions with one path builds a single file
' holding each block's lines in call order, and calling one twice duplicates its lines.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one line per matching row to pPATH and returns True. It never returns False, because
    ''' every failure inside the Try is rethrown as a new exception.
    ''' </summary>
    Public Function J07022公FD09(pPATH As String,
                         pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim pLINE As String = ""

        Dim fs1 As System.IO.StreamWriter
        Dim FE As Boolean = False
        ' IsClosed is True while fs1 is open and still needs closing. It is cleared only after the
        ' normal Close, so Finally closes the writer only when an exception skipped that Close.
        Dim IsClosed As Boolean = False
        Dim IsPro As Boolean = False

        SQLSTR = "select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.J0081 As tb1_J0081"
        SQLSTR &= ",tb1.J0082 As tb1_J0082"
        SQLSTR &= ",tb1.J0083 As tb1_J0083"
        SQLSTR &= ",tb1.J0085 As tb1_J0085"
        SQLSTR &= ",tb1.J0086 As tb1_J0086"
        SQLSTR &= ",tb1.J0088 As tb1_J0088"
        SQLSTR &= ",tb1.J0089 As tb1_J0089"

        SQLSTR &= " from JISY0812A公 As tb1 "

        ' NENDO is embedded as a quoted literal with single quotes doubled, so 20'20 becomes
        ' '20''20'. TCD goes through Val, so it lands as a bare number: "13" gives 13, "7x" gives
        ' 7, and empty or non-numeric text gives 0.
        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
              "  and " &
              "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
              "  and " &
              "  tb1.HCD=999 "

        FE = False
        ' Code page 932 is Shift_JIS. On .NET Core and later, GetEncoding needs a registered
        ' code-pages provider, otherwise it throws here before any file is touched.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Append mode keeps existing content and creates a missing file, so the file exists even
        ' when the query returns no rows. This runs before the Try, so a failure here propagates
        ' unwrapped and skips Finally.
        fs1 = New System.IO.StreamWriter(pPATH, True, enc)

        IsClosed = True

        IsPro = True

        Try

            ' OUTCNT is shared across these functions, so after a call it holds only that call's
            ' count. It has to be read before the next export call resets it.
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLSTR)

            ' With no rows nothing is written, OUTCNT stays 0, and the file is left as the writer
            ' opened it.
            If dr.HasRows Then
                While (dr.Read())
                    Dim ﾈﾝﾄﾞ As Date = dr("tb1_NENDO")
                    ' NENDO must convert to Date on the line above and parse with DateTime.Parse
                    ' here, or the row aborts the whole export through the Catch. Parsing uses the
                    ' current culture, and "yyyy" keeps four digits, so 2020-04-01 gives "2020".
                    Dim wﾈﾝﾄﾞ As String = (DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy"))
                    ' The "00" format pads to at least two digits: TCD 5 becomes "05", while 123
                    ' stays "123" and makes the key one character longer.
                    Dim pTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD1 As String = "9"
                    Dim wHCD2 As String = "09"

                    pLINE = ""
                    ' Key example: year 2020 and TCD 5 give "2020" & "05" & "9" & "09" =
                    ' "202005909", with no separator inside the key.
                    pLINE &= wﾈﾝﾄﾞ & pTCD & wHCD1 & wHCD2

                    ' Val turns each value into a Double printed in shortest form: "12" gives 12,
                    ' "3.50" gives 3.5, and non-numeric text gives 0. The fields follow J0081,
                    ' J0082, J0083, J0085, J0086, J0088 and J0089 in that order, so J0084 and
                    ' J0087 are not exported and each line has eight fields.
                    pLINE &= "," & Val(dr("tb1_J0081"))
                    pLINE &= "," & Val(dr("tb1_J0082"))
                    pLINE &= "," & Val(dr("tb1_J0083"))
                    pLINE &= "," & Val(dr("tb1_J0085"))
                    pLINE &= "," & Val(dr("tb1_J0086"))
                    pLINE &= "," & Val(dr("tb1_J0088"))
                    pLINE &= "," & Val(dr("tb1_J0089"))


                    ' The file receives the CNM_CUT result, so anything it removes never reaches
                    ' the file, yet OUTCNT still counts the line.
                    fs1.WriteLine(CNM_CUT(pLINE))       ''必要に応じて文字をカット
                    OUTCNT += 1

                End While

            End If
            ' Closing here flushes buffered output before returning. Clearing IsClosed right after
            ' keeps Finally from closing the writer a second time.
            fs1.Close()

            IsClosed = False

            Return True

        Catch ex As Exception
            ' The function name is prefixed to the message so callers can tell which block failed,
            ' and the original exception is kept as InnerException.
            Throw New Exception("J07022公FD09 " & ex.Message, ex)
        Finally
            ' Closing on the error path flushes the lines written before the failure, so the file
            ' keeps a partial block.
            If IsClosed Then
                fs1.Close()
            End If

            If IsPro = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates lines across calls. It is updated here in Finally, so it also
                ' counts lines written before an exception.
                JISCNT += OUTCNT
            End If


            ' dr stays Nothing when ExecuteSql2 throws, so it is checked before Dispose.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Same query, key and file handling as J07022公FD09, but for columns J0091 to J0099, with key
    ''' suffix "10".
    ''' </summary>
    Public Function J07022公FD10(pPATH As String,
                         pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim pLINE As String = ""

        Dim fs1 As System.IO.StreamWriter
        Dim FE As Boolean = False
        Dim IsClosed As Boolean = False
        Dim IsPro As Boolean = False

        SQLSTR = "select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.J0091 As tb1_J0091"
        SQLSTR &= ",tb1.J0092 As tb1_J0092"
        SQLSTR &= ",tb1.J0093 As tb1_J0093"
        SQLSTR &= ",tb1.J0095 As tb1_J0095"
        SQLSTR &= ",tb1.J0096 As tb1_J0096"
        SQLSTR &= ",tb1.J0098 As tb1_J0098"
        SQLSTR &= ",tb1.J0099 As tb1_J0099"

        SQLSTR &= " from JISY0812A公 As tb1 "

        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
              "  and " &
              "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
              "  and " &
              "  tb1.HCD=999 "

        FE = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Opened before the query, like the other functions, so an empty result still creates the
        ' file.
        fs1 = New System.IO.StreamWriter(pPATH, True, enc)

        IsClosed = True

        IsPro = True

        Try

            OUTCNT = 0

            ' OUTCNT has just been reset, so if this query throws, Finally adds 0 to JISCNT.
            dr = dbj.ExecuteSql2(SQLSTR)

            If dr.HasRows Then
                While (dr.Read())
                    Dim ﾈﾝﾄﾞ As Date = dr("tb1_NENDO")
                    ' For example, NENDO 2021-04-01 and TCD 13 give the key "2021" & "13" & "9" &
                    ' "10" = "202113910".
                    Dim wﾈﾝﾄﾞ As String = (DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy"))
                    Dim pTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD1 As String = "9"
                    Dim wHCD2 As String = "10"

                    pLINE = ""
                    pLINE &= wﾈﾝﾄﾞ & pTCD & wHCD1 & wHCD2

                    ' Seven fields follow the key: J0094 and J0097 are skipped, the same gaps as
                    ' in the other seven-column blocks.
                    pLINE &= "," & Val(dr("tb1_J0091"))
                    pLINE &= "," & Val(dr("tb1_J0092"))
                    pLINE &= "," & Val(dr("tb1_J0093"))
                    pLINE &= "," & Val(dr("tb1_J0095"))
                    pLINE &= "," & Val(dr("tb1_J0096"))
                    pLINE &= "," & Val(dr("tb1_J0098"))
                    pLINE &= "," & Val(dr("tb1_J0099"))


                    fs1.WriteLine(CNM_CUT(pLINE))       ''必要に応じて文字をカット
                    OUTCNT += 1

                End While

            End If
            ' Normal close; from here on, Finally only disposes dr and updates JISCNT.
            fs1.Close()

            IsClosed = False

            Return True

        Catch ex As Exception
            Throw New Exception("J07022公FD10 " & ex.Message, ex)
        Finally
            If IsClosed Then
                fs1.Close()
            End If

            If IsPro = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If


            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Same export as the other functions, but for columns J0101 to J0109, with key suffix "11".
    ''' </summary>
    Public Function J07022公FD11(pPATH As String,
                         pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim pLINE As String = ""

        Dim fs1 As System.IO.StreamWriter
        Dim FE As Boolean = False
        Dim IsClosed As Boolean = False
        Dim IsPro As Boolean = False

        SQLSTR = "select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.J0101 As tb1_J0101"
        SQLSTR &= ",tb1.J0102 As tb1_J0102"
        SQLSTR &= ",tb1.J0103 As tb1_J0103"
        SQLSTR &= ",tb1.J0105 As tb1_J0105"
        SQLSTR &= ",tb1.J0106 As tb1_J0106"
        SQLSTR &= ",tb1.J0108 As tb1_J0108"
        SQLSTR &= ",tb1.J0109 As tb1_J0109"

        SQLSTR &= " from JISY0812A公 As tb1 "

        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
              "  and " &
              "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
              "  and " &
              "  tb1.HCD=999 "

        FE = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        fs1 = New System.IO.StreamWriter(pPATH, True, enc)

        IsClosed = True

        IsPro = True

        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLSTR)

            If dr.HasRows Then
                While (dr.Read())
                    Dim ﾈﾝﾄﾞ As Date = dr("tb1_NENDO")
                    Dim wﾈﾝﾄﾞ As String = (DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy"))
                    Dim pTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD1 As String = "9"
                    ' With year 2022 and TCD 1, the key is "2022" & "01" & "9" & "11" =
                    ' "202201911".
                    Dim wHCD2 As String = "11"

                    pLINE = ""
                    pLINE &= wﾈﾝﾄﾞ & pTCD & wHCD1 & wHCD2

                    ' J0104 and J0107 are not selected, so each line again holds the key plus
                    ' seven numbers.
                    pLINE &= "," & Val(dr("tb1_J0101"))
                    pLINE &= "," & Val(dr("tb1_J0102"))
                    pLINE &= "," & Val(dr("tb1_J0103"))
                    pLINE &= "," & Val(dr("tb1_J0105"))
                    pLINE &= "," & Val(dr("tb1_J0106"))
                    pLINE &= "," & Val(dr("tb1_J0108"))
                    pLINE &= "," & Val(dr("tb1_J0109"))


                    fs1.WriteLine(CNM_CUT(pLINE))       ''必要に応じて文字をカット
                    OUTCNT += 1

                End While

            End If
            fs1.Close()

            IsClosed = False

            Return True

        Catch ex As Exception
            ' The wrapped message names J07022公FD11. Lines written before the failure stay in the
            ' file and are added to JISCNT.
            Throw New Exception("J07022公FD11 " & ex.Message, ex)
        Finally
            If IsClosed Then
                fs1.Close()
            End If

            If IsPro = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If


            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Same export, but for columns J0111 to J0119, with key suffix "12".
    ''' </summary>
    Public Function J07022公FD12(pPATH As String,
                         pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim pLINE As String = ""

        Dim fs1 As System.IO.StreamWriter
        Dim FE As Boolean = False
        Dim IsClosed As Boolean = False
        Dim IsPro As Boolean = False

        SQLSTR = "select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.J0111 As tb1_J0111"
        SQLSTR &= ",tb1.J0112 As tb1_J0112"
        SQLSTR &= ",tb1.J0113 As tb1_J0113"
        SQLSTR &= ",tb1.J0115 As tb1_J0115"
        SQLSTR &= ",tb1.J0116 As tb1_J0116"
        SQLSTR &= ",tb1.J0118 As tb1_J0118"
        SQLSTR &= ",tb1.J0119 As tb1_J0119"

        SQLSTR &= " from JISY0812A公 As tb1 "

        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
              "  and " &
              "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
              "  and " &
              "  tb1.HCD=999 "

        FE = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        fs1 = New System.IO.StreamWriter(pPATH, True, enc)

        IsClosed = True

        IsPro = True

        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLSTR)

            If dr.HasRows Then
                While (dr.Read())
                    Dim ﾈﾝﾄﾞ As Date = dr("tb1_NENDO")
                    Dim wﾈﾝﾄﾞ As String = (DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy"))
                    Dim pTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD1 As String = "9"
                    ' With year 2020 and TCD 47, the key becomes "202047912".
                    Dim wHCD2 As String = "12"

                    pLINE = ""
                    pLINE &= wﾈﾝﾄﾞ & pTCD & wHCD1 & wHCD2

                    ' Fields are written in column order, skipping J0114 and J0117, so readers of
                    ' the file rely on position, not names.
                    pLINE &= "," & Val(dr("tb1_J0111"))
                    pLINE &= "," & Val(dr("tb1_J0112"))
                    pLINE &= "," & Val(dr("tb1_J0113"))
                    pLINE &= "," & Val(dr("tb1_J0115"))
                    pLINE &= "," & Val(dr("tb1_J0116"))
                    pLINE &= "," & Val(dr("tb1_J0118"))
                    pLINE &= "," & Val(dr("tb1_J0119"))


                    fs1.WriteLine(CNM_CUT(pLINE))       ''必要に応じて文字をカット
                    OUTCNT += 1

                End While

            End If
            fs1.Close()

            IsClosed = False

            Return True

        Catch ex As Exception
            Throw New Exception("J07022公FD12 " & ex.Message, ex)
        Finally
            If IsClosed Then
                fs1.Close()
            End If

            If IsPro = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If


            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Exports only three value columns, J0121 to J0123, with key suffix "13", so each line has
    ''' four fields instead of eight.
    ''' </summary>
    Public Function J07022公FD13(pPATH As String,
                         pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim pLINE As String = ""

        Dim fs1 As System.IO.StreamWriter
        Dim FE As Boolean = False
        Dim IsClosed As Boolean = False
        Dim IsPro As Boolean = False

        SQLSTR = "select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.J0121 As tb1_J0121"
        SQLSTR &= ",tb1.J0122 As tb1_J0122"
        SQLSTR &= ",tb1.J0123 As tb1_J0123"

        SQLSTR &= " from JISY0812A公 As tb1 "

        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
              "  and " &
              "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
              "  and " &
              "  tb1.HCD=999 "

        FE = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        fs1 = New System.IO.StreamWriter(pPATH, True, enc)

        IsClosed = True

        IsPro = True

        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLSTR)

            If dr.HasRows Then
                While (dr.Read())
                    Dim ﾈﾝﾄﾞ As Date = dr("tb1_NENDO")
                    Dim wﾈﾝﾄﾞ As String = (DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy"))
                    Dim pTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD1 As String = "9"
                    ' With year 2020 and TCD 5, the key is "202005913".
                    Dim wHCD2 As String = "13"

                    pLINE = ""
                    pLINE &= wﾈﾝﾄﾞ & pTCD & wHCD1 & wHCD2

                    ' A row with J0121 "4", J0122 "" and J0123 "2.0" gives ",4,0,2" after the key,
                    ' because Val turns empty text into 0 and drops trailing zeros.
                    pLINE &= "," & Val(dr("tb1_J0121"))
                    pLINE &= "," & Val(dr("tb1_J0122"))
                    pLINE &= "," & Val(dr("tb1_J0123"))


                    fs1.WriteLine(CNM_CUT(pLINE))       ''必要に応じて文字をカット
                    OUTCNT += 1

                End While

            End If
            fs1.Close()

            IsClosed = False

            Return True

        Catch ex As Exception
            Throw New Exception("J07022公FD13 " & ex.Message, ex)
        Finally
            If IsClosed Then
                fs1.Close()
            End If

            If IsPro = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If


            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Exports eight value columns, J0131 to J0139 without J0134, with key suffix "14". It is the
    ''' only block here that includes its column 7.
    ''' </summary>
    Public Function J07022公FD14(pPATH As String,
                         pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""
        Dim pLINE As String = ""

        Dim fs1 As System.IO.StreamWriter
        Dim FE As Boolean = False
        Dim IsClosed As Boolean = False
        Dim IsPro As Boolean = False

        SQLSTR = "select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.J0131 As tb1_J0131"
        SQLSTR &= ",tb1.J0132 As tb1_J0132"
        SQLSTR &= ",tb1.J0133 As tb1_J0133"
        SQLSTR &= ",tb1.J0135 As tb1_J0135"
        SQLSTR &= ",tb1.J0136 As tb1_J0136"
        SQLSTR &= ",tb1.J0137 As tb1_J0137"
        SQLSTR &= ",tb1.J0138 As tb1_J0138"
        SQLSTR &= ",tb1.J0139 As tb1_J0139"

        SQLSTR &= " from JISY0812A公 As tb1 "

        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
              "  and " &
              "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
              "  and " &
              "  tb1.HCD=999 "

        FE = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        fs1 = New System.IO.StreamWriter(pPATH, True, enc)

        IsClosed = True

        IsPro = True

        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLSTR)

            If dr.HasRows Then
                While (dr.Read())
                    Dim ﾈﾝﾄﾞ As Date = dr("tb1_NENDO")
                    Dim wﾈﾝﾄﾞ As String = (DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy"))
                    Dim pTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim wHCD1 As String = "9"
                    ' With year 2020 and TCD 5, the key is "202005914".
                    Dim wHCD2 As String = "14"

                    pLINE = ""
                    pLINE &= wﾈﾝﾄﾞ & pTCD & wHCD1 & wHCD2

                    ' Eight values follow the key, so each line has nine fields, one more than
                    ' FD09 to FD12 write.
                    pLINE &= "," & Val(dr("tb1_J0131"))
                    pLINE &= "," & Val(dr("tb1_J0132"))
                    pLINE &= "," & Val(dr("tb1_J0133"))
                    pLINE &= "," & Val(dr("tb1_J0135"))
                    pLINE &= "," & Val(dr("tb1_J0136"))
                    pLINE &= "," & Val(dr("tb1_J0137"))
                    pLINE &= "," & Val(dr("tb1_J0138"))
                    pLINE &= "," & Val(dr("tb1_J0139"))


                    fs1.WriteLine(CNM_CUT(pLINE))       ''必要に応じて文字をカット
                    OUTCNT += 1

                End While

            End If
            fs1.Close()

            IsClosed = False

            Return True

        Catch ex As Exception
            Throw New Exception("J07022公FD14 " & ex.Message, ex)
        Finally
            If IsClosed Then
                fs1.Close()
            End If

            ' This runs after the writer is closed and before dr is disposed, so JISCNT reflects
            ' this block whether it finished or failed.
            If IsPro = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If


            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function


End Class
