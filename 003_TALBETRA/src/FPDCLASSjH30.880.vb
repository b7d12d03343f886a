' Exports figures from table JB06011 into a comma-separated text file, with one method per group
' of JB00xx columns. Each method queries the rows that match the given NENDO and TCD and have HCD
' 999. It appends one Shift_JIS line per row to the file at pPATH, and each line starts with a key
' ending in that method's own code, from 903 to 908. The methods share two class fields: OUTCNT,
' which each call resets to count only its own lines, and JISCNT, which gains each call's count.
' Calling several methods in turn with one path therefore builds up a single file, and JISCNT
' grows by every line written.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the 903 lines, each holding seven values after the key: JB0031 to JB0036, then
    ''' JB0038. Success is reported by returning True; any failure inside the Try reaches the caller
    ''' as an exception instead.
    ''' </summary>
    Public Function JB61FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rsdat As System.Data.Odbc.OdbcDataReader = Nothing

        Dim WS_SQL As String = ""
        Dim WS_LINE As String = ""

        ' Stays True while the writer is open, so the Finally block closes the writer only when an
        ' exception skipped the normal close in the Try.
        Dim 入出力 As Boolean = False
        ' Together with OUTCNT, this flag decides in the Finally block whether the file at pPATH
        ' is deleted or this call's count is added to JISCNT.
        Dim 出力有 As Boolean = False

        WS_SQL = "select "
        WS_SQL = WS_SQL & " tb1.NENDO As tb1_NENDO"
        WS_SQL = WS_SQL & ",tb1.TCD As tb1_TCD"
        WS_SQL = WS_SQL & ",tb1.JB0031 As tb1_JB0031"
        WS_SQL = WS_SQL & ",tb1.JB0032 As tb1_JB0032"
        WS_SQL = WS_SQL & ",tb1.JB0033 As tb1_JB0033"
        WS_SQL = WS_SQL & ",tb1.JB0034 As tb1_JB0034"
        WS_SQL = WS_SQL & ",tb1.JB0035 As tb1_JB0035"
        WS_SQL = WS_SQL & ",tb1.JB0036 As tb1_JB0036"
        WS_SQL = WS_SQL & ",tb1.JB0038 As tb1_JB0038"
        WS_SQL = WS_SQL & " from JB06011 As tb1 "
        ' NENDO is matched as a text literal and TCD as a numeric one, both built by helpers; only
        ' rows with HCD 999 are exported.
        WS_SQL = WS_SQL & "  where tb1.NENDO=" & ToSqlTextLiteral(pﾈﾝﾄﾞ)
        WS_SQL = WS_SQL & "   and   tb1.TCD=" & ToSqlNumberLiteral(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        WS_SQL = WS_SQL & "   and   tb1.HCD=999 "


        JB61FD03 = False

        ' Code page 932 is Shift_JIS, so the file is written in that encoding rather than the
        ' StreamWriter default of UTF-8.
        Dim wENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode (True) adds to an existing file instead of overwriting it, which lets the
        ' sibling methods add their lines to the same file; a missing file is created. Because
        ' this line runs before the Try, an error opening the path reaches the caller without the
        ' method-name prefix and without the Finally cleanup.
        Dim wSW As New System.IO.StreamWriter(pPATH, True, wENC)

        入出力 = True
        出力有 = True

        Try

            ' OUTCNT is a shared field, reset here so that it counts only the lines this call
            ' writes.
            OUTCNT = 0
            rsdat = dbj.ExecuteSql2(WS_SQL)

            ' With no matching rows nothing is written, but the file has already been opened or
            ' created and OUTCNT stays 0.
            If rsdat.HasRows Then

                Do Until Not rsdat.Read

                    Dim DT1 As Date
                    ' Assigning the column to a Date converts it, so a NENDO value that cannot be
                    ' read as a date raises an exception, which the Catch wraps, before any part
                    ' of the line is built.
                    DT1 = rsdat("tb1_NENDO") '年度

                    ' The key is the four-digit year of NENDO, then the TCD padded to at least two
                    ' digits, then the literal code 903. For a NENDO in year yyyy, a TCD of 5
                    ' gives yyyy05903 and a TCD of 12 gives yyyy12903. DateTime.Parse reads NENDO
                    ' using the current culture.
                    WS_LINE = ""
                    'データ区分
                    WS_LINE = WS_LINE & DateTime.Parse(rsdat("tb1_NENDO")).ToString("yyyy") & Val(rsdat("tb1_TCD")).ToString("00") & "903"


                    ' Val keeps only the leading numeric part of each value and yields a Double,
                    ' so 120 is written as 120 and 2.50 as 2.5. The row above would give a line
                    ' starting yyyy05903,120.
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0031"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0032"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0033"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0034"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0035"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0036"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0038"))

                    ' Each finished line passes through CNM_CUT before it is written, and OUTCNT
                    ' counts it.
                    wSW.WriteLine(CNM_CUT(WS_LINE)) : OUTCNT = OUTCNT + 1
                Loop
            End If

            ' Closing here flushes the buffered lines, and clearing 入出力 tells the Finally block
            ' not to close the writer a second time.
            wSW.Close() : 入出力 = False
            Exit Try

        Catch ex As Exception

            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner one, so the caller can tell which export failed.
            Throw New Exception("JB61FD03 " & ex.Message, ex)

        Finally

            ' This close is reached only when an exception skipped the close above. It still
            ' flushes the lines already written, so a partial export stays in the file.
            If 入出力 = True Then
                wSW.Close()
            End If
            If 出力有 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT gains this call's OUTCNT here, including any lines written before a
                ' failure.
                JISCNT = JISCNT + OUTCNT
            End If
            ' rsdat stays Nothing when ExecuteSql2 threw, hence the check before disposing the
            ' reader.
            If rsdat IsNot Nothing Then
                rsdat.Dispose()
            End If
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes the 904 lines, each holding six values after the key: JB0043 to JB0048. It follows
    ''' the same open, query, write and cleanup steps as JB61FD03.
    ''' </summary>
    Public Function JB61FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rsdat As System.Data.Odbc.OdbcDataReader = Nothing

        Dim WS_SQL As String = ""
        Dim WS_LINE As String = ""

        Dim 入出力 As Boolean = False
        Dim 出力有 As Boolean = False

        WS_SQL = "select "
        WS_SQL = WS_SQL & " tb1.NENDO As tb1_NENDO"
        WS_SQL = WS_SQL & ",tb1.TCD As tb1_TCD"
        WS_SQL = WS_SQL & ",tb1.JB0043 As tb1_JB0043"
        WS_SQL = WS_SQL & ",tb1.JB0044 As tb1_JB0044"
        WS_SQL = WS_SQL & ",tb1.JB0045 As tb1_JB0045"
        WS_SQL = WS_SQL & ",tb1.JB0046 As tb1_JB0046"
        WS_SQL = WS_SQL & ",tb1.JB0047 As tb1_JB0047"
        WS_SQL = WS_SQL & ",tb1.JB0048 As tb1_JB0048"
        WS_SQL = WS_SQL & " from JB06011 As tb1 "
        WS_SQL = WS_SQL & "  where tb1.NENDO=" & ToSqlTextLiteral(pﾈﾝﾄﾞ)
        WS_SQL = WS_SQL & "   and   tb1.TCD=" & ToSqlNumberLiteral(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        WS_SQL = WS_SQL & "   and   tb1.HCD=999 "


        JB61FD04 = False

        Dim wENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim wSW As New System.IO.StreamWriter(pPATH, True, wENC)

        入出力 = True
        出力有 = True

        Try

            ' Because OUTCNT is reset on each call, after this method it holds only this method's
            ' line count, even when JB61FD03 ran first on the same file.
            OUTCNT = 0
            rsdat = dbj.ExecuteSql2(WS_SQL)

            If rsdat.HasRows Then

                Do Until Not rsdat.Read

                    Dim DT1 As Date
                    DT1 = rsdat("tb1_NENDO") '年度

                    ' The key layout matches the 903 lines but ends in 904, e.g. yyyy05904 for TCD
                    ' 5. Lines from the different methods in one file can therefore be told apart
                    ' by the last three digits of the key.
                    WS_LINE = ""
                    'データ区分
                    WS_LINE = WS_LINE & DateTime.Parse(rsdat("tb1_NENDO")).ToString("yyyy") & Val(rsdat("tb1_TCD")).ToString("00") & "904"


                    ' Six values follow the key, so each 904 line has seven comma-separated
                    ' fields.
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0043"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0044"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0045"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0046"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0047"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0048"))

                    wSW.WriteLine(CNM_CUT(WS_LINE)) : OUTCNT = OUTCNT + 1
                Loop
            End If

            wSW.Close() : 入出力 = False
            Exit Try

        Catch ex As Exception

            Throw New Exception("JB61FD04 " & ex.Message, ex)

        Finally

            ' Closes the writer only if an exception interrupted the Try before the normal close.
            If 入出力 = True Then
                wSW.Close()
            End If
            If 出力有 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' The running JISCNT total grows by the lines this call wrote.
                JISCNT = JISCNT + OUTCNT
            End If
            If rsdat IsNot Nothing Then
                rsdat.Dispose()
            End If
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes the 905 lines, each holding eight values after the key: JB0051 to JB0058.
    ''' </summary>
    Public Function JB61FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rsdat As System.Data.Odbc.OdbcDataReader = Nothing

        Dim WS_SQL As String = ""
        Dim WS_LINE As String = ""

        Dim 入出力 As Boolean = False
        Dim 出力有 As Boolean = False

        WS_SQL = "select "
        WS_SQL = WS_SQL & " tb1.NENDO As tb1_NENDO"
        WS_SQL = WS_SQL & ",tb1.TCD As tb1_TCD"
        WS_SQL = WS_SQL & ",tb1.JB0051 As tb1_JB0051"
        WS_SQL = WS_SQL & ",tb1.JB0052 As tb1_JB0052"
        WS_SQL = WS_SQL & ",tb1.JB0053 As tb1_JB0053"
        WS_SQL = WS_SQL & ",tb1.JB0054 As tb1_JB0054"
        WS_SQL = WS_SQL & ",tb1.JB0055 As tb1_JB0055"
        WS_SQL = WS_SQL & ",tb1.JB0056 As tb1_JB0056"
        WS_SQL = WS_SQL & ",tb1.JB0057 As tb1_JB0057"
        WS_SQL = WS_SQL & ",tb1.JB0058 As tb1_JB0058"
        WS_SQL = WS_SQL & " from JB06011 As tb1 "
        WS_SQL = WS_SQL & "  where tb1.NENDO=" & ToSqlTextLiteral(pﾈﾝﾄﾞ)
        WS_SQL = WS_SQL & "   and   tb1.TCD=" & ToSqlNumberLiteral(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        WS_SQL = WS_SQL & "   and   tb1.HCD=999 "


        JB61FD05 = False

        Dim wENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim wSW As New System.IO.StreamWriter(pPATH, True, wENC)

        入出力 = True
        出力有 = True

        Try

            OUTCNT = 0
            rsdat = dbj.ExecuteSql2(WS_SQL)

            If rsdat.HasRows Then

                Do Until Not rsdat.Read

                    Dim DT1 As Date
                    DT1 = rsdat("tb1_NENDO") '年度

                    ' The key ends in 905. A TCD read as 47 gives the two digits 47, and a TCD of
                    ' 3 gives 03.
                    WS_LINE = ""
                    'データ区分
                    WS_LINE = WS_LINE & DateTime.Parse(rsdat("tb1_NENDO")).ToString("yyyy") & Val(rsdat("tb1_TCD")).ToString("00") & "905"


                    ' Eight values give nine fields per line. A value with no leading digits makes
                    ' Val return 0 for that field.
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0051"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0052"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0053"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0054"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0055"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0056"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0057"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0058"))

                    wSW.WriteLine(CNM_CUT(WS_LINE)) : OUTCNT = OUTCNT + 1
                Loop
            End If

            wSW.Close() : 入出力 = False
            Exit Try

        Catch ex As Exception

            ' The error is wrapped with the name JB61FD05, so a failure here can be told apart
            ' from the sibling exports.
            Throw New Exception("JB61FD05 " & ex.Message, ex)

        Finally

            If 入出力 = True Then
                wSW.Close()
            End If
            If 出力有 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If rsdat IsNot Nothing Then
                rsdat.Dispose()
            End If
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes the 906 lines, each holding eight values after the key: JB0061 to JB0068.
    ''' </summary>
    Public Function JB61FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rsdat As System.Data.Odbc.OdbcDataReader = Nothing

        Dim WS_SQL As String = ""
        Dim WS_LINE As String = ""

        Dim 入出力 As Boolean = False
        Dim 出力有 As Boolean = False

        WS_SQL = "select "
        WS_SQL = WS_SQL & " tb1.NENDO As tb1_NENDO"
        WS_SQL = WS_SQL & ",tb1.TCD As tb1_TCD"
        WS_SQL = WS_SQL & ",tb1.JB0061 As tb1_JB0061"
        WS_SQL = WS_SQL & ",tb1.JB0062 As tb1_JB0062"
        WS_SQL = WS_SQL & ",tb1.JB0063 As tb1_JB0063"
        WS_SQL = WS_SQL & ",tb1.JB0064 As tb1_JB0064"
        WS_SQL = WS_SQL & ",tb1.JB0065 As tb1_JB0065"
        WS_SQL = WS_SQL & ",tb1.JB0066 As tb1_JB0066"
        WS_SQL = WS_SQL & ",tb1.JB0067 As tb1_JB0067"
        WS_SQL = WS_SQL & ",tb1.JB0068 As tb1_JB0068"
        WS_SQL = WS_SQL & " from JB06011 As tb1 "
        WS_SQL = WS_SQL & "  where tb1.NENDO=" & ToSqlTextLiteral(pﾈﾝﾄﾞ)
        WS_SQL = WS_SQL & "   and   tb1.TCD=" & ToSqlNumberLiteral(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        WS_SQL = WS_SQL & "   and   tb1.HCD=999 "


        JB61FD06 = False

        ' This is the same Shift_JIS append writer as in the other exports, so all lines in a
        ' shared file use one encoding.
        Dim wENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim wSW As New System.IO.StreamWriter(pPATH, True, wENC)

        入出力 = True
        出力有 = True

        Try

            OUTCNT = 0
            rsdat = dbj.ExecuteSql2(WS_SQL)

            If rsdat.HasRows Then

                Do Until Not rsdat.Read

                    Dim DT1 As Date
                    DT1 = rsdat("tb1_NENDO") '年度

                    ' The key ends in 906, e.g. yyyy05906 for TCD 5.
                    WS_LINE = ""
                    'データ区分
                    WS_LINE = WS_LINE & DateTime.Parse(rsdat("tb1_NENDO")).ToString("yyyy") & Val(rsdat("tb1_TCD")).ToString("00") & "906"


                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0061"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0062"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0063"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0064"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0065"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0066"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0067"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0068"))

                    wSW.WriteLine(CNM_CUT(WS_LINE)) : OUTCNT = OUTCNT + 1
                Loop
            End If

            wSW.Close() : 入出力 = False
            Exit Try

        Catch ex As Exception

            Throw New Exception("JB61FD06 " & ex.Message, ex)

        Finally

            If 入出力 = True Then
                wSW.Close()
            End If
            If 出力有 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' The lines from this call are added to JISCNT in the same way as in the sibling
                ' methods.
                JISCNT = JISCNT + OUTCNT
            End If
            If rsdat IsNot Nothing Then
                rsdat.Dispose()
            End If
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes the 907 lines, each holding three values after the key: JB0071 to JB0073, so each
    ''' line has four fields.
    ''' </summary>
    Public Function JB61FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rsdat As System.Data.Odbc.OdbcDataReader = Nothing

        Dim WS_SQL As String = ""
        Dim WS_LINE As String = ""

        Dim 入出力 As Boolean = False
        Dim 出力有 As Boolean = False

        WS_SQL = "select "
        WS_SQL = WS_SQL & " tb1.NENDO As tb1_NENDO"
        WS_SQL = WS_SQL & ",tb1.TCD As tb1_TCD"
        WS_SQL = WS_SQL & ",tb1.JB0071 As tb1_JB0071"
        WS_SQL = WS_SQL & ",tb1.JB0072 As tb1_JB0072"
        WS_SQL = WS_SQL & ",tb1.JB0073 As tb1_JB0073"
        WS_SQL = WS_SQL & " from JB06011 As tb1 "
        WS_SQL = WS_SQL & "  where tb1.NENDO=" & ToSqlTextLiteral(pﾈﾝﾄﾞ)
        WS_SQL = WS_SQL & "   and   tb1.TCD=" & ToSqlNumberLiteral(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        WS_SQL = WS_SQL & "   and   tb1.HCD=999 "


        JB61FD07 = False

        Dim wENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim wSW As New System.IO.StreamWriter(pPATH, True, wENC)

        入出力 = True
        出力有 = True

        Try

            OUTCNT = 0
            rsdat = dbj.ExecuteSql2(WS_SQL)

            If rsdat.HasRows Then

                Do Until Not rsdat.Read

                    Dim DT1 As Date
                    DT1 = rsdat("tb1_NENDO") '年度

                    ' The key ends in 907. With values 10, 0 and 3.5, the line is
                    ' yyyy05907,10,0,3.5 before CNM_CUT.
                    WS_LINE = ""
                    'データ区分
                    WS_LINE = WS_LINE & DateTime.Parse(rsdat("tb1_NENDO")).ToString("yyyy") & Val(rsdat("tb1_TCD")).ToString("00") & "907"


                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0071"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0072"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0073"))

                    wSW.WriteLine(CNM_CUT(WS_LINE)) : OUTCNT = OUTCNT + 1
                Loop
            End If

            wSW.Close() : 入出力 = False
            Exit Try

        Catch ex As Exception

            Throw New Exception("JB61FD07 " & ex.Message, ex)

        Finally

            If 入出力 = True Then
                wSW.Close()
            End If
            If 出力有 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' Lines written here count toward JISCNT in the same way as in the other exports.
                JISCNT = JISCNT + OUTCNT
            End If
            If rsdat IsNot Nothing Then
                rsdat.Dispose()
            End If
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes the 908 lines, each holding three values after the key: JB0081 to JB0083. This is the
    ''' highest export code in the class.
    ''' </summary>
    Public Function JB61FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rsdat As System.Data.Odbc.OdbcDataReader = Nothing

        Dim WS_SQL As String = ""
        Dim WS_LINE As String = ""

        Dim 入出力 As Boolean = False
        Dim 出力有 As Boolean = False

        WS_SQL = "select "
        WS_SQL = WS_SQL & " tb1.NENDO As tb1_NENDO"
        WS_SQL = WS_SQL & ",tb1.TCD As tb1_TCD"
        WS_SQL = WS_SQL & ",tb1.JB0081 As tb1_JB0081"
        WS_SQL = WS_SQL & ",tb1.JB0082 As tb1_JB0082"
        WS_SQL = WS_SQL & ",tb1.JB0083 As tb1_JB0083"
        WS_SQL = WS_SQL & " from JB06011 As tb1 "
        WS_SQL = WS_SQL & "  where tb1.NENDO=" & ToSqlTextLiteral(pﾈﾝﾄﾞ)
        WS_SQL = WS_SQL & "   and   tb1.TCD=" & ToSqlNumberLiteral(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        WS_SQL = WS_SQL & "   and   tb1.HCD=999 "


        JB61FD08 = False

        Dim wENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim wSW As New System.IO.StreamWriter(pPATH, True, wENC)

        入出力 = True
        出力有 = True

        Try

            OUTCNT = 0
            rsdat = dbj.ExecuteSql2(WS_SQL)

            If rsdat.HasRows Then

                Do Until Not rsdat.Read

                    Dim DT1 As Date
                    DT1 = rsdat("tb1_NENDO") '年度

                    ' The key ends in 908, e.g. yyyy05908 for TCD 5.
                    WS_LINE = ""
                    'データ区分
                    WS_LINE = WS_LINE & DateTime.Parse(rsdat("tb1_NENDO")).ToString("yyyy") & Val(rsdat("tb1_TCD")).ToString("00") & "908"


                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0081"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0082"))
                    WS_LINE = WS_LINE & "," & Val(rsdat("tb1_JB0083"))

                    wSW.WriteLine(CNM_CUT(WS_LINE)) : OUTCNT = OUTCNT + 1
                Loop
            End If

            wSW.Close() : 入出力 = False
            Exit Try

        Catch ex As Exception

            ' Wrapping the error keeps the original exception as the inner one and names JB61FD08
            ' in the message.
            Throw New Exception("JB61FD08 " & ex.Message, ex)

        Finally

            If 入出力 = True Then
                wSW.Close()
            End If
            If 出力有 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If rsdat IsNot Nothing Then
                rsdat.Dispose()
            End If
        End Try

        ' Returns True once the Finally block has closed the writer and updated JISCNT. A failure
        ' never reaches this line, because the Catch rethrows.
        Return True

    End Function

End Class
