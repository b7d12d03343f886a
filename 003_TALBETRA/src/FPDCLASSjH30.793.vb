' Exports rows of the JISY06公 table as Shift_JIS (code page 932) comma-separated lines appended to
' a text file, with one method for each record number from 04 to 08. Each method selects the rows
' for one NENDO and one TCD where HCD is 999 and DIV is 00. It builds a key from the year, the
' two-digit TCD, the digit 9 and its record number, then appends a fixed set of numeric columns.
' Methods share the class-level counters OUTCNT, which each call resets and counts its lines in,
' and JISCNT, to which each call adds that count. Because the writer opens in append mode, calling
' several methods on one path builds a single file.
Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the record 04 lines (J0071–J0073, J0076, J0081–J0083, J0086) for one NENDO and TCD to
    ''' pPATH. It returns True whenever it returns normally; the initial False is never returned,
    ''' since failures escape as exceptions.
    ''' </summary>
    Public Function J05公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RS As OdbcDataReader = Nothing
        Dim SSQL As String = ""
        Dim WSTR As String = ""

        Dim fst As Boolean = False
        Dim fer As Boolean = False
        Dim sw As StreamWriter
        SSQL = "select "
        SSQL = SSQL + " tb1.NENDO As tb1_NENDO"
        SSQL = SSQL + ",tb1.TCD As tb1_TCD"
        SSQL = SSQL + ",tb1.J0071 As tb1_J0071"
        SSQL = SSQL + ",tb1.J0072 As tb1_J0072"
        SSQL = SSQL + ",tb1.J0073 As tb1_J0073"
        SSQL = SSQL + ",tb1.J0076 As tb1_J0076"
        SSQL = SSQL + ",tb1.J0081 As tb1_J0081"
        SSQL = SSQL + ",tb1.J0082 As tb1_J0082"
        SSQL = SSQL + ",tb1.J0083 As tb1_J0083"
        SSQL = SSQL + ",tb1.J0086 As tb1_J0086"
        SSQL = SSQL + " from JISY06公 As tb1 "
        ' NENDO is embedded as a quoted literal with each single quote doubled. TCD is passed
        ' through Val, so "13" becomes 13 and a string with no leading digits becomes 0.
        SSQL = SSQL + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999   and   tb1.DIV=00 "
        J05公FD04 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The second argument True opens pPATH for appending and creates it if absent. This
        ' happens outside the Try, so an error opening the file propagates without the method-name
        ' prefix and the Finally block does not run.
        sw = New System.IO.StreamWriter(pPATH, True, enc)
        fst = True
        ' fst marks the writer as still open so that the Finally block closes it if the loop
        ' throws; it is cleared only after the normal Close.
        fer = True
        Try
            ' OUTCNT is class-level. Resetting it here makes it count only this call's lines,
            ' which the Finally block then adds to JISCNT.
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SSQL)
            If RS.HasRows = True Then
                Do Until RS.Read = False
                    Dim wNEND = CDate(RS("tb1_NENDO"))
                    ' Only the year of NENDO is kept, as four digits. NENDO must parse as a date,
                    ' or DateTime.Parse throws and the whole call fails.
                    Dim wNEN = DateTime.Parse(RS("tb1_NENDO")).ToString("yyyy")

                    ' TCD is padded to two digits, so 7 gives "07". With record number 04, the key
                    ' ends in "07904" after the year digits.
                    Dim w都道府県 = Val(RS("tb1_TCD")).ToString("00")
                    Dim w識別 As String = "9"
                    Dim w番号 As String = "04"
                    WSTR = ""
                    WSTR = WSTR & wNEN & w都道府県 & w識別 & w番号

                    ' Val turns each column value into a Double written in its default string
                    ' form, so a stored 12.0 appears as "12".
                    WSTR = WSTR & "," & Val(RS("tb1_J0071"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0072"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0073"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0076"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0081"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0082"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0083"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0086"))

                    ' Each assembled line is passed through CNM_CUT before it is written;
                    ' WriteLine adds the line terminator.
                    sw.WriteLine(CNM_CUT(WSTR))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            fst = False
        Catch ex As Exception
            ' Wraps the error with the method name so the caller can tell which record type
            ' failed; the original exception is kept as InnerException.
            Throw New Exception("J05公FD04 " & ex.Message, ex)
        Finally
            ' Closes the writer only when the normal path did not, so it is never closed twice.
            If fst = True Then
                sw.Close()
            End If
            If fer = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                ' Adds this call's rows to the running JISCNT total. When the query throws before
                ' the loop, OUTCNT is still 0 and nothing is added.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is released even when the export fails.
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try
        J05公FD04 = True
    End Function

    ''' <summary>
    ''' Follows the same pattern as J05公FD04 for record 05, exporting J0091–J0093, J0096,
    ''' J0101–J0103 and J0106.
    ''' </summary>
    Public Function J05公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RS As OdbcDataReader = Nothing
        Dim SSQL As String = ""
        Dim WSTR As String = ""

        Dim fst As Boolean = False
        Dim fer As Boolean = False
        Dim sw As StreamWriter
        SSQL = "select "
        SSQL = SSQL + " tb1.NENDO As tb1_NENDO"
        SSQL = SSQL + ",tb1.TCD As tb1_TCD"
        SSQL = SSQL + ",tb1.J0091 As tb1_J0091"
        SSQL = SSQL + ",tb1.J0092 As tb1_J0092"
        SSQL = SSQL + ",tb1.J0093 As tb1_J0093"
        SSQL = SSQL + ",tb1.J0096 As tb1_J0096"
        SSQL = SSQL + ",tb1.J0101 As tb1_J0101"
        SSQL = SSQL + ",tb1.J0102 As tb1_J0102"
        SSQL = SSQL + ",tb1.J0103 As tb1_J0103"
        SSQL = SSQL + ",tb1.J0106 As tb1_J0106"
        SSQL = SSQL + " from JISY06公 As tb1 "
        SSQL = SSQL + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999   and   tb1.DIV=00 "
        J05公FD05 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        sw = New System.IO.StreamWriter(pPATH, True, enc)
        fst = True
        fer = True
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SSQL)
            If RS.HasRows = True Then
                Do Until RS.Read = False
                    Dim wNEND = CDate(RS("tb1_NENDO"))
                    Dim wNEN = DateTime.Parse(RS("tb1_NENDO")).ToString("yyyy")

                    Dim w都道府県 = Val(RS("tb1_TCD")).ToString("00")
                    Dim w識別 As String = "9"
                    ' Record number 05 makes the key for TCD 7 end in "07905".
                    Dim w番号 As String = "05"
                    WSTR = ""
                    WSTR = WSTR & wNEN & w都道府県 & w識別 & w番号

                    WSTR = WSTR & "," & Val(RS("tb1_J0091"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0092"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0093"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0096"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0101"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0102"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0103"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0106"))

                    sw.WriteLine(CNM_CUT(WSTR))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            fst = False
        Catch ex As Exception
            ' The prefix identifies record 05 as the failing export.
            Throw New Exception("J05公FD05 " & ex.Message, ex)
        Finally
            If fst = True Then
                sw.Close()
            End If
            If fer = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try
        J05公FD05 = True
    End Function

    ''' <summary>
    ''' Record 06 version of the same export, with ten value columns (J0111–J0115 and J0121–J0125)
    ''' instead of eight.
    ''' </summary>
    Public Function J05公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RS As OdbcDataReader = Nothing
        Dim SSQL As String = ""
        Dim WSTR As String = ""

        Dim fst As Boolean = False
        Dim fer As Boolean = False
        Dim sw As StreamWriter
        SSQL = "select "
        SSQL = SSQL + " tb1.NENDO As tb1_NENDO"
        SSQL = SSQL + ",tb1.TCD As tb1_TCD"
        SSQL = SSQL + ",tb1.J0111 As tb1_J0111"
        SSQL = SSQL + ",tb1.J0112 As tb1_J0112"
        SSQL = SSQL + ",tb1.J0113 As tb1_J0113"
        SSQL = SSQL + ",tb1.J0114 As tb1_J0114"
        SSQL = SSQL + ",tb1.J0115 As tb1_J0115"
        SSQL = SSQL + ",tb1.J0121 As tb1_J0121"
        SSQL = SSQL + ",tb1.J0122 As tb1_J0122"
        SSQL = SSQL + ",tb1.J0123 As tb1_J0123"
        SSQL = SSQL + ",tb1.J0124 As tb1_J0124"
        SSQL = SSQL + ",tb1.J0125 As tb1_J0125"
        SSQL = SSQL + " from JISY06公 As tb1 "
        SSQL = SSQL + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999   and   tb1.DIV=00 "
        J05公FD06 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        sw = New System.IO.StreamWriter(pPATH, True, enc)
        fst = True
        fer = True
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SSQL)
            If RS.HasRows = True Then
                Do Until RS.Read = False
                    Dim wNEND = CDate(RS("tb1_NENDO"))
                    ' As in the other methods, a NENDO value that does not parse as a date aborts
                    ' the whole call; lines already written stay in the file, since the Finally
                    ' block closes the writer.
                    Dim wNEN = DateTime.Parse(RS("tb1_NENDO")).ToString("yyyy")

                    Dim w都道府県 = Val(RS("tb1_TCD")).ToString("00")
                    Dim w識別 As String = "9"
                    ' Record number 06 makes the key for TCD 13 end in "13906".
                    Dim w番号 As String = "06"
                    WSTR = ""
                    WSTR = WSTR & wNEN & w都道府県 & w識別 & w番号

                    WSTR = WSTR & "," & Val(RS("tb1_J0111"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0112"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0113"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0114"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0115"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0121"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0122"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0123"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0124"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0125"))

                    sw.WriteLine(CNM_CUT(WSTR))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            fst = False
        Catch ex As Exception
            Throw New Exception("J05公FD06 " & ex.Message, ex)
        Finally
            If fst = True Then
                sw.Close()
            End If
            If fer = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try
        J05公FD06 = True
    End Function

    ''' <summary>
    ''' Record 07 export, the shortest, with only the two values J0132 and J0142 after the key.
    ''' </summary>
    Public Function J05公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RS As OdbcDataReader = Nothing
        Dim SSQL As String = ""
        Dim WSTR As String = ""

        Dim fst As Boolean = False
        Dim fer As Boolean = False
        Dim sw As StreamWriter
        SSQL = "select "
        SSQL = SSQL + " tb1.NENDO As tb1_NENDO"
        SSQL = SSQL + ",tb1.TCD As tb1_TCD"
        SSQL = SSQL + ",tb1.J0132 As tb1_J0132"
        SSQL = SSQL + ",tb1.J0142 As tb1_J0142"
        SSQL = SSQL + " from JISY06公 As tb1 "
        SSQL = SSQL + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999   and   tb1.DIV=00 "
        J05公FD07 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        sw = New System.IO.StreamWriter(pPATH, True, enc)
        fst = True
        fer = True
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SSQL)
            If RS.HasRows = True Then
                Do Until RS.Read = False
                    Dim wNEND = CDate(RS("tb1_NENDO"))
                    Dim wNEN = DateTime.Parse(RS("tb1_NENDO")).ToString("yyyy")

                    Dim w都道府県 = Val(RS("tb1_TCD")).ToString("00")
                    Dim w識別 As String = "9"
                    Dim w番号 As String = "07"
                    WSTR = ""
                    WSTR = WSTR & wNEN & w都道府県 & w識別 & w番号

                    WSTR = WSTR & "," & Val(RS("tb1_J0132"))
                    ' The assembled line has exactly three comma-separated fields: the key and two
                    ' values.
                    WSTR = WSTR & "," & Val(RS("tb1_J0142"))

                    sw.WriteLine(CNM_CUT(WSTR))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            fst = False
        Catch ex As Exception
            ' The prefix identifies record 07 as the failing export.
            Throw New Exception("J05公FD07 " & ex.Message, ex)
        Finally
            If fst = True Then
                sw.Close()
            End If
            If fer = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try
        J05公FD07 = True
    End Function

    ''' <summary>
    ''' Record 08 export with ten values, J0151–J0155 and J0161–J0165, written in the order they are
    ''' selected.
    ''' </summary>
    Public Function J05公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RS As OdbcDataReader = Nothing
        Dim SSQL As String = ""
        Dim WSTR As String = ""

        Dim fst As Boolean = False
        Dim fer As Boolean = False
        Dim sw As StreamWriter
        SSQL = "select "
        SSQL = SSQL + " tb1.NENDO As tb1_NENDO"
        SSQL = SSQL + ",tb1.TCD As tb1_TCD"
        SSQL = SSQL + ",tb1.J0151 As tb1_J0151"
        SSQL = SSQL + ",tb1.J0152 As tb1_J0152"
        SSQL = SSQL + ",tb1.J0153 As tb1_J0153"
        SSQL = SSQL + ",tb1.J0154 As tb1_J0154"
        SSQL = SSQL + ",tb1.J0155 As tb1_J0155"
        SSQL = SSQL + ",tb1.J0161 As tb1_J0161"
        SSQL = SSQL + ",tb1.J0162 As tb1_J0162"
        SSQL = SSQL + ",tb1.J0163 As tb1_J0163"
        SSQL = SSQL + ",tb1.J0164 As tb1_J0164"
        SSQL = SSQL + ",tb1.J0165 As tb1_J0165"
        SSQL = SSQL + " from JISY06公 As tb1 "
        SSQL = SSQL + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999   and   tb1.DIV=00 "
        J05公FD08 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        sw = New System.IO.StreamWriter(pPATH, True, enc)
        fst = True
        fer = True
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SSQL)
            If RS.HasRows = True Then
                Do Until RS.Read = False
                    Dim wNEND = CDate(RS("tb1_NENDO"))
                    Dim wNEN = DateTime.Parse(RS("tb1_NENDO")).ToString("yyyy")

                    Dim w都道府県 = Val(RS("tb1_TCD")).ToString("00")
                    Dim w識別 As String = "9"
                    ' Record number 08 completes the key, for example "07908" after the year
                    ' digits for TCD 7.
                    Dim w番号 As String = "08"
                    WSTR = ""
                    WSTR = WSTR & wNEN & w都道府県 & w識別 & w番号

                    WSTR = WSTR & "," & Val(RS("tb1_J0151"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0152"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0153"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0154"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0155"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0161"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0162"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0163"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0164"))
                    WSTR = WSTR & "," & Val(RS("tb1_J0165"))

                    ' Lines are appended after whatever earlier calls wrote to pPATH, so the
                    ' calling order determines the record order in the file.
                    sw.WriteLine(CNM_CUT(WSTR))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            fst = False
        Catch ex As Exception
            Throw New Exception("J05公FD08 " & ex.Message, ex)
        Finally
            If fst = True Then
                sw.Close()
            End If
            If fer = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                ' JISCNT accumulates across all of these methods, so after calls for 04 through 08
                ' it holds their combined line count plus any earlier total.
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try
        J05公FD08 = True
    End Function

End Class
