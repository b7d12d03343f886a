' Exports rows of JISY0922公 to a comma-separated text file, with one method for each record kind
' from 02 to 07. Each method selects its own group of J00xx columns for the year text and numeric
' code passed in, limited to rows with HCD 999. Each line starts with a key built from the row's
' year, a two-digit TCD, the digit 9 and the kind. The selected values follow as numbers, and the
' whole line passes through CNM_CUT before it is written. Every method appends to pPATH in code
' page 932 (Japanese Shift_JIS), so calls that share one path collect their lines in call order.
' OUTCNT is zeroed and counts the current call's lines, while JISCNT is never reset here and
' accumulates over all calls.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes one kind 02 line per matching row from J0011, J0012, J0013 and J0015 to J0019, in
    ''' that order. pﾈﾝﾄﾞ is compared as quoted text and pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as a number.
    ''' </summary>
    Public Function J07023公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS_PRN As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim STR_o As String = ""
        Dim bROpen As Boolean = False
        Dim bWOpen As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0011 As tb1_J0011"
        SQLSTR = SQLSTR & ",tb1.J0012 As tb1_J0012"
        SQLSTR = SQLSTR & ",tb1.J0013 As tb1_J0013"
        SQLSTR = SQLSTR & ",tb1.J0015 As tb1_J0015"
        SQLSTR = SQLSTR & ",tb1.J0016 As tb1_J0016"
        SQLSTR = SQLSTR & ",tb1.J0017 As tb1_J0017"
        SQLSTR = SQLSTR & ",tb1.J0018 As tb1_J0018"
        SQLSTR = SQLSTR & ",tb1.J0019 As tb1_J0019"
        SQLSTR = SQLSTR & " from JISY0922公 As tb1 "
        ' Doubling single quotes keeps pﾈﾝﾄﾞ inside one SQL literal, so O'X becomes 'O''X'. The
        ' code goes through Val, so "13" gives TCD=13 and a non-numeric value such as "ab" gives
        ' TCD=0.
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        ' This False is replaced by True at the end. When an exception escapes, the function does
        ' not return at all, so a caller only ever receives True.
        J07023公FD02 = False

        'ƒtƒ@ƒCƒ‹‘‚«ž‚ÝƒIƒuƒWƒFƒNƒg‚ðì¬
        'ƒtƒ@ƒCƒ‹‘‚«ž‚ÝƒIƒuƒWƒFƒNƒg‚ðì¬
        Dim fs As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer opens in append mode and creates the file if it is missing. This happens
        ' before the Try block, so a failure here reaches the caller without the method-name
        ' prefix, and the Finally block does not run.
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, fs)

        ' bROpen records that the writer still needs closing. It is cleared only after the normal
        ' Close, so the Finally block closes the writer if the loop throws partway.
        bROpen = True
        bWOpen = True
        Try
            ' OUTCNT is class state shared by all the export methods, so it is zeroed here and
            ' then counts only this call's lines.
            OUTCNT = 0
            RS_PRN = dbj.ExecuteSql2(SQLSTR)
            ' With no matching rows no line is written, but the file has already been created or
            ' opened.
            If RS_PRN.HasRows Then
                Do Until RS_PRN.Read = False
                    Dim WNENDO As String
                    Dim WTCD As String
                    Dim WHCD As String
                    Dim WKBN1 As String
                    ' If a NENDO value cannot be converted to a date, this line throws before a
                    ' line is built for that row, and the Catch block wraps the error.
                    Dim WCHK As Date = CDate(RS_PRN("tb1_NENDO"))
                    ' Only the four-digit year is kept, so a NENDO of 2019-04-01 gives 2019.
                    WNENDO = DateTime.Parse(RS_PRN("tb1_NENDO")).ToString("yyyy")
                    ' TCD is padded to at least two digits: 3 becomes 03, and 13 stays 13.
                    WTCD = Val(RS_PRN("tb1_TCD")).ToString("00")
                    WHCD = "9"
                    WKBN1 = "02"

                    STR_o = ""
                    ' The key is the year, then TCD, then 9, then the kind. For year 2019 and TCD
                    ' 3 this gives 201903902, which is nine characters while TCD is below 100.
                    STR_o = WNENDO & WTCD & WHCD & WKBN1
                    ' Val turns each column value into a Double before CStr, so every field after
                    ' the key is a bare number with no quotes.
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0011")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0012")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0013")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0015")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0016")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0017")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0018")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0019")))

                    ' The whole line, key included, passes through CNM_CUT, and WriteLine then
                    ' adds the platform newline.
                    objWriter.WriteLine(CNM_CUT(STR_o))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            ' Close flushes the buffered lines to the file. Clearing bROpen afterwards stops the
            ' Finally block from closing the writer a second time.
            objWriter.Close()
            bROpen = False

        Catch ex As Exception
            ' The original exception is kept as the inner exception. Its message gets the method
            ' name as a prefix, so the caller can tell which record kind failed.
            Throw New Exception("J07023公FD02 " & ex.Message, ex)
        Finally
            If bROpen = True Then
                objWriter.Close()
            End If

            ' bWOpen is set True before the Try and never changed in this method, so this
            ' condition is false. The Else branch runs on every path through Finally and adds
            ' OUTCNT to JISCNT, including zero or a partial count after a failure.
            If bWOpen = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed whether the loop finished or threw. It stays Nothing if
            ' ExecuteSql2 itself failed.
            If Not RS_PRN Is Nothing Then
                RS_PRN.Dispose()
            End If

        End Try

        J07023公FD02 = True

    End Function
    ''' <summary>
    ''' Same flow as J07023公FD02, but it writes kind 03 lines from J0021, J0022, J0023 and J0025 to
    ''' J0029 of the same HCD 999 rows.
    ''' </summary>
    Public Function J07023公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS_PRN As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim STR_o As String = ""
        Dim bROpen As Boolean = False
        Dim bWOpen As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0021 As tb1_J0021"
        SQLSTR = SQLSTR & ",tb1.J0022 As tb1_J0022"
        SQLSTR = SQLSTR & ",tb1.J0023 As tb1_J0023"
        SQLSTR = SQLSTR & ",tb1.J0025 As tb1_J0025"
        SQLSTR = SQLSTR & ",tb1.J0026 As tb1_J0026"
        SQLSTR = SQLSTR & ",tb1.J0027 As tb1_J0027"
        SQLSTR = SQLSTR & ",tb1.J0028 As tb1_J0028"
        SQLSTR = SQLSTR & ",tb1.J0029 As tb1_J0029"
        SQLSTR = SQLSTR & " from JISY0922公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        J07023公FD03 = False

        'ƒtƒ@ƒCƒ‹‘‚«ž‚ÝƒIƒuƒWƒFƒNƒg‚ðì¬
        'ƒtƒ@ƒCƒ‹‘‚«ž‚ÝƒIƒuƒWƒFƒNƒg‚ðì¬
        Dim fs As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, fs)

        bROpen = True
        bWOpen = True
        Try
            OUTCNT = 0
            RS_PRN = dbj.ExecuteSql2(SQLSTR)
            If RS_PRN.HasRows Then
                Do Until RS_PRN.Read = False
                    Dim WNENDO As String
                    Dim WTCD As String
                    Dim WHCD As String
                    Dim WKBN1 As String
                    Dim WCHK As Date = CDate(RS_PRN("tb1_NENDO"))
                    WNENDO = DateTime.Parse(RS_PRN("tb1_NENDO")).ToString("yyyy")
                    WTCD = Val(RS_PRN("tb1_TCD")).ToString("00")
                    WHCD = "9"
                    ' The kind fills the last two key characters, so year 2019 with TCD 3 gives
                    ' 201903903.
                    WKBN1 = "03"

                    STR_o = ""
                    STR_o = WNENDO & WTCD & WHCD & WKBN1
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0021")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0022")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0023")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0025")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0026")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0027")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0028")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0029")))

                    objWriter.WriteLine(CNM_CUT(STR_o))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            objWriter.Close()
            bROpen = False

        Catch ex As Exception
            Throw New Exception("J07023公FD03 " & ex.Message, ex)
        Finally
            ' This runs only when an exception left the writer open. Close flushes the lines
            ' already buffered, so a partial set of kind 03 lines stays in the file.
            If bROpen = True Then
                objWriter.Close()
            End If

            If bWOpen = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' None of these methods resets JISCNT, so it keeps growing with each call.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not RS_PRN Is Nothing Then
                RS_PRN.Dispose()
            End If

        End Try

        J07023公FD03 = True

    End Function
    ''' <summary>
    ''' Kind 04 export from J0031, J0032, J0033 and J0035 to J0039, otherwise the same as the kind
    ''' 02 method.
    ''' </summary>
    Public Function J07023公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS_PRN As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim STR_o As String = ""
        Dim bROpen As Boolean = False
        Dim bWOpen As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0031 As tb1_J0031"
        SQLSTR = SQLSTR & ",tb1.J0032 As tb1_J0032"
        SQLSTR = SQLSTR & ",tb1.J0033 As tb1_J0033"
        SQLSTR = SQLSTR & ",tb1.J0035 As tb1_J0035"
        SQLSTR = SQLSTR & ",tb1.J0036 As tb1_J0036"
        SQLSTR = SQLSTR & ",tb1.J0037 As tb1_J0037"
        SQLSTR = SQLSTR & ",tb1.J0038 As tb1_J0038"
        SQLSTR = SQLSTR & ",tb1.J0039 As tb1_J0039"
        SQLSTR = SQLSTR & " from JISY0922公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        J07023公FD04 = False

        'ƒtƒ@ƒCƒ‹‘‚«ž‚ÝƒIƒuƒWƒFƒNƒg‚ðì¬
        'ƒtƒ@ƒCƒ‹‘‚«ž‚ÝƒIƒuƒWƒFƒNƒg‚ðì¬
        Dim fs As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, fs)

        bROpen = True
        bWOpen = True
        Try
            OUTCNT = 0
            RS_PRN = dbj.ExecuteSql2(SQLSTR)
            ' Read returns False after the last row and ends the loop. Several matching rows
            ' therefore produce several kind 04 lines, each with its own key.
            If RS_PRN.HasRows Then
                Do Until RS_PRN.Read = False
                    Dim WNENDO As String
                    Dim WTCD As String
                    Dim WHCD As String
                    Dim WKBN1 As String
                    Dim WCHK As Date = CDate(RS_PRN("tb1_NENDO"))
                    WNENDO = DateTime.Parse(RS_PRN("tb1_NENDO")).ToString("yyyy")
                    WTCD = Val(RS_PRN("tb1_TCD")).ToString("00")
                    WHCD = "9"
                    WKBN1 = "04"

                    STR_o = ""
                    STR_o = WNENDO & WTCD & WHCD & WKBN1
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0031")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0032")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0033")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0035")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0036")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0037")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0038")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0039")))

                    objWriter.WriteLine(CNM_CUT(STR_o))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            objWriter.Close()
            bROpen = False

        Catch ex As Exception
            ' The rethrown message reads J07023公FD04 followed by the inner message.
            Throw New Exception("J07023公FD04 " & ex.Message, ex)
        Finally
            If bROpen = True Then
                objWriter.Close()
            End If

            If bWOpen = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not RS_PRN Is Nothing Then
                RS_PRN.Dispose()
            End If

        End Try

        J07023公FD04 = True

    End Function
    ''' <summary>
    ''' Kind 05 export from J0041, J0042, J0043 and J0045 to J0049.
    ''' </summary>
    Public Function J07023公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS_PRN As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim STR_o As String = ""
        Dim bROpen As Boolean = False
        Dim bWOpen As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0041 As tb1_J0041"
        SQLSTR = SQLSTR & ",tb1.J0042 As tb1_J0042"
        SQLSTR = SQLSTR & ",tb1.J0043 As tb1_J0043"
        SQLSTR = SQLSTR & ",tb1.J0045 As tb1_J0045"
        SQLSTR = SQLSTR & ",tb1.J0046 As tb1_J0046"
        SQLSTR = SQLSTR & ",tb1.J0047 As tb1_J0047"
        SQLSTR = SQLSTR & ",tb1.J0048 As tb1_J0048"
        SQLSTR = SQLSTR & ",tb1.J0049 As tb1_J0049"
        SQLSTR = SQLSTR & " from JISY0922公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        J07023公FD05 = False

        'ƒtƒ@ƒCƒ‹‘‚«ž‚ÝƒIƒuƒWƒFƒNƒg‚ðì¬
        'ƒtƒ@ƒCƒ‹‘‚«ž‚ÝƒIƒuƒWƒFƒNƒg‚ðì¬
        Dim fs As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, fs)

        bROpen = True
        bWOpen = True
        Try
            OUTCNT = 0
            ' ExecuteSql2 returns an OdbcDataReader positioned before the first row. Read moves it
            ' forward, and this method disposes it in the Finally block.
            RS_PRN = dbj.ExecuteSql2(SQLSTR)
            If RS_PRN.HasRows Then
                Do Until RS_PRN.Read = False
                    Dim WNENDO As String
                    Dim WTCD As String
                    Dim WHCD As String
                    Dim WKBN1 As String
                    Dim WCHK As Date = CDate(RS_PRN("tb1_NENDO"))
                    WNENDO = DateTime.Parse(RS_PRN("tb1_NENDO")).ToString("yyyy")
                    WTCD = Val(RS_PRN("tb1_TCD")).ToString("00")
                    WHCD = "9"
                    WKBN1 = "05"

                    STR_o = ""
                    STR_o = WNENDO & WTCD & WHCD & WKBN1
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0041")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0042")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0043")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0045")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0046")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0047")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0048")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0049")))

                    objWriter.WriteLine(CNM_CUT(STR_o))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            objWriter.Close()
            bROpen = False

        Catch ex As Exception
            Throw New Exception("J07023公FD05 " & ex.Message, ex)
        Finally
            If bROpen = True Then
                objWriter.Close()
            End If

            ' And does not short-circuit, so File.Exists is still checked, but the delete is
            ' skipped because bWOpen remains True.
            If bWOpen = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not RS_PRN Is Nothing Then
                RS_PRN.Dispose()
            End If

        End Try

        J07023公FD05 = True

    End Function
    ''' <summary>
    ''' Kind 06 export from J0051, J0052, J0053 and J0055 to J0059.
    ''' </summary>
    Public Function J07023公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS_PRN As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim STR_o As String = ""
        Dim bROpen As Boolean = False
        Dim bWOpen As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0051 As tb1_J0051"
        SQLSTR = SQLSTR & ",tb1.J0052 As tb1_J0052"
        SQLSTR = SQLSTR & ",tb1.J0053 As tb1_J0053"
        SQLSTR = SQLSTR & ",tb1.J0055 As tb1_J0055"
        SQLSTR = SQLSTR & ",tb1.J0056 As tb1_J0056"
        SQLSTR = SQLSTR & ",tb1.J0057 As tb1_J0057"
        SQLSTR = SQLSTR & ",tb1.J0058 As tb1_J0058"
        SQLSTR = SQLSTR & ",tb1.J0059 As tb1_J0059"
        SQLSTR = SQLSTR & " from JISY0922公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        J07023公FD06 = False

        'ƒtƒ@ƒCƒ‹‘‚«ž‚ÝƒIƒuƒWƒFƒNƒg‚ðì¬
        'ƒtƒ@ƒCƒ‹‘‚«ž‚ÝƒIƒuƒWƒFƒNƒg‚ðì¬
        Dim fs As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, fs)

        bROpen = True
        bWOpen = True
        Try
            OUTCNT = 0
            RS_PRN = dbj.ExecuteSql2(SQLSTR)
            If RS_PRN.HasRows Then
                Do Until RS_PRN.Read = False
                    Dim WNENDO As String
                    Dim WTCD As String
                    Dim WHCD As String
                    Dim WKBN1 As String
                    Dim WCHK As Date = CDate(RS_PRN("tb1_NENDO"))
                    WNENDO = DateTime.Parse(RS_PRN("tb1_NENDO")).ToString("yyyy")
                    WTCD = Val(RS_PRN("tb1_TCD")).ToString("00")
                    WHCD = "9"
                    ' Kind 06 gives keys such as 201903906 for year 2019 and TCD 3.
                    WKBN1 = "06"

                    STR_o = ""
                    STR_o = WNENDO & WTCD & WHCD & WKBN1
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0051")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0052")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0053")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0055")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0056")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0057")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0058")))
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0059")))

                    objWriter.WriteLine(CNM_CUT(STR_o))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            objWriter.Close()
            bROpen = False

        Catch ex As Exception
            ' The wrapped exception still passes through the Finally block below. The writer is
            ' closed and the reader disposed before the exception reaches the caller.
            Throw New Exception("J07023公FD06 " & ex.Message, ex)
        Finally
            If bROpen = True Then
                objWriter.Close()
            End If

            If bWOpen = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not RS_PRN Is Nothing Then
                RS_PRN.Dispose()
            End If

        End Try

        J07023公FD06 = True

    End Function
    ''' <summary>
    ''' Kind 07 export with only J0061 and J0062 after the key, so each line has three
    ''' comma-separated fields.
    ''' </summary>
    Public Function J07023公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS_PRN As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim STR_o As String = ""
        Dim bROpen As Boolean = False
        Dim bWOpen As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0061 As tb1_J0061"
        SQLSTR = SQLSTR & ",tb1.J0062 As tb1_J0062"
        SQLSTR = SQLSTR & " from JISY0922公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        J07023公FD07 = False

        'ƒtƒ@ƒCƒ‹‘‚«ž‚ÝƒIƒuƒWƒFƒNƒg‚ðì¬
        'ƒtƒ@ƒCƒ‹‘‚«ž‚ÝƒIƒuƒWƒFƒNƒg‚ðì¬
        Dim fs As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, fs)

        bROpen = True
        bWOpen = True
        Try
            OUTCNT = 0
            RS_PRN = dbj.ExecuteSql2(SQLSTR)
            If RS_PRN.HasRows Then
                Do Until RS_PRN.Read = False
                    Dim WNENDO As String
                    Dim WTCD As String
                    Dim WHCD As String
                    Dim WKBN1 As String
                    Dim WCHK As Date = CDate(RS_PRN("tb1_NENDO"))
                    WNENDO = DateTime.Parse(RS_PRN("tb1_NENDO")).ToString("yyyy")
                    WTCD = Val(RS_PRN("tb1_TCD")).ToString("00")
                    WHCD = "9"
                    WKBN1 = "07"

                    STR_o = ""
                    STR_o = WNENDO & WTCD & WHCD & WKBN1
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0061")))
                    ' For year 2019, TCD 3, J0061 = 5 and J0062 = 0, the line before CNM_CUT is
                    ' 201903907,5,0.
                    STR_o = STR_o & "," & CStr(Val(RS_PRN("tb1_J0062")))

                    objWriter.WriteLine(CNM_CUT(STR_o))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            objWriter.Close()
            bROpen = False

        Catch ex As Exception
            Throw New Exception("J07023公FD07 " & ex.Message, ex)
        Finally
            If bROpen = True Then
                objWriter.Close()
            End If

            If bWOpen = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not RS_PRN Is Nothing Then
                RS_PRN.Dispose()
            End If

        End Try

        ' This line is reached only when the Finally block completes and no exception is rethrown.
        J07023公FD07 = True

    End Function

End Class
