' Exports selected columns of the JISY0834公 table as comma-separated lines appended to a text
' file. There are six near-identical functions, each covering a different column group and writing
' a different fixed section code. Each one builds a query filtered by year, numeric code and
' HCD=999, and opens a code page 932 (Shift_JIS) writer in append mode on pPATH. It writes one
' line per row, starting with a key made of the year, the two-digit code, "9" and the section
' code. The class fields OUTCNT and JISCNT are shared: each call resets OUTCNT and counts its own
' rows into it, then adds that count to JISCNT, so several functions can append to one file in
' sequence.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

#Region "J07046公FD06"
    ''' <summary>
    ''' Writes J0051–J0053 and J0055–J0059 of the matching rows under section code "06". It returns
    ''' True when it finishes; a failure in the query or while writing reaches the caller as an
    ''' exception, not as False. pﾈﾝﾄﾞ is matched as text and pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as a number.
    ''' </summary>
    Public Function J07046公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQLstr As String = ""
        ' Stays True until the normal close inside the Try succeeds, which tells the Finally block
        ' whether the writer still needs closing.
        Dim errSTAT As Boolean = False
        Dim ExcFlag As Boolean = False
        Dim wNENDO As String

        ' The output line, rebuilt from empty for each row.
        Dim PRN_ROW As String = ""

        SQLstr = "select "
        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ",tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ",tb1.J0051 As tb1_J0051"
        SQLstr = SQLstr & ",tb1.J0052 As tb1_J0052"
        SQLstr = SQLstr & ",tb1.J0053 As tb1_J0053"
        SQLstr = SQLstr & ",tb1.J0055 As tb1_J0055"
        SQLstr = SQLstr & ",tb1.J0056 As tb1_J0056"
        SQLstr = SQLstr & ",tb1.J0057 As tb1_J0057"
        SQLstr = SQLstr & ",tb1.J0058 As tb1_J0058"
        SQLstr = SQLstr & ",tb1.J0059 As tb1_J0059"

        SQLstr = SQLstr & " from JISY0834公 As tb1 "

        ' Quotes in the year are doubled so it stays inside the SQL string literal. The code goes
        ' through Val, so "13" is inserted as 13, and text with no leading digits becomes 0, which
        ' matches only rows whose TCD is 0.
        SQLstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07046公FD06 = False

        '20220524
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' The writer is opened with append set to True, so lines from earlier calls on the same
        ' path are kept and this call adds to the end; the file is created if absent. It is opened
        ' before the Try, so a failure here reaches the caller without the function-name prefix
        ' that the Catch adds.
        Dim sw2 As New System.IO.StreamWriter(pPATH, True, enc)

        errSTAT = True
        ExcFlag = True
        Try

            ' OUTCNT is reset before the query, so it holds only this call's row count, and a
            ' failing query leaves 0 to be added in Finally.
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLstr)

            ' With no rows the loop is skipped and this call appends nothing to the file.
            If RS.HasRows Then

                Do While (RS.Read())

                    Dim dt As Date = RS("tb1_NENDO")

                    ' NENDO must parse as a date, and only its four-digit year enters the key: a
                    ' NENDO of 2021-04-01 gives "2021". The query has no ORDER BY, so lines follow
                    ' the order in which the reader returns rows.
                    wNENDO = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    ' TCD is padded to two digits, so 5 becomes "05" and 13 stays "13".
                    Dim wｺｰﾄﾞ1 As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim wｺｰﾄﾞ2 As String = "9"
                    Dim wｺｰﾄﾞ3 As String = "06"
                    PRN_ROW = ""
                    ' The key is year, code, "9" and section in that order. Year 2021 with TCD 5
                    ' gives "202105906", nine characters when the code fits in two digits.
                    PRN_ROW = PRN_ROW & wNENDO
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ1
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ2
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ3
                    ' Each value goes through Val, so it is written as a plain number: "12" gives
                    ' 12, "1.50" gives 1.5, and a value with no leading digits gives 0.
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0051"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0052"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0053"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0055"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0056"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0057"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0058"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0059"))

                    ' The finished line passes through CNM_CUT before it is written, and WriteLine
                    ' ends it with the writer's newline.
                    sw2.WriteLine(CNM_CUT(PRN_ROW))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            '20220524
            sw2.Close()
            ' Marks the normal path as done after the writer is closed, so Finally does not close
            ' it a second time.
            errSTAT = False

            ' Jumps past End Try to JUMP_EXIT, where the result becomes True; Finally still runs
            ' before the jump completes.
            GoTo JUMP_EXIT

        Catch ex As Exception

            ' Prefixes the message with the function name so the caller can tell which section
            ' failed, and keeps the original as the inner exception.
            Throw New Exception("J07046公FD06 " & ex.Message, ex)

        Finally
            '20220524
            If errSTAT = True Then
                ' Reached when an exception left errSTAT True, so the file handle is released on
                ' failure too.
                sw2.Close()
            End If
            ' The Else branch adds this call's OUTCNT to JISCNT, so JISCNT sums the rows written
            ' across successive calls.
            If ExcFlag = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, and only if the query got as far as returning one.
            If RS IsNot Nothing Then RS.Dispose()
        End Try

' Reached only through the GoTo after a normal finish.
JUMP_EXIT:

        J07046公FD06 = True

    End Function

#End Region

#Region "J07046公FD07"
    ''' <summary>
    ''' Follows the same flow with only J0061 and J0062 and section code "07", so each line holds
    ''' the key and two values.
    ''' </summary>
    Public Function J07046公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQLstr As String = ""
        Dim errSTAT As Boolean = False
        Dim ExcFlag As Boolean = False
        Dim wNENDO As String

        Dim PRN_ROW As String = ""

        SQLstr = "select "
        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ",tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ",tb1.J0061 As tb1_J0061"
        SQLstr = SQLstr & ",tb1.J0062 As tb1_J0062"

        SQLstr = SQLstr & " from JISY0834公 As tb1 "

        ' Same filter as the other functions: year as a quoted literal, code through Val, and HCD
        ' fixed at 999.
        SQLstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07046公FD07 = False

        '20220524
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Appends in code page 932, so output from the other functions on the same path stays in
        ' front of these lines.
        Dim sw2 As New System.IO.StreamWriter(pPATH, True, enc)

        errSTAT = True
        ExcFlag = True
        Try

            ' Resetting here keeps the count added to JISCNT limited to this call's rows.
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLstr)

            If RS.HasRows Then

                Do While (RS.Read())

                    Dim dt As Date = RS("tb1_NENDO")

                    wNENDO = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim wｺｰﾄﾞ1 As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim wｺｰﾄﾞ2 As String = "9"
                    ' Section code "07" sets these lines apart from the other functions' lines in
                    ' a shared file. Year 2021 with TCD 13 gives key "202113907".
                    Dim wｺｰﾄﾞ3 As String = "07"
                    PRN_ROW = ""
                    PRN_ROW = PRN_ROW & wNENDO
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ1
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ2
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ3
                    ' A row with J0061 of "4" and J0062 of "0" produces "202113907,4,0".
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0061"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0062"))

                    sw2.WriteLine(CNM_CUT(PRN_ROW))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            '20220524
            sw2.Close()
            ' Closing has succeeded, so Finally is told to skip its own close.
            errSTAT = False

            GoTo JUMP_EXIT

        Catch ex As Exception

            ' Carries the function name so the failing section can be identified.
            Throw New Exception("J07046公FD07 " & ex.Message, ex)

        Finally
            '20220524
            If errSTAT = True Then
                sw2.Close()
            End If
            If ExcFlag = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' Adds this call's rows to the running JISCNT total.
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

JUMP_EXIT:

        J07046公FD07 = True

    End Function

#End Region

#Region "J07046公FD08"
    ''' <summary>
    ''' Writes J0071–J0073, J0075, J0076, J0078 and J0079 under section code "08". J0074 and J0077
    ''' are not selected, so each line has seven values after the key.
    ''' </summary>
    Public Function J07046公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQLstr As String = ""
        Dim errSTAT As Boolean = False
        Dim ExcFlag As Boolean = False
        Dim wNENDO As String

        Dim PRN_ROW As String = ""

        SQLstr = "select "
        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ",tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ",tb1.J0071 As tb1_J0071"
        SQLstr = SQLstr & ",tb1.J0072 As tb1_J0072"
        SQLstr = SQLstr & ",tb1.J0073 As tb1_J0073"
        SQLstr = SQLstr & ",tb1.J0075 As tb1_J0075"
        SQLstr = SQLstr & ",tb1.J0076 As tb1_J0076"
        SQLstr = SQLstr & ",tb1.J0078 As tb1_J0078"
        SQLstr = SQLstr & ",tb1.J0079 As tb1_J0079"

        SQLstr = SQLstr & " from JISY0834公 As tb1 "

        ' The year is quote-doubled and the code is converted with Val before both go into the SQL
        ' text.
        SQLstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07046公FD08 = False

        '20220524
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim sw2 As New System.IO.StreamWriter(pPATH, True, enc)

        errSTAT = True
        ExcFlag = True
        Try

            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLstr)

            If RS.HasRows Then

                Do While (RS.Read())

                    Dim dt As Date = RS("tb1_NENDO")

                    wNENDO = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim wｺｰﾄﾞ1 As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim wｺｰﾄﾞ2 As String = "9"
                    ' Year 2021 with TCD 5 gives key "202105908".
                    Dim wｺｰﾄﾞ3 As String = "08"
                    PRN_ROW = ""
                    PRN_ROW = PRN_ROW & wNENDO
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ1
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ2
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ3
                    ' The seven values follow in the selected column order, each converted with
                    ' Val, so the column count stays fixed.
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0071"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0072"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0073"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0075"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0076"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0078"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0079"))

                    sw2.WriteLine(CNM_CUT(PRN_ROW))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            '20220524
            sw2.Close()
            ' Tells Finally that the writer is already closed.
            errSTAT = False

            GoTo JUMP_EXIT

        Catch ex As Exception

            Throw New Exception("J07046公FD08 " & ex.Message, ex)

        Finally
            '20220524
            If errSTAT = True Then
                sw2.Close()
            End If
            If ExcFlag = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' The running total in JISCNT grows by the number of lines this call wrote.
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

JUMP_EXIT:

        J07046公FD08 = True

    End Function

#End Region

#Region "J07046公FD09"
    ''' <summary>
    ''' Writes J0081–J0083, J0085, J0086, J0088 and J0089 under section code "09", seven values per
    ''' line.
    ''' </summary>
    Public Function J07046公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQLstr As String = ""
        Dim errSTAT As Boolean = False
        Dim ExcFlag As Boolean = False
        Dim wNENDO As String

        Dim PRN_ROW As String = ""

        SQLstr = "select "
        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ",tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ",tb1.J0081 As tb1_J0081"
        SQLstr = SQLstr & ",tb1.J0082 As tb1_J0082"
        SQLstr = SQLstr & ",tb1.J0083 As tb1_J0083"
        SQLstr = SQLstr & ",tb1.J0085 As tb1_J0085"
        SQLstr = SQLstr & ",tb1.J0086 As tb1_J0086"
        SQLstr = SQLstr & ",tb1.J0088 As tb1_J0088"
        SQLstr = SQLstr & ",tb1.J0089 As tb1_J0089"

        SQLstr = SQLstr & " from JISY0834公 As tb1 "

        SQLstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07046公FD09 = False

        '20220524
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim sw2 As New System.IO.StreamWriter(pPATH, True, enc)

        errSTAT = True
        ExcFlag = True
        Try

            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLstr)

            If RS.HasRows Then

                Do While (RS.Read())

                    Dim dt As Date = RS("tb1_NENDO")

                    wNENDO = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim wｺｰﾄﾞ1 As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim wｺｰﾄﾞ2 As String = "9"
                    ' Year 2021 with TCD 5 gives key "202105909".
                    Dim wｺｰﾄﾞ3 As String = "09"
                    PRN_ROW = ""
                    PRN_ROW = PRN_ROW & wNENDO
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ1
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ2
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ3
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0081"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0082"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0083"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0085"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0086"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0088"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0089"))

                    ' CNM_CUT is applied to the whole line, key included, before writing.
                    sw2.WriteLine(CNM_CUT(PRN_ROW))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            '20220524
            sw2.Close()
            errSTAT = False

            GoTo JUMP_EXIT

        Catch ex As Exception

            Throw New Exception("J07046公FD09 " & ex.Message, ex)

        Finally
            '20220524
            If errSTAT = True Then
                sw2.Close()
            End If
            ' This call's OUTCNT is added to JISCNT here.
            If ExcFlag = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

JUMP_EXIT:

        J07046公FD09 = True

    End Function

#End Region

#Region "J07046公FD10"
    ''' <summary>
    ''' Writes J0091–J0093, J0095, J0096, J0098 and J0099 under section code "10", seven values per
    ''' line.
    ''' </summary>
    Public Function J07046公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQLstr As String = ""
        Dim errSTAT As Boolean = False
        Dim ExcFlag As Boolean = False
        Dim wNENDO As String

        Dim PRN_ROW As String = ""

        SQLstr = "select "
        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ",tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ",tb1.J0091 As tb1_J0091"
        SQLstr = SQLstr & ",tb1.J0092 As tb1_J0092"
        SQLstr = SQLstr & ",tb1.J0093 As tb1_J0093"
        SQLstr = SQLstr & ",tb1.J0095 As tb1_J0095"
        SQLstr = SQLstr & ",tb1.J0096 As tb1_J0096"
        SQLstr = SQLstr & ",tb1.J0098 As tb1_J0098"
        SQLstr = SQLstr & ",tb1.J0099 As tb1_J0099"

        SQLstr = SQLstr & " from JISY0834公 As tb1 "

        SQLstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07046公FD10 = False

        '20220524
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim sw2 As New System.IO.StreamWriter(pPATH, True, enc)

        errSTAT = True
        ExcFlag = True
        Try

            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLstr)

            If RS.HasRows Then

                Do While (RS.Read())

                    Dim dt As Date = RS("tb1_NENDO")

                    wNENDO = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim wｺｰﾄﾞ1 As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim wｺｰﾄﾞ2 As String = "9"
                    ' Section code "10" fills the last two key characters: year 2021 with TCD 5
                    ' gives "202105910".
                    Dim wｺｰﾄﾞ3 As String = "10"
                    PRN_ROW = ""
                    PRN_ROW = PRN_ROW & wNENDO
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ1
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ2
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ3
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0091"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0092"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0093"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0095"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0096"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0098"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0099"))

                    sw2.WriteLine(CNM_CUT(PRN_ROW))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            '20220524
            sw2.Close()
            ' The normal close is done, so Finally skips its own close.
            errSTAT = False

            GoTo JUMP_EXIT

        Catch ex As Exception

            Throw New Exception("J07046公FD10 " & ex.Message, ex)

        Finally
            '20220524
            If errSTAT = True Then
                sw2.Close()
            End If
            If ExcFlag = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' Adds this call's OUTCNT to the running JISCNT total.
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

JUMP_EXIT:

        J07046公FD10 = True

    End Function

#End Region

#Region "J07046公FD11"
    ''' <summary>
    ''' Writes J0101–J0103, J0105, J0106, J0108 and J0109 under section code "11", seven values per
    ''' line.
    ''' </summary>
    Public Function J07046公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQLstr As String = ""
        Dim errSTAT As Boolean = False
        Dim ExcFlag As Boolean = False
        Dim wNENDO As String

        Dim PRN_ROW As String = ""

        SQLstr = "select "
        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ",tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ",tb1.J0101 As tb1_J0101"
        SQLstr = SQLstr & ",tb1.J0102 As tb1_J0102"
        SQLstr = SQLstr & ",tb1.J0103 As tb1_J0103"
        SQLstr = SQLstr & ",tb1.J0105 As tb1_J0105"
        SQLstr = SQLstr & ",tb1.J0106 As tb1_J0106"
        SQLstr = SQLstr & ",tb1.J0108 As tb1_J0108"
        SQLstr = SQLstr & ",tb1.J0109 As tb1_J0109"

        SQLstr = SQLstr & " from JISY0834公 As tb1 "

        SQLstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07046公FD11 = False

        '20220524
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim sw2 As New System.IO.StreamWriter(pPATH, True, enc)

        errSTAT = True
        ExcFlag = True
        Try

            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLstr)

            If RS.HasRows Then

                Do While (RS.Read())

                    Dim dt As Date = RS("tb1_NENDO")

                    wNENDO = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim wｺｰﾄﾞ1 As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim wｺｰﾄﾞ2 As String = "9"
                    ' Year 2021 with TCD 13 gives key "202113911".
                    Dim wｺｰﾄﾞ3 As String = "11"
                    PRN_ROW = ""
                    PRN_ROW = PRN_ROW & wNENDO
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ1
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ2
                    PRN_ROW = PRN_ROW & wｺｰﾄﾞ3
                    ' A value of "2.0" is written as 2, and a value with no leading digits is
                    ' written as 0.
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0101"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0102"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0103"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0105"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0106"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0108"))
                    PRN_ROW = PRN_ROW & "," & Val(RS("tb1_J0109"))

                    sw2.WriteLine(CNM_CUT(PRN_ROW))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            '20220524
            sw2.Close()
            errSTAT = False

            GoTo JUMP_EXIT

        Catch ex As Exception

            ' Wrapped with the function name, with the original kept as the inner exception.
            Throw New Exception("J07046公FD11 " & ex.Message, ex)

        Finally
            '20220524
            If errSTAT = True Then
                sw2.Close()
            End If
            If ExcFlag = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT gains this call's row count.
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

JUMP_EXIT:

        ' The only point where the result becomes True; failures leave the function through the
        ' rethrown exception instead.
        J07046公FD11 = True

    End Function

#End Region

End Class
