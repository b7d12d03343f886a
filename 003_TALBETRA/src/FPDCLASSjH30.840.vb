' Six near-identical exporters each read the rows of JISY0823公 for one year value and one TCD,
' with HCD fixed at 999, and append one comma-separated line per row to the file at pPATH in code
' page 932. Each line starts with a key built from the four-digit year, the two-digit TCD, the
' digit 9 and a two-digit code from 02 to 07 that marks which function wrote it. The key is
' followed by that function's own group of J00xx columns. The functions share the class fields
' OUTCNT, which is reset at the start of each call, and JISCNT, which keeps a running line total
' across calls, and all database access goes through dbj.ExecuteSql2. Because every writer opens
' the file for append, calling several of them with the same path builds one combined file in call
' order.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the 02 lines: the eight columns J0011 to J0019 in that order, skipping J0014. It
    ''' returns True when it completes. Any failure after the writer is opened is rethrown wrapped
    ''' with the function name, so callers see an exception rather than False.
    ''' </summary>
    Public Function J07035公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim cSQLSTR As String = ""
        Dim cOutstr As String = ""

        ' bCLOSE records that the writer is still open, so Finally can close it on the error path.
        ' bDEL feeds the delete-or-count test in Finally.
        Dim bCLOSE As Boolean = False
        Dim bDEL As Boolean = False

        cSQLSTR = "select "
        cSQLSTR = cSQLSTR & " tb1.NENDO As tb1_NENDO"
        cSQLSTR = cSQLSTR & ",tb1.TCD As tb1_TCD"
        cSQLSTR = cSQLSTR & ",tb1.J0011 As tb1_J0011"
        cSQLSTR = cSQLSTR & ",tb1.J0012 As tb1_J0012"
        cSQLSTR = cSQLSTR & ",tb1.J0013 As tb1_J0013"
        cSQLSTR = cSQLSTR & ",tb1.J0015 As tb1_J0015"
        cSQLSTR = cSQLSTR & ",tb1.J0016 As tb1_J0016"
        cSQLSTR = cSQLSTR & ",tb1.J0017 As tb1_J0017"
        cSQLSTR = cSQLSTR & ",tb1.J0018 As tb1_J0018"
        cSQLSTR = cSQLSTR & ",tb1.J0019 As tb1_J0019"

        cSQLSTR = cSQLSTR & " from JISY0823公 As tb1 "

        ' The year is embedded as a quoted literal with each single quote doubled, so an input
        ' such as O'X becomes 'O''X'.
        cSQLSTR = cSQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the TCD text into a number before it is spliced in. For example "13" gives 13,
        ' "13a" gives 13, and an empty or non-numeric string gives 0, so this part of the SQL is
        ' always numeric.
        cSQLSTR = cSQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        ' Only rows with HCD 999 are read; rows with any other HCD never reach the file.
        cSQLSTR = cSQLSTR & "   and   tb1.HCD=999 "

        J07035公FD02 = False

        ' Code page 932 is Shift_JIS. With append set to True, existing content at pPATH is kept
        ' and new lines go to its end; a missing file is created.
        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before the Try. A failure here, such as a bad path or a locked
        ' file, propagates unwrapped, skips Finally, and leaves OUTCNT and JISCNT untouched.
        Dim sr As New System.IO.StreamWriter(pPATH, True, objEnc)      '2020/9/11
        bCLOSE = True
        bDEL = True

        Try

            ' OUTCNT is reset per call, so after the loop it holds only this call's line count,
            ' which Finally adds to JISCNT.
            OUTCNT = 0

            ' The query runs once per call, and the reader is consumed forward-only in the loop
            ' below.
            dbReader = dbj.ExecuteSql2(cSQLSTR)


            ' When the query returns no rows, the writer has still been opened and is closed
            ' below, so an empty file can be left at pPATH.
            If dbReader.HasRows = True Then

                Do Until dbReader.Read() = False

                    Dim wNENDO As Date

                    ' Assigning the column to a Date relies on Option Strict Off for the
                    ' conversion. A NENDO value that cannot convert raises an error here, before
                    ' any text for the row is written.
                    wNENDO = dbReader("tb1_NENDO")

                    ' Only the year part of NENDO is kept; for example, a NENDO of 2021-04-01
                    ' gives "2021".
                    Dim w年度 As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yyyy")


                    ' TCD is padded to at least two digits, so 1 becomes "01" and 13 stays "13". A
                    ' value of 100 or more gives three digits and a longer key.
                    Dim w都道府県 As String = Val(dbReader("tb1_TCD")).ToString("00")


                    Dim w行 As String = "9"
                    Dim w列 As String = "02"

                    cOutstr = ""
                    ' Worked example: year 2021, TCD 13, row digit 9 and code 02 give the key
                    ' "20211392". The other functions differ only in the last two digits.
                    cOutstr = cOutstr & w年度 & w都道府県 & w行 & w列

                    ' Each value passes through Val, so a column holding the text 12.50 is written
                    ' as 12.5, and text with no leading number is written as 0.
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0011"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0012"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0013"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0015"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0016"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0017"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0018"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0019"))
                    ' The whole line, key and values together, goes through CNM_CUT before it is
                    ' written; WriteLine adds the line break.
                    sr.WriteLine(CNM_CUT(cOutstr))      '2020/9/11
                    ' OUTCNT counts written lines, one per row read.
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            ' Closing here flushes the buffered text on the normal path. Clearing bCLOSE stops
            ' Finally from closing the writer a second time.
            sr.Close()       '2020/9/11
            bCLOSE = False
            ' Jumping out of the Try to EventExit still runs Finally first, so counting and reader
            ' disposal happen before the function is set to True.
            GoTo EventExit

        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as the inner exception. Finally still runs before the new exception leaves the
            ' function.
            Throw New Exception("J07035公FD02 " & ex.Message, ex)

        Finally
            If bCLOSE = True Then
                sr.Close()      '2020/9/11
            End If

            ' The file is deleted only when bDEL is False, nothing was written and the file
            ' exists. Otherwise OUTCNT is added to JISCNT, including a partial count when an error
            ' stopped the loop part way.
            If bDEL = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' dbReader is still Nothing if ExecuteSql2 itself failed, hence the check before
            ' Dispose.
            If Not (dbReader Is Nothing) Then
                dbReader.Dispose()
            End If

        End Try
EventExit:
        ' This is reached only after a normal run, so True here means every row was written.
        J07035公FD02 = True

    End Function

    ''' <summary>
    ''' Same flow as the 02 writer, but it writes the 03 lines from J0021 to J0029, skipping J0024.
    ''' </summary>
    Public Function J07035公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim cSQLSTR As String = ""
        Dim cOutstr As String = ""

        Dim bCLOSE As Boolean = False
        Dim bDEL As Boolean = False

        cSQLSTR = "select "
        cSQLSTR = cSQLSTR & " tb1.NENDO As tb1_NENDO"
        cSQLSTR = cSQLSTR & ",tb1.TCD As tb1_TCD"

        cSQLSTR = cSQLSTR & ",tb1.J0021 As tb1_J0021"
        cSQLSTR = cSQLSTR & ",tb1.J0022 As tb1_J0022"
        cSQLSTR = cSQLSTR & ",tb1.J0023 As tb1_J0023"
        cSQLSTR = cSQLSTR & ",tb1.J0025 As tb1_J0025"
        cSQLSTR = cSQLSTR & ",tb1.J0026 As tb1_J0026"
        cSQLSTR = cSQLSTR & ",tb1.J0027 As tb1_J0027"
        cSQLSTR = cSQLSTR & ",tb1.J0028 As tb1_J0028"
        cSQLSTR = cSQLSTR & ",tb1.J0029 As tb1_J0029"

        cSQLSTR = cSQLSTR & " from JISY0823公 As tb1 "

        cSQLSTR = cSQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        cSQLSTR = cSQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        cSQLSTR = cSQLSTR & "   and   tb1.HCD=999 "

        J07035公FD03 = False

        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Every call appends, so running the 02 writer and then this one on the same path leaves
        ' the 02 lines followed by the 03 lines.
        Dim sr As New System.IO.StreamWriter(pPATH, True, objEnc)      '2020/9/11
        bCLOSE = True
        bDEL = True

        Try

            OUTCNT = 0

            dbReader = dbj.ExecuteSql2(cSQLSTR)


            If dbReader.HasRows = True Then

                Do Until dbReader.Read() = False

                    Dim wNENDO As Date

                    wNENDO = dbReader("tb1_NENDO")

                    Dim w年度 As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yyyy")


                    Dim w都道府県 As String = Val(dbReader("tb1_TCD")).ToString("00")


                    Dim w行 As String = "9"
                    ' The code "03" fills the last two key digits; for example, year 2021 and TCD
                    ' 13 give "20211393".
                    Dim w列 As String = "03"

                    cOutstr = ""
                    cOutstr = cOutstr & w年度 & w都道府県 & w行 & w列

                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0021"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0022"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0023"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0025"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0026"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0027"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0028"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0029"))
                    sr.WriteLine(CNM_CUT(cOutstr))      '2020/9/11
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sr.Close()       '2020/9/11
            bCLOSE = False
            GoTo EventExit

        Catch ex As Exception
            Throw New Exception("J07035公FD03 " & ex.Message, ex)

        Finally
            If bCLOSE = True Then
                sr.Close()      '2020/9/11
            End If

            If bDEL = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT grows by this call's lines on top of earlier calls. For example, one line
                ' from the 02 writer and one from this call leave it 2 higher.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (dbReader Is Nothing) Then
                dbReader.Dispose()
            End If

        End Try
