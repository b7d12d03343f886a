' Exports rows of JISY0812公 for one year value and one TCD, limited to HCD 999, as comma-separated
' lines appended to a text file in code page 932 (Shift-JIS). Six functions share one pattern.
' They differ only in the columns they select and in the two-digit record code, 10 through 15,
' stamped into each line's leading key. Each one resets the class-level OUTCNT, writes one line
' per row through CNM_CUT, and adds OUTCNT to JISCNT in its Finally block, so calls run in
' sequence on one path build a single file and a cumulative count. Each returns True on completion
' and otherwise throws an exception prefixed with its own name.
Imports System.Math

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends record type 10 lines: the key followed by seven values, J0091 to J0093, J0095,
    ''' J0096, J0098 and J0099, in that order. Readers of the file depend on these positions. The
    ''' StreamWriter opens with append True, so it creates pPATH if absent and keeps what earlier
    ''' calls wrote.
    ''' </summary>
    Public Function J07021公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rc As Boolean
        Dim drJ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim FILOPEN As Boolean = False
        Dim FOK As Boolean = False
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.J0091 As tb1_J0091"
        strSQL &= ",tb1.J0092 As tb1_J0092"
        strSQL &= ",tb1.J0093 As tb1_J0093"
        strSQL &= ",tb1.J0095 As tb1_J0095"
        strSQL &= ",tb1.J0096 As tb1_J0096"
        strSQL &= ",tb1.J0098 As tb1_J0098"
        strSQL &= ",tb1.J0099 As tb1_J0099"
        strSQL &= " from JISY0812公 As tb1 "
        ' Single quotes in the year are doubled so an apostrophe stays inside the SQL literal
        ' instead of ending it.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val makes the code numeric before it reaches the SQL: "13" becomes 13, " 7" becomes 7,
        ' "13x" becomes 13, and text with no leading digits becomes 0.
        strSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        strSQL &= "   and   tb1.HCD=999 "

        rc = False
        Dim EncodeSjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before the Try. A failure to open the file therefore propagates
        ' unwrapped, without the method-name prefix and without touching OUTCNT or JISCNT.
        Dim cFile As New System.IO.StreamWriter(pPATH, True, EncodeSjis)
        FILOPEN = True
        FOK = True
        Try

            ' OUTCNT is class-level, so it is zeroed on every call; the Finally block reads it
            ' afterwards to update JISCNT.
            OUTCNT = 0
            drJ = dbj.ExecuteSql2(strSQL)
            ' With no matching row nothing is written and OUTCNT stays 0, but the file already
            ' exists because the writer was opened first.
            If drJ.HasRows = True Then
                While drJ.Read

                    ' Converting NENDO to Date throws if the value cannot be read as a date, which
                    ' exits through the Catch with the method prefix.
                    Dim dt As Date = drJ("tb1_NENDO")
                    Dim wNENDO As String
                    ' The key starts with the four-digit year of NENDO, parsed under the current
                    ' culture: a value of 2021-04-01 gives "2021".
                    wNENDO = DateTime.Parse(drJ("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String
                    ' TCD is padded to two digits: 7 gives "07" and 13 gives "13". A three-digit
                    ' value would lengthen the key by one character.
                    wTCD = Val(drJ("tb1_TCD")).ToString("00")
                    Dim wHCD As String = "9"
                    Dim wRRRR As String = "10"
                    strOUT = ""
                    ' The key joins year, TCD, the constant 9 and the record code with no
                    ' separators: year 2021 with TCD 7 builds "202107910".
                    strOUT &= wNENDO & wTCD & wHCD & wRRRR

                    ' Every value passes through Val. Numeric text keeps its value, so "12.50" is
                    ' written as 12.5, and text without leading digits is written as 0.
                    strOUT &= "," & Val(drJ("tb1_J0091"))
                    strOUT &= "," & Val(drJ("tb1_J0092"))
                    strOUT &= "," & Val(drJ("tb1_J0093"))

                    strOUT &= "," & Val(drJ("tb1_J0095"))
                    strOUT &= "," & Val(drJ("tb1_J0096"))

                    strOUT &= "," & Val(drJ("tb1_J0098"))
                    strOUT &= "," & Val(drJ("tb1_J0099"))

                    ' CNM_CUT is applied to the whole line, key included, and WriteLine appends
                    ' the line terminator.
                    cFile.WriteLine(CNM_CUT(strOUT))

                    ' The count rises only after the line is written, so a row that fails partway
                    ' is not counted.
                    OUTCNT += 1

                End While
            End If
            ' A normal close flushes buffered lines. Clearing FILOPEN stops the Finally block from
            ' closing the writer a second time.
            cFile.Close()
            FILOPEN = False
            ' Leaving the Try by GoTo runs the Finally block first and then continues at OK_EXIT.
            GoTo OK_EXIT

        Catch ex As Exception
            ' Any failure inside the Try is rethrown with the method name prepended and the
            ' original kept as InnerException. The Finally block still runs.
            Throw New Exception("J07021公FD10 " & ex.Message, ex)

        Finally
            ' This is true only when an exception skipped the normal close; closing here keeps any
            ' lines already written.
            If FILOPEN = True Then
                cFile.Close()
            End If
            If FOK = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' FOK is already True by now, so control reaches this branch on both normal and
                ' exception exits. JISCNT therefore gains the rows this call wrote, including
                ' those written before a failure.
                JISCNT += OUTCNT
            End If
            ' drJ is still Nothing if ExecuteSql2 threw, hence the check before disposing.
            If drJ IsNot Nothing Then
                drJ.Dispose()
            End If
        End Try

OK_EXIT:

        ' This is reached only on a normal exit, so the function returns True and reports failures
        ' as exceptions.
        rc = True
        Return rc
    End Function


    ''' <summary>
    ''' Writes record type 11 lines with seven values, J0101 to J0103, J0105, J0106, J0108 and
    ''' J0109. Its steps match the type 10 function, so any change to the shared steps has to be
    ''' repeated in all six.
    ''' </summary>
    Public Function J07021公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rc As Boolean
        Dim drJ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim FILOPEN As Boolean = False
        Dim FOK As Boolean = False
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.J0101 As tb1_J0101"
        strSQL &= ",tb1.J0102 As tb1_J0102"
        strSQL &= ",tb1.J0103 As tb1_J0103"
        strSQL &= ",tb1.J0105 As tb1_J0105"
        strSQL &= ",tb1.J0106 As tb1_J0106"
        strSQL &= ",tb1.J0108 As tb1_J0108"
        strSQL &= ",tb1.J0109 As tb1_J0109"
        strSQL &= " from JISY0812公 As tb1 "
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        ' The filter is identical to the other five functions. They all read the same rows for a
        ' given year and TCD, and each writes a different column slice.
        strSQL &= "   and   tb1.HCD=999 "

        rc = False
        Dim EncodeSjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFile As New System.IO.StreamWriter(pPATH, True, EncodeSjis)
        FILOPEN = True
        FOK = True
        Try

            OUTCNT = 0
            drJ = dbj.ExecuteSql2(strSQL)
            If drJ.HasRows = True Then
                ' If several rows match, each produces its own line with the same key.
                While drJ.Read

                    Dim dt As Date = drJ("tb1_NENDO")
                    Dim wNENDO As String
                    wNENDO = DateTime.Parse(drJ("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String
                    wTCD = Val(drJ("tb1_TCD")).ToString("00")
                    Dim wHCD As String = "9"
                    ' Record code 11 gives keys such as "202107911" for year 2021 and TCD 7.
                    Dim wRRRR As String = "11"
                    strOUT = ""
                    strOUT &= wNENDO & wTCD & wHCD & wRRRR

                    strOUT &= "," & Val(drJ("tb1_J0101"))
                    strOUT &= "," & Val(drJ("tb1_J0102"))
                    strOUT &= "," & Val(drJ("tb1_J0103"))

                    strOUT &= "," & Val(drJ("tb1_J0105"))
                    strOUT &= "," & Val(drJ("tb1_J0106"))

                    strOUT &= "," & Val(drJ("tb1_J0108"))
                    strOUT &= "," & Val(drJ("tb1_J0109"))

                    cFile.WriteLine(CNM_CUT(strOUT))

                    OUTCNT += 1

                End While
            End If
            cFile.Close()
            FILOPEN = False
            GoTo OK_EXIT

        Catch ex As Exception
            Throw New Exception("J07021公FD11 " & ex.Message, ex)

        Finally
            If FILOPEN = True Then
                cFile.Close()
            End If
            If FOK = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' OUTCNT from this call is added on top of what earlier calls in the sequence
                ' contributed.
                JISCNT += OUTCNT
            End If
            If drJ IsNot Nothing Then
                drJ.Dispose()
            End If
        End Try

OK_EXIT:

        rc = True
        Return rc
    End Function

    ''' <summary>
    ''' Writes record type 12 lines with seven values, J0111 to J0113, J0115, J0116, J0118 and
    ''' J0119.
    ''' </summary>
    Public Function J07021公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rc As Boolean
        Dim drJ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim FILOPEN As Boolean = False
        Dim FOK As Boolean = False
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.J0111 As tb1_J0111"
        strSQL &= ",tb1.J0112 As tb1_J0112"
        strSQL &= ",tb1.J0113 As tb1_J0113"
        strSQL &= ",tb1.J0115 As tb1_J0115"
        strSQL &= ",tb1.J0116 As tb1_J0116"
        strSQL &= ",tb1.J0118 As tb1_J0118"
        strSQL &= ",tb1.J0119 As tb1_J0119"
        strSQL &= " from JISY0812公 As tb1 "
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        strSQL &= "   and   tb1.HCD=999 "

        rc = False
        Dim EncodeSjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFile As New System.IO.StreamWriter(pPATH, True, EncodeSjis)
        FILOPEN = True
        FOK = True
        Try

            OUTCNT = 0
            drJ = dbj.ExecuteSql2(strSQL)
            If drJ.HasRows = True Then
                While drJ.Read

                    Dim dt As Date = drJ("tb1_NENDO")
                    Dim wNENDO As String
                    wNENDO = DateTime.Parse(drJ("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String
                    wTCD = Val(drJ("tb1_TCD")).ToString("00")
                    Dim wHCD As String = "9"
                    ' Record code 12 gives keys such as "202107912" for year 2021 and TCD 7.
                    Dim wRRRR As String = "12"
                    strOUT = ""
                    strOUT &= wNENDO & wTCD & wHCD & wRRRR

                    strOUT &= "," & Val(drJ("tb1_J0111"))
                    strOUT &= "," & Val(drJ("tb1_J0112"))
                    strOUT &= "," & Val(drJ("tb1_J0113"))

                    strOUT &= "," & Val(drJ("tb1_J0115"))
                    strOUT &= "," & Val(drJ("tb1_J0116"))

                    strOUT &= "," & Val(drJ("tb1_J0118"))
                    strOUT &= "," & Val(drJ("tb1_J0119"))

                    ' Each line has eight comma-separated fields: the key and seven values.
                    cFile.WriteLine(CNM_CUT(strOUT))

                    OUTCNT += 1

                End While
            End If
            cFile.Close()
            FILOPEN = False
            GoTo OK_EXIT

        Catch ex As Exception
            ' The prefix names this function, so the caller's message shows which record type
            ' failed.
            Throw New Exception("J07021公FD12 " & ex.Message, ex)

        Finally
            If FILOPEN = True Then
                cFile.Close()
            End If
            If FOK = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If drJ IsNot Nothing Then
                drJ.Dispose()
            End If
        End Try

OK_EXIT:

        rc = True
        Return rc
    End Function
    ''' <summary>
    ''' Writes record type 13 lines with only three values, J0121 to J0123, making it the shortest
    ''' record of the six.
    ''' </summary>
    Public Function J07021公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rc As Boolean
        Dim drJ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim FILOPEN As Boolean = False
        Dim FOK As Boolean = False
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.J0121 As tb1_J0121"
        strSQL &= ",tb1.J0122 As tb1_J0122"
        strSQL &= ",tb1.J0123 As tb1_J0123"
        strSQL &= " from JISY0812公 As tb1 "
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        strSQL &= "   and   tb1.HCD=999 "

        rc = False
        Dim EncodeSjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFile As New System.IO.StreamWriter(pPATH, True, EncodeSjis)
        FILOPEN = True
        FOK = True
        Try

            OUTCNT = 0
            drJ = dbj.ExecuteSql2(strSQL)
            If drJ.HasRows = True Then
                While drJ.Read

                    Dim dt As Date = drJ("tb1_NENDO")
                    Dim wNENDO As String
                    wNENDO = DateTime.Parse(drJ("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String
                    wTCD = Val(drJ("tb1_TCD")).ToString("00")
                    Dim wHCD As String = "9"
                    ' Record code 13 gives keys such as "202107913" for year 2021 and TCD 7.
                    Dim wRRRR As String = "13"
                    strOUT = ""
                    strOUT &= wNENDO & wTCD & wHCD & wRRRR

                    strOUT &= "," & Val(drJ("tb1_J0121"))
                    strOUT &= "," & Val(drJ("tb1_J0122"))
                    strOUT &= "," & Val(drJ("tb1_J0123"))

                    ' Values 5, 0 and 2 with that key produce "202107913,5,0,2" before CNM_CUT,
                    ' which is four fields.
                    cFile.WriteLine(CNM_CUT(strOUT))

                    OUTCNT += 1

                End While
            End If
            cFile.Close()
            FILOPEN = False
            GoTo OK_EXIT

        Catch ex As Exception
            Throw New Exception("J07021公FD13 " & ex.Message, ex)

        Finally
            If FILOPEN = True Then
                cFile.Close()
            End If
            If FOK = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                ' Deletion needs FOK False and OUTCNT 0 together; otherwise the rows written are
                ' counted into JISCNT.
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If drJ IsNot Nothing Then
                drJ.Dispose()
            End If
        End Try

OK_EXIT:

        rc = True
        Return rc
    End Function


    ''' <summary>
    ''' Writes record type 14 lines with eight values, J0131 to J0133 and J0135 to J0139, one more
    ''' than types 10 to 12.
    ''' </summary>
    Public Function J07021公FD14(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rc As Boolean
        Dim drJ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim FILOPEN As Boolean = False
        Dim FOK As Boolean = False
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.J0131 As tb1_J0131"
        strSQL &= ",tb1.J0132 As tb1_J0132"
        strSQL &= ",tb1.J0133 As tb1_J0133"
        strSQL &= ",tb1.J0135 As tb1_J0135"
        strSQL &= ",tb1.J0136 As tb1_J0136"
        strSQL &= ",tb1.J0137 As tb1_J0137"
        strSQL &= ",tb1.J0138 As tb1_J0138"
        strSQL &= ",tb1.J0139 As tb1_J0139"
        strSQL &= " from JISY0812公 As tb1 "
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        strSQL &= "   and   tb1.HCD=999 "

        rc = False
        Dim EncodeSjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFile As New System.IO.StreamWriter(pPATH, True, EncodeSjis)
        FILOPEN = True
        FOK = True
        Try

            OUTCNT = 0
            drJ = dbj.ExecuteSql2(strSQL)
            If drJ.HasRows = True Then
                While drJ.Read

                    Dim dt As Date = drJ("tb1_NENDO")
                    Dim wNENDO As String
                    wNENDO = DateTime.Parse(drJ("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String
                    wTCD = Val(drJ("tb1_TCD")).ToString("00")
                    Dim wHCD As String = "9"
                    ' Record code 14 gives keys such as "202107914" for year 2021 and TCD 7.
                    Dim wRRRR As String = "14"
                    strOUT = ""
                    strOUT &= wNENDO & wTCD & wHCD & wRRRR

                    strOUT &= "," & Val(drJ("tb1_J0131"))
                    strOUT &= "," & Val(drJ("tb1_J0132"))
                    strOUT &= "," & Val(drJ("tb1_J0133"))

                    strOUT &= "," & Val(drJ("tb1_J0135"))
                    strOUT &= "," & Val(drJ("tb1_J0136"))
                    strOUT &= "," & Val(drJ("tb1_J0137"))

                    strOUT &= "," & Val(drJ("tb1_J0138"))
                    strOUT &= "," & Val(drJ("tb1_J0139"))

                    ' Each line has nine comma-separated fields: the key and eight values.
                    cFile.WriteLine(CNM_CUT(strOUT))

                    OUTCNT += 1

                End While
            End If
            cFile.Close()
            FILOPEN = False
            GoTo OK_EXIT

        Catch ex As Exception
            Throw New Exception("J07021公FD14 " & ex.Message, ex)

        Finally
            If FILOPEN = True Then
                ' Lines written before an exception are flushed here, so the file may hold a
                ' partial set for this record type.
                cFile.Close()
            End If
            If FOK = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If drJ IsNot Nothing Then
                drJ.Dispose()
            End If
        End Try

OK_EXIT:

        rc = True
        Return rc
    End Function

    ''' <summary>
    ''' Writes record type 15 lines with eight values, J0141 to J0143 and J0145 to J0149, in the
    ''' same layout as type 14.
    ''' </summary>
    Public Function J07021公FD15(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rc As Boolean
        Dim drJ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strOUT As String = ""
        Dim FILOPEN As Boolean = False
        Dim FOK As Boolean = False
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.J0141 As tb1_J0141"
        strSQL &= ",tb1.J0142 As tb1_J0142"
        strSQL &= ",tb1.J0143 As tb1_J0143"
        strSQL &= ",tb1.J0145 As tb1_J0145"
        strSQL &= ",tb1.J0146 As tb1_J0146"
        strSQL &= ",tb1.J0147 As tb1_J0147"
        strSQL &= ",tb1.J0148 As tb1_J0148"
        strSQL &= ",tb1.J0149 As tb1_J0149"
        strSQL &= " from JISY0812公 As tb1 "
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        strSQL &= "   and   tb1.HCD=999 "

        rc = False
        Dim EncodeSjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim cFile As New System.IO.StreamWriter(pPATH, True, EncodeSjis)
        FILOPEN = True
        FOK = True
        Try

            OUTCNT = 0
            drJ = dbj.ExecuteSql2(strSQL)
            If drJ.HasRows = True Then
                While drJ.Read

                    Dim dt As Date = drJ("tb1_NENDO")
                    Dim wNENDO As String
                    wNENDO = DateTime.Parse(drJ("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String
                    wTCD = Val(drJ("tb1_TCD")).ToString("00")
                    Dim wHCD As String = "9"
                    ' Record code 15 gives keys such as "202107915" for year 2021 and TCD 7.
                    Dim wRRRR As String = "15"
                    strOUT = ""
                    strOUT &= wNENDO & wTCD & wHCD & wRRRR

                    strOUT &= "," & Val(drJ("tb1_J0141"))
                    strOUT &= "," & Val(drJ("tb1_J0142"))
                    strOUT &= "," & Val(drJ("tb1_J0143"))

                    strOUT &= "," & Val(drJ("tb1_J0145"))
                    strOUT &= "," & Val(drJ("tb1_J0146"))
                    strOUT &= "," & Val(drJ("tb1_J0147"))

                    strOUT &= "," & Val(drJ("tb1_J0148"))
                    strOUT &= "," & Val(drJ("tb1_J0149"))

                    ' This appends to the same file as the earlier record types when the caller
                    ' passes the same path.
                    cFile.WriteLine(CNM_CUT(strOUT))

                    OUTCNT += 1

                End While
            End If
            cFile.Close()
            FILOPEN = False
            GoTo OK_EXIT

        Catch ex As Exception
            Throw New Exception("J07021公FD15 " & ex.Message, ex)

        Finally
            If FILOPEN = True Then
                cFile.Close()
            End If
            If FOK = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If drJ IsNot Nothing Then
                drJ.Dispose()
            End If
        End Try

OK_EXIT:

        ' Returning True only after the Finally block has run means JISCNT already includes this
        ' call's rows when the caller continues.
        rc = True
        Return rc
    End Function


End Class
