' Each public function appends one kind of comma-separated line to a text file for a given year
' and code. It builds a SELECT on JISY092公 limited to rows matching the year, the code and an HCD
' of 999, reads the rows through dbj.ExecuteSql2 and writes one Shift_JIS line per row. Every line
' starts with a key made of the four-digit year, the two-digit TCD, the digit 9 and a two-digit
' record style from 03 to 08 that tells the functions apart, followed by that function's own
' columns. Because the file is opened for appending, calling several of these functions with one
' path stacks their records in call order. Each call resets OUTCNT to its own line count and adds
' it to JISCNT; neither is declared in these methods, so both outlive the call.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes record style 03 lines from columns J0021 to J0023 and J0025 to J0029 of the matching
    ''' rows to pPATH. pﾈﾝﾄﾞ is matched against NENDO as quoted text and pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ against TCD
    ''' as a number. Returns True once every row is written; a failure is raised as an exception
    ''' instead of being returned as False.
    ''' </summary>
    Public Function J07013公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim tsql As String = ""
        Dim sWriteData As String = ""
        Dim wrt As System.IO.StreamWriter
        Dim bOpen As Boolean = False
        Dim bErrChk As Boolean = False


        'データ取得SQL作成
        tsql = "select "
        ' The tb1_ aliases are the names the loop reads back through dr, so a column renamed here
        ' must also be renamed in the loop.
        tsql += " tb1.NENDO As tb1_NENDO"
        tsql += ",tb1.TCD As tb1_TCD"
        tsql += ",tb1.J0021 As tb1_J0021"
        tsql += ",tb1.J0022 As tb1_J0022"
        tsql += ",tb1.J0023 As tb1_J0023"
        tsql += ",tb1.J0025 As tb1_J0025"
        tsql += ",tb1.J0026 As tb1_J0026"
        tsql += ",tb1.J0027 As tb1_J0027"
        tsql += ",tb1.J0028 As tb1_J0028"
        tsql += ",tb1.J0029 As tb1_J0029"


        ' The WHERE clause appended next doubles every single quote in the year, so 20'19 becomes
        ' '20''19'. It passes the code through Val, so "13" gives 13 and "abc" gives 0, and it
        ' fixes HCD at 999.
        tsql += " from JISY092公 As tb1 "
        '[2020/01/16] WEB業務DBを使用 START
        tsql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " " & "  and   tb1.HCD=999 "

        ' The result stays False only until the end of the method is reached; an exception leaves
        ' the method before True is assigned.
        J07013公FD03 = False

        'ファイルOPEN
        Dim enc = System.Text.Encoding.GetEncoding(932)
        ' Code page 932 is Shift_JIS. The True argument appends to an existing file and creates a
        ' missing one, so lines from earlier calls on the same path are kept. The file is opened
        ' before the Try, so a failure here is raised without the method-name prefix and skips the
        ' Finally.
        Dim wrts As New System.IO.StreamWriter(pPATH, True, enc)
        ' bOpen records that the writer still needs closing, so the Finally closes it only when
        ' the Try did not reach its own Close.
        bOpen = True


        'データ出力
        bErrChk = True
        Try

            ' Reset on every call, so afterwards OUTCNT holds only the lines this function wrote.
            OUTCNT = 0
            dr = dbj.ExecuteSql2(tsql)
            ' When no rows match, the loop is skipped; the file has still been created or opened,
            ' and nothing is appended to it.
            If dr.HasRows Then
                While dr.Read()

                    Dim sNENDO As String
                    ' CDate raises an exception when NENDO cannot be read as a date, and the Catch
                    ' wraps that exception like any other failure.
                    Dim dNENDO As Date = CDate(dr("tb1_NENDO"))
                    ' Only the year is kept, as four digits: a NENDO of 2019-04-01 gives 2019.
                    sNENDO = CType(DateTime.Parse(dr("tb1_NENDO")), DateTime).ToString("yyyy")
                    ' Val makes TCD numeric and the 00 format pads it to two digits, so 1 gives 01
                    ' and 13 stays 13; a value of 100 or more would make the key longer.
                    Dim sTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim sHCD As String = "9"
                    Dim sRecStyle As String = "03"
                    Dim iVALUE As Long

                    sWriteData = ""
                    ' The key parts are joined with no separator: year 2019 and TCD 1 give
                    ' 201901903, which is nine characters.
                    sWriteData = sWriteData + sNENDO + sTCD + sHCD + sRecStyle

                    ' Each value goes through Val and then CStr, so a stored 120 is written as 120
                    ' and text such as abc as 0. The fields follow the SELECT order, and J0024 is
                    ' not among them.
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0021")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0022")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0023")))

                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0025")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0026")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0027")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0028")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0029")))

                    ' The whole line, key included, passes through CNM_CUT before it is written
                    ' with the writer's newline.
                    wrts.WriteLine(CNM_CUT(sWriteData))

                    ' The count rises only after the line is handed to the writer, so a failure
                    ' partway through leaves OUTCNT at the number of lines already written.
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' Closing here flushes the buffered Shift_JIS text to the file, and clearing bOpen
            ' stops the Finally from closing the writer a second time.
            wrts.Close()
            bOpen = False

        Catch ex As Exception
            ' The message is prefixed with the method name and the original is kept as the inner
            ' exception, so a caller can tell which record style failed.
            Throw New Exception("J07013公FD03 " & ex.Message, ex)
        Finally
            ' This branch runs only when the Try failed before its own Close.
            If bOpen Then
                wrts.Close()
            End If
            If bErrChk = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is never reset here, so it grows by each call's OUTCNT, including a call
                ' that failed partway through.
                JISCNT = JISCNT + OUTCNT
            End If
            ' dr is still Nothing if ExecuteSql2 failed before returning, so the reader is
            ' disposed only when one was actually obtained.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        J07013公FD03 = True

    End Function

    ''' <summary>
    ''' Follows the same flow as J07013公FD03, but with record style 04 and columns J0031 to J0033
    ''' and J0035 to J0039.
    ''' </summary>
    Public Function J07013公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim tsql As String = ""
        Dim sWriteData As String = ""
        Dim wrt As System.IO.StreamWriter
        Dim bOpen As Boolean = False
        Dim bErrChk As Boolean = False


        'データ取得SQL作成
        tsql = "select "
        tsql += " tb1.NENDO As tb1_NENDO"
        tsql += ",tb1.TCD As tb1_TCD"
        tsql += ",tb1.J0031 As tb1_J0031"
        tsql += ",tb1.J0032 As tb1_J0032"
        tsql += ",tb1.J0033 As tb1_J0033"
        tsql += ",tb1.J0035 As tb1_J0035"
        tsql += ",tb1.J0036 As tb1_J0036"
        tsql += ",tb1.J0037 As tb1_J0037"
        tsql += ",tb1.J0038 As tb1_J0038"
        tsql += ",tb1.J0039 As tb1_J0039"
        tsql += " from JISY092公 As tb1 "
        '[2020/01/16] WEB業務DBを使用 START
        tsql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " " & "  and   tb1.HCD=999 "

        J07013公FD04 = False

        'ファイルOPEN
        Dim enc = System.Text.Encoding.GetEncoding(932)
        ' Because the file is appended to, these lines follow any already on the same path, such
        ' as those written by J07013公FD03.
        Dim wrts As New System.IO.StreamWriter(pPATH, True, enc)
        bOpen = True


        'データ出力
        bErrChk = True
        Try

            ' Resetting OUTCNT here discards the previous function's count; only JISCNT carries
            ' the earlier total forward.
            OUTCNT = 0
            dr = dbj.ExecuteSql2(tsql)
            If dr.HasRows Then
                While dr.Read()

                    Dim sNENDO As String
                    Dim dNENDO As Date = CDate(dr("tb1_NENDO"))
                    sNENDO = CType(DateTime.Parse(dr("tb1_NENDO")), DateTime).ToString("yyyy")
                    Dim sTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim sHCD As String = "9"
                    ' Style 04 gives a key of 201901904 for year 2019 and TCD 1.
                    Dim sRecStyle As String = "04"
                    Dim iVALUE As Long

                    sWriteData = ""
                    sWriteData = sWriteData + sNENDO + sTCD + sHCD + sRecStyle

                    ' The eight fields follow the SELECT order, and J0034 is not among them.
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0031")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0032")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0033")))

                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0035")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0036")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0037")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0038")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0039")))

                    wrts.WriteLine(CNM_CUT(sWriteData))

                    OUTCNT = OUTCNT + 1
                End While
            End If
            wrts.Close()
            bOpen = False

        Catch ex As Exception
            Throw New Exception("J07013公FD04 " & ex.Message, ex)
        Finally
            If bOpen Then
                wrts.Close()
            End If
            ' As in J07013公FD03, this call's OUTCNT is added to JISCNT here.
            If bErrChk = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        J07013公FD04 = True

    End Function

    ''' <summary>
    ''' Follows the same flow as J07013公FD03, but with record style 05 and columns J0041 to J0043
    ''' and J0045 to J0049.
    ''' </summary>
    Public Function J07013公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim tsql As String = ""
        Dim sWriteData As String = ""
        Dim wrt As System.IO.StreamWriter
        Dim bOpen As Boolean = False
        Dim bErrChk As Boolean = False


        'データ取得SQL作成
        tsql = "select "
        tsql += " tb1.NENDO As tb1_NENDO"
        tsql += ",tb1.TCD As tb1_TCD"
        tsql += ",tb1.J0041 As tb1_J0041"
        tsql += ",tb1.J0042 As tb1_J0042"
        tsql += ",tb1.J0043 As tb1_J0043"
        tsql += ",tb1.J0045 As tb1_J0045"
        tsql += ",tb1.J0046 As tb1_J0046"
        tsql += ",tb1.J0047 As tb1_J0047"
        tsql += ",tb1.J0048 As tb1_J0048"
        tsql += ",tb1.J0049 As tb1_J0049"
        tsql += " from JISY092公 As tb1 "
        '[2020/01/16] WEB業務DBを使用 START
        tsql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " " & "  and   tb1.HCD=999 "

        J07013公FD05 = False

        'ファイルOPEN
        Dim enc = System.Text.Encoding.GetEncoding(932)
        Dim wrts As New System.IO.StreamWriter(pPATH, True, enc)
        bOpen = True


        'データ出力
        bErrChk = True
        Try

            OUTCNT = 0
            dr = dbj.ExecuteSql2(tsql)
            If dr.HasRows Then
                While dr.Read()

                    Dim sNENDO As String
                    Dim dNENDO As Date = CDate(dr("tb1_NENDO"))
                    sNENDO = CType(DateTime.Parse(dr("tb1_NENDO")), DateTime).ToString("yyyy")
                    Dim sTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim sHCD As String = "9"
                    ' Style 05 gives a key of 201901905 for year 2019 and TCD 1.
                    Dim sRecStyle As String = "05"
                    Dim iVALUE As Long

                    sWriteData = ""
                    sWriteData = sWriteData + sNENDO + sTCD + sHCD + sRecStyle

                    ' The eight fields follow the SELECT order, and J0044 is not among them.
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0041")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0042")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0043")))

                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0045")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0046")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0047")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0048")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0049")))

                    wrts.WriteLine(CNM_CUT(sWriteData))

                    OUTCNT = OUTCNT + 1
                End While
            End If
            wrts.Close()
            bOpen = False

        Catch ex As Exception
            ' The prefix J07013公FD05 identifies this record style in a wrapped error.
            Throw New Exception("J07013公FD05 " & ex.Message, ex)
        Finally
            If bOpen Then
                wrts.Close()
            End If
            If bErrChk = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        J07013公FD05 = True

    End Function

    ''' <summary>
    ''' Follows the same flow as J07013公FD03, but with record style 06 and columns J0051 to J0053
    ''' and J0055 to J0059.
    ''' </summary>
    Public Function J07013公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim tsql As String = ""
        Dim sWriteData As String = ""
        Dim wrt As System.IO.StreamWriter
        Dim bOpen As Boolean = False
        Dim bErrChk As Boolean = False


        'データ取得SQL作成
        tsql = "select "
        tsql += " tb1.NENDO As tb1_NENDO"
        tsql += ",tb1.TCD As tb1_TCD"
        tsql += ",tb1.J0051 As tb1_J0051"
        tsql += ",tb1.J0052 As tb1_J0052"
        tsql += ",tb1.J0053 As tb1_J0053"
        tsql += ",tb1.J0055 As tb1_J0055"
        tsql += ",tb1.J0056 As tb1_J0056"
        tsql += ",tb1.J0057 As tb1_J0057"
        tsql += ",tb1.J0058 As tb1_J0058"
        tsql += ",tb1.J0059 As tb1_J0059"
        tsql += " from JISY092公 As tb1 "
        '[2020/01/16] WEB業務DBを使用 START
        tsql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " " & "  and   tb1.HCD=999 "

        J07013公FD06 = False

        'ファイルOPEN
        Dim enc = System.Text.Encoding.GetEncoding(932)
        Dim wrts As New System.IO.StreamWriter(pPATH, True, enc)
        bOpen = True


        'データ出力
        bErrChk = True
        Try

            OUTCNT = 0
            dr = dbj.ExecuteSql2(tsql)
            If dr.HasRows Then
                While dr.Read()

                    Dim sNENDO As String
                    Dim dNENDO As Date = CDate(dr("tb1_NENDO"))
                    sNENDO = CType(DateTime.Parse(dr("tb1_NENDO")), DateTime).ToString("yyyy")
                    Dim sTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim sHCD As String = "9"
                    ' Style 06 gives a key of 201901906 for year 2019 and TCD 1.
                    Dim sRecStyle As String = "06"
                    Dim iVALUE As Long

                    sWriteData = ""
                    sWriteData = sWriteData + sNENDO + sTCD + sHCD + sRecStyle

                    ' The eight fields follow the SELECT order, and J0054 is not among them.
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0051")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0052")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0053")))

                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0055")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0056")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0057")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0058")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0059")))

                    wrts.WriteLine(CNM_CUT(sWriteData))

                    OUTCNT = OUTCNT + 1
                End While
            End If
            wrts.Close()
            bOpen = False

        Catch ex As Exception
            Throw New Exception("J07013公FD06 " & ex.Message, ex)
        Finally
            If bOpen Then
                wrts.Close()
            End If
            If bErrChk = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        J07013公FD06 = True

    End Function


    ''' <summary>
    ''' Follows the same flow as J07013公FD03 with record style 07, but selects and writes only J0061
    ''' and J0062, so each line is the key plus two fields.
    ''' </summary>
    Public Function J07013公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim tsql As String = ""
        Dim sWriteData As String = ""
        Dim wrt As System.IO.StreamWriter
        Dim bOpen As Boolean = False
        Dim bErrChk As Boolean = False


        'データ取得SQL作成
        tsql = "select "
        tsql += " tb1.NENDO As tb1_NENDO"
        tsql += ",tb1.TCD As tb1_TCD"
        ' These two columns are the only values this style selects; the loop reads them back by
        ' these aliases.
        tsql += ",tb1.J0061 As tb1_J0061"
        tsql += ",tb1.J0062 As tb1_J0062"

        tsql += " from JISY092公 As tb1 "
        '[2020/01/16] WEB業務DBを使用 START
        tsql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " " & "  and   tb1.HCD=999 "

        J07013公FD07 = False

        'ファイルOPEN
        Dim enc = System.Text.Encoding.GetEncoding(932)
        Dim wrts As New System.IO.StreamWriter(pPATH, True, enc)
        bOpen = True


        'データ出力
        bErrChk = True
        Try

            OUTCNT = 0
            dr = dbj.ExecuteSql2(tsql)
            If dr.HasRows Then
                While dr.Read()

                    Dim sNENDO As String
                    Dim dNENDO As Date = CDate(dr("tb1_NENDO"))
                    sNENDO = CType(DateTime.Parse(dr("tb1_NENDO")), DateTime).ToString("yyyy")
                    Dim sTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim sHCD As String = "9"
                    ' Style 07 gives a key of 201901907 for year 2019 and TCD 1.
                    Dim sRecStyle As String = "07"
                    Dim iVALUE As Long

                    sWriteData = ""
                    sWriteData = sWriteData + sNENDO + sTCD + sHCD + sRecStyle

                    ' With J0061 = 5 and J0062 = 0, the line is 201901907,5,0 before CNM_CUT.
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0061")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0062")))

                    wrts.WriteLine(CNM_CUT(sWriteData))

                    OUTCNT = OUTCNT + 1
                End While
            End If
            wrts.Close()
            bOpen = False

        Catch ex As Exception
            Throw New Exception("J07013公FD07 " & ex.Message, ex)
        Finally
            If bOpen Then
                wrts.Close()
            End If
            If bErrChk = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        J07013公FD07 = True

    End Function

    ''' <summary>
    ''' Follows the same flow as J07013公FD03 with record style 08 and columns J0071 to J0073, J0075,
    ''' J0076, J0078 and J0079. That makes seven fields, one fewer than styles 03 to 06.
    ''' </summary>
    Public Function J07013公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim tsql As String = ""
        Dim sWriteData As String = ""
        Dim wrt As System.IO.StreamWriter
        Dim bOpen As Boolean = False
        Dim bErrChk As Boolean = False


        'データ取得SQL作成
        tsql = "select "
        tsql += " tb1.NENDO As tb1_NENDO"
        tsql += ",tb1.TCD As tb1_TCD"
        tsql += ",tb1.J0071 As tb1_J0071"
        tsql += ",tb1.J0072 As tb1_J0072"
        tsql += ",tb1.J0073 As tb1_J0073"
        tsql += ",tb1.J0075 As tb1_J0075"
        tsql += ",tb1.J0076 As tb1_J0076"
        ' J0077 is left out of the SELECT, and the loop below skips it in the same place.
        tsql += ",tb1.J0078 As tb1_J0078"
        tsql += ",tb1.J0079 As tb1_J0079"
        tsql += " from JISY092公 As tb1 "
        '[2020/01/16] WEB業務DBを使用 START
        tsql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " " & "  and   tb1.HCD=999 "

        J07013公FD08 = False

        'ファイルOPEN
        Dim enc = System.Text.Encoding.GetEncoding(932)
        Dim wrts As New System.IO.StreamWriter(pPATH, True, enc)
        bOpen = True


        'データ出力
        bErrChk = True
        Try

            OUTCNT = 0
            dr = dbj.ExecuteSql2(tsql)
            If dr.HasRows Then
                While dr.Read()

                    Dim sNENDO As String
                    Dim dNENDO As Date = CDate(dr("tb1_NENDO"))
                    sNENDO = CType(DateTime.Parse(dr("tb1_NENDO")), DateTime).ToString("yyyy")
                    Dim sTCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim sHCD As String = "9"
                    ' Style 08 gives a key of 201901908 for year 2019 and TCD 1.
                    Dim sRecStyle As String = "08"
                    Dim iVALUE As Long

                    sWriteData = ""
                    sWriteData = sWriteData + sNENDO + sTCD + sHCD + sRecStyle

                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0071")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0072")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0073")))

                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0075")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0076")))

                    ' J0077 has no field here, so the fifth value is followed directly by J0078.
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0078")))
                    sWriteData = sWriteData + "," + CStr(Val(dr("tb1_J0079")))


                    wrts.WriteLine(CNM_CUT(sWriteData))

                    OUTCNT = OUTCNT + 1
                End While
            End If
            wrts.Close()
            bOpen = False

        Catch ex As Exception
            Throw New Exception("J07013公FD08 " & ex.Message, ex)
        Finally
            If bOpen Then
                wrts.Close()
            End If
            If bErrChk = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' After FD03 through FD08 have each run on one path without failing, JISCNT has
                ' grown by the total lines they appended.
                JISCNT = JISCNT + OUTCNT
            End If
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' True is reached only when no exception was raised in the Try or the Finally.
        J07013公FD08 = True

    End Function


End Class
