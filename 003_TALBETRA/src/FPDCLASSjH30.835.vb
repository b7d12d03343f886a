' Exports summary rows of table JISY0932公 as comma-separated lines appended to a text file in code
' page 932, with one method for each section code from 04 to 09. Each method queries the rows for
' one NENDO value and one numeric TCD with HCD 999. It builds a nine-character key from the year,
' the two-digit TCD, a fixed 9 and its section code, then adds numeric column values and writes
' the line through CNM_CUT. The methods share the class fields dbj, OUTCNT (reset at each call)
' and JISCNT (a running total across calls). Because the file is opened for appending, calls on
' the same path stack their lines in call order.
Imports System.IO

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends the section 04 lines from columns J0031 to J0039, without J0034. pﾈﾝﾄﾞ is compared
    ''' as text with NENDO, and pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as a number with TCD. The method returns True once
    ''' the rows are written. A failure in the query or write loop is rethrown with the method name
    ''' in front, so the caller sees an exception rather than False.
    ''' </summary>
    Public Function J07033公FD04(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jdr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlst As String = ""
        Dim putstr As String = ""
        Dim sw_Open As Boolean = False
        Dim sw_Exist As Boolean = False

        sqlst = "select "
        sqlst &= " tb1.NENDO As tb1_NENDO"
        sqlst &= ",tb1.TCD As tb1_TCD"
        sqlst &= ",tb1.J0031 As tb1_J0031"
        sqlst &= ",tb1.J0032 As tb1_J0032"
        sqlst &= ",tb1.J0033 As tb1_J0033"
        sqlst &= ",tb1.J0035 As tb1_J0035"
        sqlst &= ",tb1.J0036 As tb1_J0036"
        sqlst &= ",tb1.J0037 As tb1_J0037"
        sqlst &= ",tb1.J0038 As tb1_J0038"
        sqlst &= ",tb1.J0039 As tb1_J0039"

        sqlst &= " from JISY0932公 As tb1 "
        ' Single quotes in the year are doubled so the value stays inside the string literal. Val
        ' turns the TCD argument into a number, so empty or non-numeric text filters on TCD=0, and
        ' "13abc" filters on 13.
        sqlst &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
               & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
               & "   and   tb1.HCD=999 "

        J07033公FD04 = False

        ' Code page 932 is the Japanese Shift-JIS encoding, so the file bytes follow it and not
        ' UTF-8.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' The writer is opened before the Try, so a bad path or locked file throws straight to the
        ' caller without the method-name prefix. Append mode keeps whatever lines the file already
        ' holds.
        Dim fileStr As New System.IO.StreamWriter(pPATH, True, enc)  'append=true
        sw_Open = True
        sw_Exist = True

        Try

            ' OUTCNT is shared by all the methods, so it is zeroed here to count only this call's
            ' lines before the Finally adds them to JISCNT.
            OUTCNT = 0

            jdr = dbj.ExecuteSql2(sqlst)

            ' With no matching rows nothing is written. The file is still created if it was
            ' missing, and the method returns True with OUTCNT at 0.
            If jdr.HasRows Then
                Do While jdr.Read()

                    Dim 年度 As Date = jdr("tb1_NENDO")
                    ' NENDO is turned into text and parsed back as a date, so the result depends
                    ' on the current culture's date format. A value read as 1 April 2023 gives
                    ' "2023".
                    Dim key西暦 As String = Date.Parse(jdr("tb1_NENDO")).ToString("yyyy")
                    ' TCD is padded to two digits: 5 gives "05", and 13 stays "13".
                    Dim key当初年度 As String = Val(jdr("tb1_TCD")).ToString("00")
                    Dim key票数 As String = "9"
                    Dim key辞職区分 As String = "04"

                    putstr = ""
                    ' With year 2023 and TCD 5, the key is "2023" & "05" & "9" & "04" =
                    ' "202305904". This ties the line to the section this method handles.
                    putstr = putstr & key西暦 & key当初年度 & key票数 & key辞職区分
                    ' Each column goes through Val, so it is written as a plain number such as 12
                    ' or 0, without quoting. Text that does not start with a number becomes 0.
                    putstr &= "," & Val(jdr("tb1_J0031"))
                    putstr &= "," & Val(jdr("tb1_J0032"))
                    putstr &= "," & Val(jdr("tb1_J0033"))
                    putstr &= "," & Val(jdr("tb1_J0035"))
                    putstr &= "," & Val(jdr("tb1_J0036"))
                    putstr &= "," & Val(jdr("tb1_J0037"))
                    putstr &= "," & Val(jdr("tb1_J0038"))
                    putstr &= "," & Val(jdr("tb1_J0039"))
                    ' The whole line, key included, passes through CNM_CUT before WriteLine adds
                    ' the line break.
                    fileStr.WriteLine(CNM_CUT(putstr))
                    OUTCNT += 1
                Loop
            Else
            End If
            ' Closing here flushes the buffered lines. Clearing sw_Open stops the Finally from
            ' closing the writer a second time.
            fileStr.Close()
            sw_Open = False

        Catch ex As System.Exception
            ' The original exception is kept as InnerException, and the prefix names the section
            ' that failed.
            Throw New System.Exception("J07033公FD04 " & ex.Message, ex)

        Finally
            ' This runs only when the Try failed before the normal close, so the writer is
            ' released on errors too.
            If sw_Open = True Then
                fileStr.Close()
            End If
            If sw_Exist = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' This runs in the Finally, so lines already written before a failure are also
                ' added to the running total JISCNT.
                JISCNT += OUTCNT
            End If
            ' The reader stays Nothing when ExecuteSql2 throws, so it is disposed only when a
            ' query returned one.
            If jdr Is Nothing Then
            Else
                jdr.Dispose()
            End If
        End Try

        J07033公FD04 = True
    End Function

    ''' <summary>
    ''' Appends the section 05 lines in the same layout as J07033公FD04, from columns J0041 to J0049
    ''' without J0044, so each line has eight values after the key.
    ''' </summary>
    Public Function J07033公FD05(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jdr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlst As String = ""
        Dim putstr As String = ""
        Dim sw_Open As Boolean = False
        Dim sw_Exist As Boolean = False

        sqlst = "select "
        sqlst &= " tb1.NENDO As tb1_NENDO"
        sqlst &= ",tb1.TCD As tb1_TCD"
        sqlst &= ",tb1.J0041 As tb1_J0041"
        sqlst &= ",tb1.J0042 As tb1_J0042"
        sqlst &= ",tb1.J0043 As tb1_J0043"
        sqlst &= ",tb1.J0045 As tb1_J0045"
        sqlst &= ",tb1.J0046 As tb1_J0046"
        sqlst &= ",tb1.J0047 As tb1_J0047"
        sqlst &= ",tb1.J0048 As tb1_J0048"
        sqlst &= ",tb1.J0049 As tb1_J0049"

        sqlst &= " from JISY0932公 As tb1 "
        sqlst &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
               & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
               & "   and   tb1.HCD=999 "

        J07033公FD05 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim fileStr As New System.IO.StreamWriter(pPATH, True, enc)  'append=true
        sw_Open = True
        sw_Exist = True

        Try

            OUTCNT = 0

            jdr = dbj.ExecuteSql2(sqlst)

            If jdr.HasRows Then
                Do While jdr.Read()

                    Dim 年度 As Date = jdr("tb1_NENDO")
                    ' The same year and TCD key parts as in section 04 are used, so lines of
                    ' different sections for one prefecture share their first seven characters.
                    Dim key西暦 As String = Date.Parse(jdr("tb1_NENDO")).ToString("yyyy")
                    Dim key当初年度 As String = Val(jdr("tb1_TCD")).ToString("00")
                    Dim key票数 As String = "9"
                    ' Only this code separates these lines from the other sections in a shared
                    ' file; for example, year 2023 and TCD 5 give "202305905".
                    Dim key辞職区分 As String = "05"

                    putstr = ""
                    putstr = putstr & key西暦 & key当初年度 & key票数 & key辞職区分
                    putstr &= "," & Val(jdr("tb1_J0041"))
                    putstr &= "," & Val(jdr("tb1_J0042"))
                    putstr &= "," & Val(jdr("tb1_J0043"))
                    putstr &= "," & Val(jdr("tb1_J0045"))
                    putstr &= "," & Val(jdr("tb1_J0046"))
                    putstr &= "," & Val(jdr("tb1_J0047"))
                    putstr &= "," & Val(jdr("tb1_J0048"))
                    putstr &= "," & Val(jdr("tb1_J0049"))
                    fileStr.WriteLine(CNM_CUT(putstr))
                    OUTCNT += 1
                Loop
            Else
            End If
            fileStr.Close()
            sw_Open = False

        Catch ex As System.Exception
            ' The prefix here is "J07033公FD05 ", which tells a failure in this section apart from
            ' one in its neighbours.
            Throw New System.Exception("J07033公FD05 " & ex.Message, ex)

        Finally
            If sw_Open = True Then
                fileStr.Close()
            End If
            If sw_Exist = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' JISCNT grows by the lines of this section on top of any earlier calls.
                JISCNT += OUTCNT
            End If
            If jdr Is Nothing Then
            Else
                jdr.Dispose()
            End If
        End Try

        J07033公FD05 = True
    End Function

    ''' <summary>
    ''' Appends the section 06 lines from columns J0051 to J0059 without J0054, with the same query
    ''' filter, encoding, key and counting as the other sections.
    ''' </summary>
    Public Function J07033公FD06(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jdr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlst As String = ""
        Dim putstr As String = ""
        Dim sw_Open As Boolean = False
        Dim sw_Exist As Boolean = False

        sqlst = "select "
        sqlst &= " tb1.NENDO As tb1_NENDO"
        sqlst &= ",tb1.TCD As tb1_TCD"
        sqlst &= ",tb1.J0051 As tb1_J0051"
        sqlst &= ",tb1.J0052 As tb1_J0052"
        sqlst &= ",tb1.J0053 As tb1_J0053"
        sqlst &= ",tb1.J0055 As tb1_J0055"
        sqlst &= ",tb1.J0056 As tb1_J0056"
        sqlst &= ",tb1.J0057 As tb1_J0057"
        sqlst &= ",tb1.J0058 As tb1_J0058"
        sqlst &= ",tb1.J0059 As tb1_J0059"

        sqlst &= " from JISY0932公 As tb1 "
        sqlst &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
               & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
               & "   and   tb1.HCD=999 "

        J07033公FD06 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim fileStr As New System.IO.StreamWriter(pPATH, True, enc)  'append=true
        sw_Open = True
        sw_Exist = True

        Try

            OUTCNT = 0

            jdr = dbj.ExecuteSql2(sqlst)

            If jdr.HasRows Then
                Do While jdr.Read()

                    Dim 年度 As Date = jdr("tb1_NENDO")
                    Dim key西暦 As String = Date.Parse(jdr("tb1_NENDO")).ToString("yyyy")
                    Dim key当初年度 As String = Val(jdr("tb1_TCD")).ToString("00")
                    Dim key票数 As String = "9"
                    ' The section code "06" makes the key for year 2023 and TCD 5 read
                    ' "202305906".
                    Dim key辞職区分 As String = "06"

                    putstr = ""
                    putstr = putstr & key西暦 & key当初年度 & key票数 & key辞職区分
                    putstr &= "," & Val(jdr("tb1_J0051"))
                    putstr &= "," & Val(jdr("tb1_J0052"))
                    putstr &= "," & Val(jdr("tb1_J0053"))
                    putstr &= "," & Val(jdr("tb1_J0055"))
                    putstr &= "," & Val(jdr("tb1_J0056"))
                    putstr &= "," & Val(jdr("tb1_J0057"))
                    putstr &= "," & Val(jdr("tb1_J0058"))
                    putstr &= "," & Val(jdr("tb1_J0059"))
                    fileStr.WriteLine(CNM_CUT(putstr))
                    OUTCNT += 1
                Loop
            Else
            End If
            fileStr.Close()
            sw_Open = False

        Catch ex As System.Exception
            ' The caught exception is rethrown, so the True assignment at the end is skipped on
            ' failure.
            Throw New System.Exception("J07033公FD06 " & ex.Message, ex)

        Finally
            If sw_Open = True Then
                fileStr.Close()
            End If
            If sw_Exist = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' OUTCNT is added after the writer is closed, so the total matches the lines
                ' handed to WriteLine.
                JISCNT += OUTCNT
            End If
            If jdr Is Nothing Then
            Else
                jdr.Dispose()
            End If
        End Try

        J07033公FD06 = True
    End Function

    ''' <summary>
    ''' Appends the section 07 lines with only columns J0061 and J0062. Each line therefore holds
    ''' the key and two numbers, for example "202305907,3,1".
    ''' </summary>
    Public Function J07033公FD07(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jdr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlst As String = ""
        Dim putstr As String = ""
        Dim sw_Open As Boolean = False
        Dim sw_Exist As Boolean = False

        sqlst = "select "
        sqlst &= " tb1.NENDO As tb1_NENDO"
        sqlst &= ",tb1.TCD As tb1_TCD"
        sqlst &= ",tb1.J0061 As tb1_J0061"
        sqlst &= ",tb1.J0062 As tb1_J0062"

        sqlst &= " from JISY0932公 As tb1 "
        sqlst &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
               & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
               & "   and   tb1.HCD=999 "

        J07033公FD07 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim fileStr As New System.IO.StreamWriter(pPATH, True, enc)  'append=true
        sw_Open = True
        sw_Exist = True

        Try

            OUTCNT = 0

            jdr = dbj.ExecuteSql2(sqlst)

            If jdr.HasRows Then
                Do While jdr.Read()

                    Dim 年度 As Date = jdr("tb1_NENDO")
                    Dim key西暦 As String = Date.Parse(jdr("tb1_NENDO")).ToString("yyyy")
                    Dim key当初年度 As String = Val(jdr("tb1_TCD")).ToString("00")
                    Dim key票数 As String = "9"
                    ' Section 07 follows the same key pattern, with "07" as its last two
                    ' characters.
                    Dim key辞職区分 As String = "07"

                    putstr = ""
                    putstr = putstr & key西暦 & key当初年度 & key票数 & key辞職区分
                    putstr &= "," & Val(jdr("tb1_J0061"))
                    putstr &= "," & Val(jdr("tb1_J0062"))
                    ' A line is counted only after WriteLine returns, so a failing write is not
                    ' included in OUTCNT.
                    fileStr.WriteLine(CNM_CUT(putstr))
                    OUTCNT += 1
                Loop
            Else
            End If
            fileStr.Close()
            sw_Open = False

        Catch ex As System.Exception
            Throw New System.Exception("J07033公FD07 " & ex.Message, ex)

        Finally
            If sw_Open = True Then
                fileStr.Close()
            End If
            If sw_Exist = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            If jdr Is Nothing Then
            Else
                jdr.Dispose()
            End If
        End Try

        J07033公FD07 = True
    End Function

    ''' <summary>
    ''' Appends the section 08 lines from columns J0071 to J0079 without J0074 and J0077, giving
    ''' seven values per line.
    ''' </summary>
    Public Function J07033公FD08(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jdr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlst As String = ""
        Dim putstr As String = ""
        Dim sw_Open As Boolean = False
        Dim sw_Exist As Boolean = False

        sqlst = "select "
        sqlst &= " tb1.NENDO As tb1_NENDO"
        sqlst &= ",tb1.TCD As tb1_TCD"
        sqlst &= ",tb1.J0071 As tb1_J0071"
        sqlst &= ",tb1.J0072 As tb1_J0072"
        sqlst &= ",tb1.J0073 As tb1_J0073"
        sqlst &= ",tb1.J0075 As tb1_J0075"
        sqlst &= ",tb1.J0076 As tb1_J0076"
        sqlst &= ",tb1.J0078 As tb1_J0078"
        sqlst &= ",tb1.J0079 As tb1_J0079"

        sqlst &= " from JISY0932公 As tb1 "
        sqlst &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
               & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
               & "   and   tb1.HCD=999 "

        J07033公FD08 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim fileStr As New System.IO.StreamWriter(pPATH, True, enc)  'append=true
        sw_Open = True
        sw_Exist = True

        Try

            OUTCNT = 0

            jdr = dbj.ExecuteSql2(sqlst)

            If jdr.HasRows Then
                Do While jdr.Read()

                    Dim 年度 As Date = jdr("tb1_NENDO")
                    Dim key西暦 As String = Date.Parse(jdr("tb1_NENDO")).ToString("yyyy")
                    Dim key当初年度 As String = Val(jdr("tb1_TCD")).ToString("00")
                    Dim key票数 As String = "9"
                    ' The "08" code ends the key, for example "202305908" for year 2023 and TCD 5.
                    Dim key辞職区分 As String = "08"

                    putstr = ""
                    putstr = putstr & key西暦 & key当初年度 & key票数 & key辞職区分
                    putstr &= "," & Val(jdr("tb1_J0071"))
                    putstr &= "," & Val(jdr("tb1_J0072"))
                    putstr &= "," & Val(jdr("tb1_J0073"))
                    putstr &= "," & Val(jdr("tb1_J0075"))
                    putstr &= "," & Val(jdr("tb1_J0076"))
                    putstr &= "," & Val(jdr("tb1_J0078"))
                    putstr &= "," & Val(jdr("tb1_J0079"))
                    ' Lines are written in the order the reader returns rows; the query sets no
                    ' ordering.
                    fileStr.WriteLine(CNM_CUT(putstr))
                    OUTCNT += 1
                Loop
            Else
            End If
            fileStr.Close()
            sw_Open = False

        Catch ex As System.Exception
            Throw New System.Exception("J07033公FD08 " & ex.Message, ex)

        Finally
            If sw_Open = True Then
                fileStr.Close()
            End If
            If sw_Exist = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            If jdr Is Nothing Then
            Else
                jdr.Dispose()
            End If
        End Try

        J07033公FD08 = True
    End Function

    ''' <summary>
    ''' Appends the section 09 lines from columns J0081 to J0089 without J0084 and J0087. Like
    ''' section 08, each line has seven values after the key.
    ''' </summary>
    Public Function J07033公FD09(ByVal pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jdr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlst As String = ""
        Dim putstr As String = ""
        Dim sw_Open As Boolean = False
        Dim sw_Exist As Boolean = False

        sqlst = "select "
        sqlst &= " tb1.NENDO As tb1_NENDO"
        sqlst &= ",tb1.TCD As tb1_TCD"
        sqlst &= ",tb1.J0081 As tb1_J0081"
        sqlst &= ",tb1.J0082 As tb1_J0082"
        sqlst &= ",tb1.J0083 As tb1_J0083"
        sqlst &= ",tb1.J0085 As tb1_J0085"
        sqlst &= ",tb1.J0086 As tb1_J0086"
        sqlst &= ",tb1.J0088 As tb1_J0088"
        sqlst &= ",tb1.J0089 As tb1_J0089"

        sqlst &= " from JISY0932公 As tb1 "
        sqlst &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
               & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
               & "   and   tb1.HCD=999 "

        J07033公FD09 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim fileStr As New System.IO.StreamWriter(pPATH, True, enc)  'append=true
        sw_Open = True
        sw_Exist = True

        Try

            OUTCNT = 0

            jdr = dbj.ExecuteSql2(sqlst)

            If jdr.HasRows Then
                Do While jdr.Read()

                    Dim 年度 As Date = jdr("tb1_NENDO")
                    Dim key西暦 As String = Date.Parse(jdr("tb1_NENDO")).ToString("yyyy")
                    Dim key当初年度 As String = Val(jdr("tb1_TCD")).ToString("00")
                    Dim key票数 As String = "9"
                    ' Section 09 is the last code in this class; its key for year 2023 and TCD 5
                    ' is "202305909".
                    Dim key辞職区分 As String = "09"

                    putstr = ""
                    putstr = putstr & key西暦 & key当初年度 & key票数 & key辞職区分
                    putstr &= "," & Val(jdr("tb1_J0081"))
                    putstr &= "," & Val(jdr("tb1_J0082"))
                    putstr &= "," & Val(jdr("tb1_J0083"))
                    putstr &= "," & Val(jdr("tb1_J0085"))
                    putstr &= "," & Val(jdr("tb1_J0086"))
                    putstr &= "," & Val(jdr("tb1_J0088"))
                    putstr &= "," & Val(jdr("tb1_J0089"))
                    fileStr.WriteLine(CNM_CUT(putstr))
                    OUTCNT += 1
                Loop
            Else
            End If
            fileStr.Close()
            sw_Open = False

        Catch ex As System.Exception
            Throw New System.Exception("J07033公FD09 " & ex.Message, ex)

        Finally
            If sw_Open = True Then
                fileStr.Close()
            End If
            If sw_Exist = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' After this call, JISCNT holds the sum of lines from every section method run so
                ' far against the shared counters.
                JISCNT += OUTCNT
            End If
            If jdr Is Nothing Then
            Else
                jdr.Dispose()
            End If
        End Try

        ' True is reached only when the writer opened and the query and loop finished without an
        ' exception.
        J07033公FD09 = True
    End Function

End Class