EventExit:
        J07035公FD03 = True

    End Function

    ''' <summary>
    ''' Writes the 04 lines from J0031 to J0039, skipping J0034, with the same key layout ending in
    ''' "04".
    ''' </summary>
    Public Function J07035公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim cSQLSTR As String = ""
        Dim cOutstr As String = ""

        Dim bCLOSE As Boolean = False
        Dim bDEL As Boolean = False

        cSQLSTR = "select "
        cSQLSTR = cSQLSTR & " tb1.NENDO As tb1_NENDO"
        cSQLSTR = cSQLSTR & ",tb1.TCD As tb1_TCD"

        cSQLSTR = cSQLSTR & ",tb1.J0031 As tb1_J0031"
        cSQLSTR = cSQLSTR & ",tb1.J0032 As tb1_J0032"
        cSQLSTR = cSQLSTR & ",tb1.J0033 As tb1_J0033"
        cSQLSTR = cSQLSTR & ",tb1.J0035 As tb1_J0035"
        cSQLSTR = cSQLSTR & ",tb1.J0036 As tb1_J0036"
        cSQLSTR = cSQLSTR & ",tb1.J0037 As tb1_J0037"
        cSQLSTR = cSQLSTR & ",tb1.J0038 As tb1_J0038"
        cSQLSTR = cSQLSTR & ",tb1.J0039 As tb1_J0039"

        cSQLSTR = cSQLSTR & " from JISY0823公 As tb1 "

        cSQLSTR = cSQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        cSQLSTR = cSQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        cSQLSTR = cSQLSTR & "   and   tb1.HCD=999 "

        J07035公FD04 = False

        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sr As New System.IO.StreamWriter(pPATH, True, objEnc)      '2020/9/11
        bCLOSE = True
        bDEL = True

        Try

            OUTCNT = 0

            dbReader = dbj.ExecuteSql2(cSQLSTR)


            ' When the result is empty, the loop is skipped and OUTCNT stays 0, so this call adds
            ' nothing to JISCNT.
            If dbReader.HasRows = True Then

                Do Until dbReader.Read() = False

                    Dim wNENDO As Date

                    wNENDO = dbReader("tb1_NENDO")

                    Dim w年度 As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yyyy")


                    Dim w都道府県 As String = Val(dbReader("tb1_TCD")).ToString("00")


                    Dim w行 As String = "9"
                    Dim w列 As String = "04"

                    cOutstr = ""
                    cOutstr = cOutstr & w年度 & w都道府県 & w行 & w列

                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0031"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0032"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0033"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0035"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0036"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0037"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0038"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0039"))
                    sr.WriteLine(CNM_CUT(cOutstr))      '2020/9/11
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sr.Close()       '2020/9/11
            bCLOSE = False
            GoTo EventExit

        Catch ex As Exception
            Throw New Exception("J07035公FD04 " & ex.Message, ex)

        Finally
            If bCLOSE = True Then
                sr.Close()      '2020/9/11
            End If

            If bDEL = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (dbReader Is Nothing) Then
                dbReader.Dispose()
            End If

        End Try
