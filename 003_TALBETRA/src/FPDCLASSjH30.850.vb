' Exports rows of JISY093公 for one NENDO and TCD, restricted to HCD 999, as comma-separated lines
' appended to a Shift_JIS text file. There is one function per record group, and the functions
' differ only in which columns they read and in the two-digit code placed in each line's key. Each
' function builds its SQL by string concatenation, runs it through dbj.ExecuteSql2, and writes one
' line per row through CNM_CUT. It counts lines in the shared field OUTCNT and adds them to the
' shared field JISCNT in its Finally block, so JISCNT grows across calls while OUTCNT holds only
' the latest call's count. Option Strict Off lets the Object values from the reader pass straight
' into Date.Parse and Val.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one line per matching row with key code 03, followed by the eight values J0021–J0023
    ''' and J0025–J0029. It returns True when it completes, and any failure is rethrown instead, so
    ''' the caller never sees False.
    ''' </summary>
    Public Function J07043公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RD As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim wstr As String = ""
        Dim OUTWK As Boolean = False
        Dim ItemCheck As Boolean = False
        '**************
        '｛抽出｝
        '**************
        SQLSTR = "select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.TCD As tb1_TCD"
        SQLSTR += ",tb1.J0021 As tb1_J0021"
        SQLSTR += ",tb1.J0022 As tb1_J0022"
        SQLSTR += ",tb1.J0023 As tb1_J0023"
        SQLSTR += ",tb1.J0025 As tb1_J0025"
        SQLSTR += ",tb1.J0026 As tb1_J0026"
        SQLSTR += ",tb1.J0027 As tb1_J0027"
        SQLSTR += ",tb1.J0028 As tb1_J0028"
        SQLSTR += ",tb1.J0029 As tb1_J0029"
        SQLSTR += " from JISY093公 As tb1 "
        ' NENDO is compared as text, so pﾈﾝﾄﾞ must match the stored form exactly. Doubling single
        ' quotes keeps a quote inside the value from ending the SQL literal early.
        SQLSTR += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val keeps only the leading number of the text: "13" gives 13, " 7" gives 7, and
        ' non-numeric text gives 0, which then selects TCD=0.
        SQLSTR += "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & ""
        SQLSTR += "   and   tb1.HCD=999 "

        J07043公FD03 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("SHIFT_JIS")
        ' The file is opened in append mode before the Try, so an existing file keeps its content.
        ' A failure here propagates without the Finally running. The file is created even when the
        ' query returns no rows.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, enc)
        OUTWK = True
        ItemCheck = True
        Try
            ' OUTCNT is a shared field reset on every call, so afterwards it holds only this
            ' call's line count.
            OUTCNT = 0
            RD = dbj.ExecuteSql2(SQLSTR)
            If RD.HasRows = True Then
                While RD.Read
                    Dim w_DATE As Date = CDate(RD("tb1_NENDO"))
                    ' pﾈﾝﾄﾞ is reused to hold the four-digit year of the row's NENDO. The SQL is
                    ' already built and the parameter is ByVal, so this changes neither the query
                    ' nor the caller's value. Date.Parse follows the current culture, and NENDO
                    ' text it cannot parse throws into the Catch.
                    pﾈﾝﾄﾞ = Date.Parse(RD("tb1_NENDO")).ToString("yyyy")
                    ' TCD is padded to at least two digits: 7 gives "07" and 13 stays "13", while
                    ' a three-digit value would make the key longer.
                    Dim w_TCD As String = Val(RD("tb1_TCD")).ToString("00")
                    Dim w_HCD As String = "9"
                    Dim SPNO As String = "03"
                    wstr = ""
                    ' The key is year, TCD, "9" and SPNO with no separators. For example, TCD 7
                    ' yields the year followed by "07903", nine characters in total for a
                    ' two-digit TCD.
                    wstr += pﾈﾝﾄﾞ & w_TCD & w_HCD & SPNO

                    ' Each value goes through Val and CStr, so a stored 12.5 prints as "12.5" and
                    ' 3 prints as "3", with no padding or fixed width.
                    wstr += "," & CStr(Val(RD("tb1_J0021")))
                    wstr += "," & CStr(Val(RD("tb1_J0022")))
                    wstr += "," & CStr(Val(RD("tb1_J0023")))

                    wstr += "," & CStr(Val(RD("tb1_J0025")))
                    wstr += "," & CStr(Val(RD("tb1_J0026")))
                    wstr += "," & CStr(Val(RD("tb1_J0027")))
                    wstr += "," & CStr(Val(RD("tb1_J0028")))

                    wstr += "," & CStr(Val(RD("tb1_J0029")))

                    ' The assembled line passes through CNM_CUT before writing, and OUTCNT rises
                    ' only after the write returns.
                    sw.WriteLine(CNM_CUT(wstr))

                    OUTCNT += 1

                End While
            End If
            ' Closing here and clearing OUTWK marks the success path, so the Finally block does
            ' not close the writer a second time.
            sw.Close()
            OUTWK = False
            Exit Try
        Catch ex As Exception
            ' The error is rethrown with the function name in front of the original message, and
            ' the original is kept as InnerException. Finally still runs before the exception
            ' leaves.
            Throw New Exception("J07043公FD03 " & ex.Message, ex)
        Finally
            ' OUTWK is still True only when an exception came from inside the Try; closing here
            ' flushes the lines already written and releases the file.
            If OUTWK = True Then
                sw.Close()
            End If
            ' ItemCheck was set True before the Try, so this condition is false and the Else runs
            ' on both success and failure. The Else adds this call's OUTCNT, which is only a
            ' partial count after an error, to the shared JISCNT.
            If ItemCheck = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) Then
                    IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            ' RD stays Nothing when ExecuteSql2 throws, so the check is needed before disposing.
            If Not RD Is Nothing Then
                RD.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped the Try.
        J07043公FD03 = True
    End Function


    ''' <summary>
    ''' Works the same way as J07043公FD03, but writes key code 04 and the eight values J0031–J0033
    ''' and J0035–J0039, in select order.
    ''' </summary>
    Public Function J07043公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RD As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim wstr As String = ""
        Dim OUTWK As Boolean = False
        Dim ItemCheck As Boolean = False
        '**************
        '｛抽出｝
        '**************
        SQLSTR = "select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.TCD As tb1_TCD"
        SQLSTR += ",tb1.J0031 As tb1_J0031"
        SQLSTR += ",tb1.J0032 As tb1_J0032"
        SQLSTR += ",tb1.J0033 As tb1_J0033"
        SQLSTR += ",tb1.J0035 As tb1_J0035"
        SQLSTR += ",tb1.J0036 As tb1_J0036"
        SQLSTR += ",tb1.J0037 As tb1_J0037"
        SQLSTR += ",tb1.J0038 As tb1_J0038"
        SQLSTR += ",tb1.J0039 As tb1_J0039"
        SQLSTR += " from JISY093公 As tb1 "
        SQLSTR += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR += "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & ""
        ' The filter requires HCD 999, while the key written below always carries "9" in the HCD
        ' position.
        SQLSTR += "   and   tb1.HCD=999 "

        J07043公FD04 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("SHIFT_JIS")
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, enc)
        OUTWK = True
        ItemCheck = True
        Try
            OUTCNT = 0
            ' Each call issues its own query and reader, so the six functions share no reader
            ' state, only OUTCNT and JISCNT.
            RD = dbj.ExecuteSql2(SQLSTR)
            If RD.HasRows = True Then
                While RD.Read
                    Dim w_DATE As Date = CDate(RD("tb1_NENDO"))
                    ' The year comes from the row, not from the argument, so the key shows NENDO
                    ' as the database returns it after parsing.
                    pﾈﾝﾄﾞ = Date.Parse(RD("tb1_NENDO")).ToString("yyyy")
                    Dim w_TCD As String = Val(RD("tb1_TCD")).ToString("00")
                    Dim w_HCD As String = "9"
                    Dim SPNO As String = "04"
                    wstr = ""
                    wstr += pﾈﾝﾄﾞ & w_TCD & w_HCD & SPNO

                    wstr += "," & CStr(Val(RD("tb1_J0031")))
                    wstr += "," & CStr(Val(RD("tb1_J0032")))
                    wstr += "," & CStr(Val(RD("tb1_J0033")))

                    wstr += "," & CStr(Val(RD("tb1_J0035")))
                    wstr += "," & CStr(Val(RD("tb1_J0036")))
                    wstr += "," & CStr(Val(RD("tb1_J0037")))
                    wstr += "," & CStr(Val(RD("tb1_J0038")))

                    wstr += "," & CStr(Val(RD("tb1_J0039")))

                    ' Each line is key plus eight comma-separated fields, with no header and no
                    ' trailing comma.
                    sw.WriteLine(CNM_CUT(wstr))

                    OUTCNT += 1

                End While
            End If
            sw.Close()
            OUTWK = False
            Exit Try
        Catch ex As Exception
            Throw New Exception("J07043公FD04 " & ex.Message, ex)
        Finally
            If OUTWK = True Then
                sw.Close()
            End If
            ' After an error, the lines written before the failure stay in the file and are still
            ' counted into JISCNT.
            If ItemCheck = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) Then
                    IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If Not RD Is Nothing Then
                RD.Dispose()
            End If
        End Try

        J07043公FD04 = True
    End Function


    ''' <summary>
    ''' Works the same way as J07043公FD03, but writes key code 05 and the eight values J0041–J0043
    ''' and J0045–J0049.
    ''' </summary>
    Public Function J07043公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RD As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim wstr As String = ""
        Dim OUTWK As Boolean = False
        Dim ItemCheck As Boolean = False
        '**************
        '｛抽出｝
        '**************
        SQLSTR = "select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.TCD As tb1_TCD"
        SQLSTR += ",tb1.J0041 As tb1_J0041"
        SQLSTR += ",tb1.J0042 As tb1_J0042"
        SQLSTR += ",tb1.J0043 As tb1_J0043"
        SQLSTR += ",tb1.J0045 As tb1_J0045"
        SQLSTR += ",tb1.J0046 As tb1_J0046"
        SQLSTR += ",tb1.J0047 As tb1_J0047"
        SQLSTR += ",tb1.J0048 As tb1_J0048"
        SQLSTR += ",tb1.J0049 As tb1_J0049"
        SQLSTR += " from JISY093公 As tb1 "
        ' The year text from the caller goes into the SQL as a quoted literal; the TCD argument
        ' goes in as a bare number.
        SQLSTR += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR += "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & ""
        SQLSTR += "   and   tb1.HCD=999 "

        J07043公FD05 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("SHIFT_JIS")
        ' Opening with append True means repeated calls with the same path stack their lines one
        ' after another.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, enc)
        OUTWK = True
        ItemCheck = True
        Try
            OUTCNT = 0
            RD = dbj.ExecuteSql2(SQLSTR)
            ' When no row matches, nothing is written and OUTCNT stays 0, so JISCNT is unchanged
            ' while the file is left created or as it was.
            If RD.HasRows = True Then
                While RD.Read
                    Dim w_DATE As Date = CDate(RD("tb1_NENDO"))
                    pﾈﾝﾄﾞ = Date.Parse(RD("tb1_NENDO")).ToString("yyyy")
                    Dim w_TCD As String = Val(RD("tb1_TCD")).ToString("00")
                    Dim w_HCD As String = "9"
                    Dim SPNO As String = "05"
                    wstr = ""
                    wstr += pﾈﾝﾄﾞ & w_TCD & w_HCD & SPNO

                    wstr += "," & CStr(Val(RD("tb1_J0041")))
                    wstr += "," & CStr(Val(RD("tb1_J0042")))
                    wstr += "," & CStr(Val(RD("tb1_J0043")))

                    wstr += "," & CStr(Val(RD("tb1_J0045")))
                    wstr += "," & CStr(Val(RD("tb1_J0046")))
                    wstr += "," & CStr(Val(RD("tb1_J0047")))
                    wstr += "," & CStr(Val(RD("tb1_J0048")))

                    wstr += "," & CStr(Val(RD("tb1_J0049")))

                    sw.WriteLine(CNM_CUT(wstr))

                    OUTCNT += 1

                End While
            End If
            sw.Close()
            OUTWK = False
            Exit Try
        Catch ex As Exception
            ' The message prefix identifies this function when several exports run in sequence.
            Throw New Exception("J07043公FD05 " & ex.Message, ex)
        Finally
            If OUTWK = True Then
                sw.Close()
            End If
            If ItemCheck = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) Then
                    IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If Not RD Is Nothing Then
                RD.Dispose()
            End If
        End Try

        J07043公FD05 = True
    End Function


    ''' <summary>
    ''' Works the same way as J07043公FD03, but writes key code 06 and the eight values J0051–J0053
    ''' and J0055–J0059.
    ''' </summary>
    Public Function J07043公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RD As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim wstr As String = ""
        Dim OUTWK As Boolean = False
        Dim ItemCheck As Boolean = False
        '**************
        '｛抽出｝
        '**************
        SQLSTR = "select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.TCD As tb1_TCD"
        SQLSTR += ",tb1.J0051 As tb1_J0051"
        SQLSTR += ",tb1.J0052 As tb1_J0052"
        SQLSTR += ",tb1.J0053 As tb1_J0053"
        SQLSTR += ",tb1.J0055 As tb1_J0055"
        SQLSTR += ",tb1.J0056 As tb1_J0056"
        SQLSTR += ",tb1.J0057 As tb1_J0057"
        SQLSTR += ",tb1.J0058 As tb1_J0058"
        SQLSTR += ",tb1.J0059 As tb1_J0059"
        SQLSTR += " from JISY093公 As tb1 "
        SQLSTR += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR += "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & ""
        SQLSTR += "   and   tb1.HCD=999 "

        J07043公FD06 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("SHIFT_JIS")
        ' Shift_JIS is used for writing; characters that encoding cannot represent do not
        ' round-trip.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, enc)
        OUTWK = True
        ItemCheck = True
        Try
            OUTCNT = 0
            RD = dbj.ExecuteSql2(SQLSTR)
            If RD.HasRows = True Then
                While RD.Read
                    Dim w_DATE As Date = CDate(RD("tb1_NENDO"))
                    ' CDate on the previous line and Date.Parse here both need NENDO to be
                    ' readable as a date, and either one throws if it is not.
                    pﾈﾝﾄﾞ = Date.Parse(RD("tb1_NENDO")).ToString("yyyy")
                    Dim w_TCD As String = Val(RD("tb1_TCD")).ToString("00")
                    Dim w_HCD As String = "9"
                    Dim SPNO As String = "06"
                    wstr = ""
                    wstr += pﾈﾝﾄﾞ & w_TCD & w_HCD & SPNO

                    wstr += "," & CStr(Val(RD("tb1_J0051")))
                    wstr += "," & CStr(Val(RD("tb1_J0052")))
                    wstr += "," & CStr(Val(RD("tb1_J0053")))

                    wstr += "," & CStr(Val(RD("tb1_J0055")))
                    wstr += "," & CStr(Val(RD("tb1_J0056")))
                    wstr += "," & CStr(Val(RD("tb1_J0057")))
                    wstr += "," & CStr(Val(RD("tb1_J0058")))

                    wstr += "," & CStr(Val(RD("tb1_J0059")))

                    sw.WriteLine(CNM_CUT(wstr))

                    OUTCNT += 1

                End While
            End If
            ' The reader is not disposed here; disposal happens in Finally on both paths.
            sw.Close()
            OUTWK = False
            Exit Try
        Catch ex As Exception
            Throw New Exception("J07043公FD06 " & ex.Message, ex)
        Finally
            If OUTWK = True Then
                sw.Close()
            End If
            ' The delete branch is not taken on either path, so an empty output file remains on
            ' disk.
            If ItemCheck = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) Then
                    IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If Not RD Is Nothing Then
                RD.Dispose()
            End If
        End Try

        J07043公FD06 = True
    End Function


    ''' <summary>
    ''' Works the same way as J07043公FD03, but writes key code 07 and only the two values J0061 and
    ''' J0062, so each line is the key plus two fields, for example the key followed by ",5,0".
    ''' </summary>
    Public Function J07043公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RD As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim wstr As String = ""
        Dim OUTWK As Boolean = False
        Dim ItemCheck As Boolean = False
        '**************
        '｛抽出｝
        '**************
        SQLSTR = "select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.TCD As tb1_TCD"
        SQLSTR += ",tb1.J0061 As tb1_J0061"
        SQLSTR += ",tb1.J0062 As tb1_J0062"
        SQLSTR += " from JISY093公 As tb1 "
        SQLSTR += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR += "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & ""
        SQLSTR += "   and   tb1.HCD=999 "
        J07043公FD07 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("SHIFT_JIS")
        ' The writer is opened before the Try, so it is created before the query runs and survives
        ' a query failure as an empty or unchanged file.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, enc)
        OUTWK = True
        ItemCheck = True
        Try
            OUTCNT = 0
            RD = dbj.ExecuteSql2(SQLSTR)
            If RD.HasRows = True Then
                While RD.Read
                    Dim w_DATE As Date = CDate(RD("tb1_NENDO"))
                    pﾈﾝﾄﾞ = Date.Parse(RD("tb1_NENDO")).ToString("yyyy")
                    Dim w_TCD As String = Val(RD("tb1_TCD")).ToString("00")
                    Dim w_HCD As String = "9"
                    Dim SPNO As String = "07"
                    wstr = ""
                    wstr += pﾈﾝﾄﾞ & w_TCD & w_HCD & SPNO

                    ' Column order in the line follows this sequence, and consumers reading by
                    ' position depend on it.
                    wstr += "," & CStr(Val(RD("tb1_J0061")))
                    wstr += "," & CStr(Val(RD("tb1_J0062")))

                    sw.WriteLine(CNM_CUT(wstr))

                    OUTCNT += 1

                End While
            End If
            sw.Close()
            OUTWK = False
            Exit Try
        Catch ex As Exception
            Throw New Exception("J07043公FD07 " & ex.Message, ex)
        Finally
            ' Reaching this line with OUTWK True means the normal Close above was skipped by an
            ' exception.
            If OUTWK = True Then
                sw.Close()
            End If
            If ItemCheck = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) Then
                    IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If Not RD Is Nothing Then
                RD.Dispose()
            End If
        End Try

        J07043公FD07 = True
    End Function


    ''' <summary>
    ''' Works the same way as J07043公FD03, but writes key code 08 and the seven values J0071–J0073,
    ''' J0075, J0076, J0078 and J0079, giving lines of the key plus seven fields.
    ''' </summary>
    Public Function J07043公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RD As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim wstr As String = ""
        Dim OUTWK As Boolean = False
        Dim ItemCheck As Boolean = False
        '**************
        '｛抽出｝
        '**************
        SQLSTR = "select "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ",tb1.TCD As tb1_TCD"
        SQLSTR += ",tb1.J0071 As tb1_J0071"
        SQLSTR += ",tb1.J0072 As tb1_J0072"
        SQLSTR += ",tb1.J0073 As tb1_J0073"
        SQLSTR += ",tb1.J0075 As tb1_J0075"
        SQLSTR += ",tb1.J0076 As tb1_J0076"
        SQLSTR += ",tb1.J0078 As tb1_J0078"
        SQLSTR += ",tb1.J0079 As tb1_J0079"
        SQLSTR += " from JISY093公 As tb1 "
        SQLSTR += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR += "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & ""
        SQLSTR += "   and   tb1.HCD=999 "
        J07043公FD08 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("SHIFT_JIS")
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, enc)
        OUTWK = True
        ItemCheck = True
        Try
            OUTCNT = 0
            RD = dbj.ExecuteSql2(SQLSTR)
            If RD.HasRows = True Then
                While RD.Read
                    Dim w_DATE As Date = CDate(RD("tb1_NENDO"))
                    ' The year is taken per row, and each line gets its own year, TCD, "9" and
                    ' "08" prefix.
                    pﾈﾝﾄﾞ = Date.Parse(RD("tb1_NENDO")).ToString("yyyy")
                    Dim w_TCD As String = Val(RD("tb1_TCD")).ToString("00")
                    Dim w_HCD As String = "9"
                    Dim SPNO As String = "08"
                    wstr = ""
                    wstr += pﾈﾝﾄﾞ & w_TCD & w_HCD & SPNO

                    wstr += "," & CStr(Val(RD("tb1_J0071")))
                    wstr += "," & CStr(Val(RD("tb1_J0072")))
                    wstr += "," & CStr(Val(RD("tb1_J0073")))

                    wstr += "," & CStr(Val(RD("tb1_J0075")))
                    wstr += "," & CStr(Val(RD("tb1_J0076")))

                    ' J0078 follows J0076 directly, so the field positions in this group are one
                    ' short of the eight-value groups.
                    wstr += "," & CStr(Val(RD("tb1_J0078")))
                    wstr += "," & CStr(Val(RD("tb1_J0079")))

                    sw.WriteLine(CNM_CUT(wstr))

                    OUTCNT += 1

                End While
            End If
            sw.Close()
            OUTWK = False
            Exit Try
        Catch ex As Exception
            Throw New Exception("J07043公FD08 " & ex.Message, ex)
        Finally
            If OUTWK = True Then
                sw.Close()
            End If
            ' JISCNT accumulates across all six functions, so after a full run it equals the sum
            ' of their OUTCNT values.
            If ItemCheck = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) Then
                    IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If Not RD Is Nothing Then
                RD.Dispose()
            End If
        End Try

        ' The function returns True only after the Finally block has released the writer and the
        ' reader.
        J07043公FD08 = True
    End Function

End Class
