' Exports rows from the JISY0824公 and JISY0834公 tables to a Shift-JIS (code page 932) text file,
' one comma-separated line per row. Each method reads a different column group for one NENDO and
' TCD, limited to rows with HCD 999. Every line starts with a nine-character key: the NENDO year,
' the two-digit TCD, the constant 9 and a two-digit code fixed per method. J07046公FD01 truncates
' the file and deletes it if it writes nothing, while the other methods append to it. All methods
' share OUTCNT, which is reset per call, and JISCNT, which accumulates lines written across calls.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Text
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes one line per JISY0824公 row with code 20, carrying J0191 and J0192 as numbers and
    ''' J0193 as raw text. Callers get either True or an exception, because any failure inside the
    ''' Try is rethrown.
    ''' </summary>
    Public Function J07045公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String
        Dim sOUT As String
        Dim fcls As Boolean
        Dim DeleteFlag As Boolean

        fcls = False
        DeleteFlag = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.J0191 As tb1_J0191"
        SQL += ",tb1.J0192 As tb1_J0192"
        SQL += ",tb1.J0193 As tb1_J0193"
        SQL += " from JISY0824公 As tb1 "
        ' NENDO goes in as a quoted literal with each single quote doubled. TCD is run through
        ' Val, so "07" becomes 7 and text with no leading digits becomes 0.
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & "   and   tb1.HCD=999 "

        J07045公FD20 = False

        '***** 出力ファイルオープン *****
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim SW As StreamWriter
        ' The writer is opened in append mode before the Try, so lines follow whatever an earlier
        ' call wrote. If opening fails, the exception leaves unwrapped and the Finally block does
        ' not run.
        SW = New StreamWriter(pPATH, True, enc)

        ' fcls records that SW still needs closing. It is cleared after the normal Close, so
        ' Finally closes the writer only when the Try exited early.
        fcls = True

        ' With DeleteFlag True the delete branch in Finally cannot be taken, so this method keeps
        ' the file even with zero rows and always adds OUTCNT to JISCNT.
        DeleteFlag = True
        Try

            ' OUTCNT is reset here so it counts only this call's lines before Finally folds it
            ' into JISCNT.
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                Do While dr.Read()
                    Dim dNENDO As Date = CDate(dr("tb1_NENDO"))
                    ' The year comes from parsing NENDO as a date and formatting it as yyyy, so a
                    ' NENDO value that does not parse makes the row throw into the Catch.
                    Dim DT As DateTime = DateTime.Parse(dr("tb1_NENDO"))
                    Dim sNENDO As String = DT.ToString("yyyy")
                    ' Val followed by the "00" format pads TCD to two digits: 7 gives "07" and 13
                    ' gives "13".
                    Dim sTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim sBUNRUI As String = "9"
                    Dim sHCD As String = "20"
                    sOUT = ""
                    ' For example, with TCD 7 the key is the four-digit year followed by 07, 9 and
                    ' 20, which is nine characters before the first comma.
                    sOUT += sNENDO & sTCD & sBUNRUI & sHCD
                    sOUT += "," & Val(dr("tb1_J0191"))
                    sOUT += "," & Val(dr("tb1_J0192"))
                    ' J0193 is appended without Val, so its database text goes out unchanged.
                    sOUT += "," & dr("tb1_J0193")
                    SW.WriteLine(CNM_CUT(sOUT))
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            ' Closing here flushes the buffered lines before Finally checks the counter.
            SW.Close()
            fcls = False
        Catch ex As System.Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner one. Finally still closes the writer and adds the partial count to JISCNT.
            Throw New System.Exception("J07045公FD20 " + ex.Message, ex)
        Finally

            If fcls = True Then SW.Close()
            ' In this method the condition is always False because DeleteFlag was set True, so the
            ' Else branch runs.
            If DeleteFlag = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then dr.Dispose()
        End Try

ErrorPart:
        ' Reached only when the Try completes without an exception.
        J07045公FD20 = True

    End Function
    ''' <summary>
    ''' Starts the output file with code-01 lines from JISY0834公, each carrying J0001 as a fixed
    ''' eight-decimal number.
    ''' </summary>
    Public Function J07046公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String
        Dim sOUT As String
        Dim fcls As Boolean
        Dim DeleteFlag As Boolean

        fcls = False
        DeleteFlag = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.J0001 As tb1_J0001"
        SQL += " from JISY0834公 As tb1 "
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & "   and   tb1.HCD=999 "

        J07046公FD01 = False

        '***** 出力ファイルオープン *****
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim SW As StreamWriter
        ' Append is False here, unlike the other methods, so any existing file is truncated.
        ' Calling this after them would discard their lines.
        SW = New StreamWriter(pPATH, False, enc)

        fcls = True

        ' DeleteFlag is never set True in this method, so Finally can remove the file when nothing
        ' was written.
        Try

            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                Do While dr.Read()
                    Dim dNENDO As Date = CDate(dr("tb1_NENDO"))
                    Dim DT As DateTime = DateTime.Parse(dr("tb1_NENDO"))
                    Dim sNENDO As String = DT.ToString("yyyy")
                    Dim sTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim sBUNRUI As String = "9"
                    Dim sHCD As String = "01"
                    sOUT = ""
                    sOUT += sNENDO & sTCD & sBUNRUI & sHCD
                    ' Decimal.Parse reads J0001 and the "0.00000000" format pads or rounds it to
                    ' eight places. For example, 1.5 becomes 1.50000000 and 0.123456789 becomes
                    ' 0.12345679.
                    sOUT += "," & Decimal.Parse(dr("tb1_J0001")).ToString("0.00000000")
                    SW.WriteLine(CNM_CUT(sOUT))
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            SW.Close()
            fcls = False
        Catch ex As System.Exception
            Throw New System.Exception("J07046公FD01 " + ex.Message, ex)
        Finally

            If fcls = True Then SW.Close()
            ' When zero lines were written, the freshly truncated file is deleted rather than left
            ' empty. This also happens if the query fails before the first row.
            If DeleteFlag = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                ' This adds OUTCNT only when the file is kept, and that count can be zero only if
                ' the file had already vanished.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then dr.Dispose()
        End Try

ErrorPart:
        ' Reached only when the Try completes without an exception.
        J07046公FD01 = True

    End Function
    ''' <summary>
    ''' Appends code-02 lines from JISY0834公 with J0011 to J0013 and J0015 to J0019, each converted
    ''' by Val. J0014 is not selected.
    ''' </summary>
    Public Function J07046公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String
        Dim sOUT As String
        Dim fcls As Boolean
        Dim DeleteFlag As Boolean

        fcls = False
        DeleteFlag = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.J0011 As tb1_J0011"
        SQL += ",tb1.J0012 As tb1_J0012"
        SQL += ",tb1.J0013 As tb1_J0013"
        SQL += ",tb1.J0015 As tb1_J0015"
        SQL += ",tb1.J0016 As tb1_J0016"
        SQL += ",tb1.J0017 As tb1_J0017"
        SQL += ",tb1.J0018 As tb1_J0018"
        SQL += ",tb1.J0019 As tb1_J0019"
        SQL += " from JISY0834公 As tb1 "
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & "   and   tb1.HCD=999 "

        J07046公FD02 = False

        '***** 出力ファイルオープン *****
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim SW As StreamWriter
        ' Appending keeps the lines already written by earlier calls into the same path.
        SW = New StreamWriter(pPATH, True, enc)

        fcls = True

        ' DeleteFlag True means this method never deletes the file, even when no row matches.
        DeleteFlag = True
        Try

            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                Do While dr.Read()
                    Dim dNENDO As Date = CDate(dr("tb1_NENDO"))
                    Dim DT As DateTime = DateTime.Parse(dr("tb1_NENDO"))
                    Dim sNENDO As String = DT.ToString("yyyy")
                    Dim sTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim sBUNRUI As String = "9"
                    Dim sHCD As String = "02"
                    sOUT = ""
                    sOUT += sNENDO & sTCD & sBUNRUI & sHCD
                    ' The order of output fields comes from these sOUT lines, not from the SELECT
                    ' list, because values are fetched by alias.
                    sOUT += "," & Val(dr("tb1_J0011"))
                    sOUT += "," & Val(dr("tb1_J0012"))
                    sOUT += "," & Val(dr("tb1_J0013"))
                    sOUT += "," & Val(dr("tb1_J0015"))
                    sOUT += "," & Val(dr("tb1_J0016"))
                    sOUT += "," & Val(dr("tb1_J0017"))
                    sOUT += "," & Val(dr("tb1_J0018"))
                    sOUT += "," & Val(dr("tb1_J0019"))
                    ' One line is written per row and OUTCNT counts it.
                    SW.WriteLine(CNM_CUT(sOUT))
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            SW.Close()
            fcls = False
        Catch ex As System.Exception
            ' The method name is prepended so the failing column group can be told apart from the
            ' others.
            Throw New System.Exception("J07046公FD02 " + ex.Message, ex)
        Finally

            If fcls = True Then SW.Close()
            If DeleteFlag = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                ' JISCNT grows by OUTCNT here even when OUTCNT is 0 or the Try failed partway.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then dr.Dispose()
        End Try

ErrorPart:
        ' Reached only when the Try completes without an exception.
        J07046公FD02 = True

    End Function
    ''' <summary>
    ''' Appends code-03 lines from JISY0834公 with J0021 to J0023 and J0025 to J0029, following the
    ''' same flow as the code-02 export.
    ''' </summary>
    Public Function J07046公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String
        Dim sOUT As String
        Dim fcls As Boolean
        Dim DeleteFlag As Boolean

        fcls = False
        DeleteFlag = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.J0021 As tb1_J0021"
        SQL += ",tb1.J0022 As tb1_J0022"
        SQL += ",tb1.J0023 As tb1_J0023"
        SQL += ",tb1.J0025 As tb1_J0025"
        SQL += ",tb1.J0026 As tb1_J0026"
        SQL += ",tb1.J0027 As tb1_J0027"
        SQL += ",tb1.J0028 As tb1_J0028"
        SQL += ",tb1.J0029 As tb1_J0029"
        SQL += " from JISY0834公 As tb1 "
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & "   and   tb1.HCD=999 "

        J07046公FD03 = False

        '***** 出力ファイルオープン *****
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim SW As StreamWriter
        ' Append mode, so the code-03 lines follow those of any earlier call.
        SW = New StreamWriter(pPATH, True, enc)

        fcls = True

        DeleteFlag = True
        Try

            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                Do While dr.Read()
                    Dim dNENDO As Date = CDate(dr("tb1_NENDO"))
                    Dim DT As DateTime = DateTime.Parse(dr("tb1_NENDO"))
                    Dim sNENDO As String = DT.ToString("yyyy")
                    Dim sTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim sBUNRUI As String = "9"
                    ' This two-digit code is the only part of the key that differs between
                    ' methods. The other parts come from NENDO, TCD and the constant 9.
                    Dim sHCD As String = "03"
                    sOUT = ""
                    sOUT += sNENDO & sTCD & sBUNRUI & sHCD
                    ' Val yields a Double, so each value prints in general format without padding:
                    ' 12 prints as 12 and 1.5 as 1.5.
                    sOUT += "," & Val(dr("tb1_J0021"))
                    sOUT += "," & Val(dr("tb1_J0022"))
                    sOUT += "," & Val(dr("tb1_J0023"))
                    sOUT += "," & Val(dr("tb1_J0025"))
                    sOUT += "," & Val(dr("tb1_J0026"))
                    sOUT += "," & Val(dr("tb1_J0027"))
                    sOUT += "," & Val(dr("tb1_J0028"))
                    sOUT += "," & Val(dr("tb1_J0029"))
                    SW.WriteLine(CNM_CUT(sOUT))
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            SW.Close()
            fcls = False
        Catch ex As System.Exception
            Throw New System.Exception("J07046公FD03 " + ex.Message, ex)
        Finally

            ' The writer is closed before the file check, so an early exit still releases the file
            ' handle.
            If fcls = True Then SW.Close()
            If DeleteFlag = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then dr.Dispose()
        End Try

ErrorPart:
        ' Reached only when the Try completes without an exception.
        J07046公FD03 = True

    End Function
    ''' <summary>
    ''' Appends code-04 lines from JISY0834公 with J0031 to J0033 and J0035 to J0039, using the same
    ''' flow as the code-02 export.
    ''' </summary>
    Public Function J07046公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String
        Dim sOUT As String
        Dim fcls As Boolean
        Dim DeleteFlag As Boolean

        fcls = False
        DeleteFlag = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.J0031 As tb1_J0031"
        SQL += ",tb1.J0032 As tb1_J0032"
        SQL += ",tb1.J0033 As tb1_J0033"
        SQL += ",tb1.J0035 As tb1_J0035"
        SQL += ",tb1.J0036 As tb1_J0036"
        SQL += ",tb1.J0037 As tb1_J0037"
        SQL += ",tb1.J0038 As tb1_J0038"
        SQL += ",tb1.J0039 As tb1_J0039"
        SQL += " from JISY0834公 As tb1 "
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & "   and   tb1.HCD=999 "

        J07046公FD04 = False

        '***** 出力ファイルオープン *****
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim SW As StreamWriter
        ' Append mode, so the code-04 lines follow those of any earlier call.
        SW = New StreamWriter(pPATH, True, enc)

        fcls = True

        DeleteFlag = True
        Try

            ' The reset discards the previous method's count, which Finally has already added to
            ' JISCNT.
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                Do While dr.Read()
                    Dim dNENDO As Date = CDate(dr("tb1_NENDO"))
                    Dim DT As DateTime = DateTime.Parse(dr("tb1_NENDO"))
                    Dim sNENDO As String = DT.ToString("yyyy")
                    Dim sTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim sBUNRUI As String = "9"
                    ' Code 04 marks lines built from the J003x columns.
                    Dim sHCD As String = "04"
                    sOUT = ""
                    sOUT += sNENDO & sTCD & sBUNRUI & sHCD
                    sOUT += "," & Val(dr("tb1_J0031"))
                    sOUT += "," & Val(dr("tb1_J0032"))
                    sOUT += "," & Val(dr("tb1_J0033"))
                    sOUT += "," & Val(dr("tb1_J0035"))
                    sOUT += "," & Val(dr("tb1_J0036"))
                    sOUT += "," & Val(dr("tb1_J0037"))
                    sOUT += "," & Val(dr("tb1_J0038"))
                    sOUT += "," & Val(dr("tb1_J0039"))
                    SW.WriteLine(CNM_CUT(sOUT))
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            SW.Close()
            fcls = False
        Catch ex As System.Exception
            Throw New System.Exception("J07046公FD04 " + ex.Message, ex)
        Finally

            If fcls = True Then SW.Close()
            ' DeleteFlag is True, so this branch never deletes and JISCNT always receives OUTCNT.
            If DeleteFlag = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr Is Nothing Then dr.Dispose()
        End Try

ErrorPart:
        ' Reached only when the Try completes without an exception.
        J07046公FD04 = True

    End Function
    ''' <summary>
    ''' Appends code-05 lines from JISY0834公 with J0041 to J0043 and J0045 to J0049, using the same
    ''' flow as the code-02 export.
    ''' </summary>
    Public Function J07046公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String
        Dim sOUT As String
        Dim fcls As Boolean
        Dim DeleteFlag As Boolean

        fcls = False
        DeleteFlag = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.J0041 As tb1_J0041"
        SQL += ",tb1.J0042 As tb1_J0042"
        SQL += ",tb1.J0043 As tb1_J0043"
        SQL += ",tb1.J0045 As tb1_J0045"
        SQL += ",tb1.J0046 As tb1_J0046"
        SQL += ",tb1.J0047 As tb1_J0047"
        SQL += ",tb1.J0048 As tb1_J0048"
        SQL += ",tb1.J0049 As tb1_J0049"
        SQL += " from JISY0834公 As tb1 "
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
            & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & "   and   tb1.HCD=999 "

        J07046公FD05 = False

        '***** 出力ファイルオープン *****
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim SW As StreamWriter
        ' Append mode, so the code-05 lines follow those of any earlier call.
        SW = New StreamWriter(pPATH, True, enc)

        fcls = True

        DeleteFlag = True
        Try

            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                Do While dr.Read()
                    Dim dNENDO As Date = CDate(dr("tb1_NENDO"))
                    Dim DT As DateTime = DateTime.Parse(dr("tb1_NENDO"))
                    Dim sNENDO As String = DT.ToString("yyyy")
                    Dim sTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim sBUNRUI As String = "9"
                    ' Code 05 marks lines built from the J004x columns.
                    Dim sHCD As String = "05"
                    sOUT = ""
                    sOUT += sNENDO & sTCD & sBUNRUI & sHCD
                    sOUT += "," & Val(dr("tb1_J0041"))
                    sOUT += "," & Val(dr("tb1_J0042"))
                    sOUT += "," & Val(dr("tb1_J0043"))
                    sOUT += "," & Val(dr("tb1_J0045"))
                    sOUT += "," & Val(dr("tb1_J0046"))
                    sOUT += "," & Val(dr("tb1_J0047"))
                    sOUT += "," & Val(dr("tb1_J0048"))
                    sOUT += "," & Val(dr("tb1_J0049"))

                    SW.WriteLine(CNM_CUT(sOUT))
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            SW.Close()
            fcls = False
        Catch ex As System.Exception
            ' Wrapping keeps the original error as the inner exception for callers that log the
            ' chain.
            Throw New System.Exception("J07046公FD05 " + ex.Message, ex)
        Finally

            If fcls = True Then SW.Close()
            ' DeleteFlag is True here, so an empty result leaves the file in place and adds 0 to
            ' JISCNT.
            If DeleteFlag = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed last, after the writer is closed and the counters are
            ' updated.
            If Not dr Is Nothing Then dr.Dispose()
        End Try

ErrorPart:
        ' Reached only when the Try completes without an exception.
        J07046公FD05 = True

    End Function
End Class