EventExit:
        J07035公FD04 = True

    End Function

    ''' <summary>
    ''' Writes the 05 lines from J0041 to J0049, skipping J0044, with the key ending in "05".
    ''' </summary>
    Public Function J07035公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim cSQLSTR As String = ""
        Dim cOutstr As String = ""

        Dim bCLOSE As Boolean = False
        Dim bDEL As Boolean = False

        cSQLSTR = "select "
        cSQLSTR = cSQLSTR & " tb1.NENDO As tb1_NENDO"
        cSQLSTR = cSQLSTR & ",tb1.TCD As tb1_TCD"

        cSQLSTR = cSQLSTR & ",tb1.J0041 As tb1_J0041"
        cSQLSTR = cSQLSTR & ",tb1.J0042 As tb1_J0042"
        cSQLSTR = cSQLSTR & ",tb1.J0043 As tb1_J0043"
        cSQLSTR = cSQLSTR & ",tb1.J0045 As tb1_J0045"
        cSQLSTR = cSQLSTR & ",tb1.J0046 As tb1_J0046"
        cSQLSTR = cSQLSTR & ",tb1.J0047 As tb1_J0047"
        cSQLSTR = cSQLSTR & ",tb1.J0048 As tb1_J0048"
        cSQLSTR = cSQLSTR & ",tb1.J0049 As tb1_J0049"

        cSQLSTR = cSQLSTR & " from JISY0823公 As tb1 "

        cSQLSTR = cSQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        cSQLSTR = cSQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        cSQLSTR = cSQLSTR & "   and   tb1.HCD=999 "

        J07035公FD05 = False

        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sr As New System.IO.StreamWriter(pPATH, True, objEnc)      '2020/9/11
        bCLOSE = True
        bDEL = True

        Try

            OUTCNT = 0

            dbReader = dbj.ExecuteSql2(cSQLSTR)


            If dbReader.HasRows = True Then

                Do Until dbReader.Read() = False

                    Dim wNENDO As Date

                    wNENDO = dbReader("tb1_NENDO")

                    Dim w年度 As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yyyy")


                    Dim w都道府県 As String = Val(dbReader("tb1_TCD")).ToString("00")


                    Dim w行 As String = "9"
                    Dim w列 As String = "05"

                    cOutstr = ""
                    cOutstr = cOutstr & w年度 & w都道府県 & w行 & w列

                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0041"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0042"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0043"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0045"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0046"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0047"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0048"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0049"))
                    sr.WriteLine(CNM_CUT(cOutstr))      '2020/9/11
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sr.Close()       '2020/9/11
            bCLOSE = False
            GoTo EventExit

        Catch ex As Exception
            Throw New Exception("J07035公FD05 " & ex.Message, ex)

        Finally
            If bCLOSE = True Then
                ' On the error path the writer is closed here, so lines written before the failure
                ' are flushed to the file and remain there.
                sr.Close()      '2020/9/11
            End If

            If bDEL = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (dbReader Is Nothing) Then
                dbReader.Dispose()
            End If

        End Try
EventExit:
        J07035公FD05 = True

    End Function

    ''' <summary>
    ''' Writes the 06 lines from J0051 to J0059, skipping J0054, with the key ending in "06".
    ''' </summary>
    Public Function J07035公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim cSQLSTR As String = ""
        Dim cOutstr As String = ""

        Dim bCLOSE As Boolean = False
        Dim bDEL As Boolean = False

        cSQLSTR = "select "
        cSQLSTR = cSQLSTR & " tb1.NENDO As tb1_NENDO"
        cSQLSTR = cSQLSTR & ",tb1.TCD As tb1_TCD"

        cSQLSTR = cSQLSTR & ",tb1.J0051 As tb1_J0051"
        cSQLSTR = cSQLSTR & ",tb1.J0052 As tb1_J0052"
        cSQLSTR = cSQLSTR & ",tb1.J0053 As tb1_J0053"
        cSQLSTR = cSQLSTR & ",tb1.J0055 As tb1_J0055"
        cSQLSTR = cSQLSTR & ",tb1.J0056 As tb1_J0056"
        cSQLSTR = cSQLSTR & ",tb1.J0057 As tb1_J0057"
        cSQLSTR = cSQLSTR & ",tb1.J0058 As tb1_J0058"
        cSQLSTR = cSQLSTR & ",tb1.J0059 As tb1_J0059"

        cSQLSTR = cSQLSTR & " from JISY0823公 As tb1 "

        cSQLSTR = cSQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        cSQLSTR = cSQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        cSQLSTR = cSQLSTR & "   and   tb1.HCD=999 "

        J07035公FD06 = False

        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sr As New System.IO.StreamWriter(pPATH, True, objEnc)      '2020/9/11
        bCLOSE = True
        bDEL = True

        Try

            OUTCNT = 0

            dbReader = dbj.ExecuteSql2(cSQLSTR)


            If dbReader.HasRows = True Then

                Do Until dbReader.Read() = False

                    Dim wNENDO As Date

                    wNENDO = dbReader("tb1_NENDO")

                    Dim w年度 As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yyyy")


                    Dim w都道府県 As String = Val(dbReader("tb1_TCD")).ToString("00")


                    Dim w行 As String = "9"
                    Dim w列 As String = "06"

                    cOutstr = ""
                    cOutstr = cOutstr & w年度 & w都道府県 & w行 & w列

                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0051"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0052"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0053"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0055"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0056"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0057"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0058"))
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0059"))

                    ' Each row yields one line of nine comma-separated fields: the key followed by
                    ' eight values.
                    sr.WriteLine(CNM_CUT(cOutstr))      '2020/9/11
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sr.Close()       '2020/9/11
            bCLOSE = False
            GoTo EventExit

        Catch ex As Exception
            Throw New Exception("J07035公FD06 " & ex.Message, ex)

        Finally
            If bCLOSE = True Then
                sr.Close()      '2020/9/11
            End If

            If bDEL = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (dbReader Is Nothing) Then
                dbReader.Dispose()
            End If

        End Try
EventExit:
        J07035公FD06 = True

    End Function

    ''' <summary>
    ''' Writes the 07 lines, which carry only J0061 and J0062, so each line has three fields: key,
    ''' J0061 and J0062.
    ''' </summary>
    Public Function J07035公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim cSQLSTR As String = ""
        Dim cOutstr As String = ""

        Dim bCLOSE As Boolean = False
        Dim bDEL As Boolean = False

        cSQLSTR = "select "
        cSQLSTR = cSQLSTR & " tb1.NENDO As tb1_NENDO"
        cSQLSTR = cSQLSTR & ",tb1.TCD As tb1_TCD"

        cSQLSTR = cSQLSTR & ",tb1.J0061 As tb1_J0061"
        cSQLSTR = cSQLSTR & ",tb1.J0062 As tb1_J0062"

        cSQLSTR = cSQLSTR & " from JISY0823公 As tb1 "

        cSQLSTR = cSQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        cSQLSTR = cSQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        cSQLSTR = cSQLSTR & "   and   tb1.HCD=999 "

        J07035公FD07 = False

        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sr As New System.IO.StreamWriter(pPATH, True, objEnc)      '2020/9/11
        bCLOSE = True
        bDEL = True

        Try

            OUTCNT = 0

            dbReader = dbj.ExecuteSql2(cSQLSTR)


            If dbReader.HasRows = True Then

                Do Until dbReader.Read() = False

                    Dim wNENDO As Date

                    wNENDO = dbReader("tb1_NENDO")

                    Dim w年度 As String = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yyyy")


                    Dim w都道府県 As String = Val(dbReader("tb1_TCD")).ToString("00")


                    Dim w行 As String = "9"
                    Dim w列 As String = "07"

                    cOutstr = ""
                    cOutstr = cOutstr & w年度 & w都道府県 & w行 & w列

                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0061"))
                    ' Example: year 2021, TCD 13, J0061 equal to 5 and J0062 equal to 0 produce
                    ' the line "20211397,5,0" before CNM_CUT.
                    cOutstr = cOutstr & "," & Val(dbReader("tb1_J0062"))

                    sr.WriteLine(CNM_CUT(cOutstr))      '2020/9/11
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sr.Close()       '2020/9/11
            bCLOSE = False
            GoTo EventExit

        Catch ex As Exception
            Throw New Exception("J07035公FD07 " & ex.Message, ex)

        Finally
            If bCLOSE = True Then
                sr.Close()      '2020/9/11
            End If

            If bDEL = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (dbReader Is Nothing) Then
                dbReader.Dispose()
            End If

        End Try
EventExit:
        ' As in the other writers, True is set only on this path, and any error leaves the
        ' function as an exception.
        J07035公FD07 = True

    End Function


End Class
