' Exports summary rows from the JISY082公 table to comma-separated text, with one method per record
' kind from 08 to 13. Each method selects the rows for one NENDO and one TCD where HCD is 999. It
' then appends one line per row to the file at pPATH in code page 932 (Shift_JIS) and counts what
' it wrote. Each line starts with a key made of the NENDO year, a two-digit TCD, a fixed 9 and the
' kind code, followed by the method's own group of columns. Each method resets the shared counter
' OUTCNT at its start and, in the shown flow, adds it to the running total JISCNT at its end.
' Because the file is opened for appending, several methods can write to the same path one after
' another.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Reads the J007x group with suffixes 1, 2, 3, 5, 6, 8 and 9 (4 and 7 are not selected) and
    ''' tags each line with kind 08. Returns True when the export finishes. Any failure inside the
    ''' Try is rethrown with the method name in front, so no value is returned in that case.
    ''' </summary>
    Public Function J07015公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim iSQL As String = ""
        Dim FileOpen As Boolean = False
        Dim FileOpen_C As Boolean = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.J0071 As tb1_J0071"
        SQL += ",tb1.J0072 As tb1_J0072"
        SQL += ",tb1.J0073 As tb1_J0073"
        SQL += ",tb1.J0075 As tb1_J0075"
        SQL += ",tb1.J0076 As tb1_J0076"
        SQL += ",tb1.J0078 As tb1_J0078"
        SQL += ",tb1.J0079 As tb1_J0079"
        SQL += " from JISY082公 As tb1 "
        ' The year is compared as a quoted string with any single quotes doubled, so it stays one
        ' literal. The TCD goes through Val, which keeps only the leading number: "13" gives 13,
        ' and text with no leading digits gives 0.
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and " & "  tb1.HCD=999 "

        J07015公FD08 = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened before the Try in append mode, so existing content is kept and a missing file is
        ' created. An error while opening it escapes without the method-name prefix.
        Dim sw As New System.IO.StreamWriter(pPATH, True, sjis)
        FileOpen = True
        FileOpen_C = True
        Try
            ' Reset here so OUTCNT counts only this call's lines, which the Finally then adds to
            ' JISCNT.
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            ' With no rows the loop is skipped, nothing is written and OUTCNT stays 0.
            If dr.HasRows Then
                Do While dr.Read
                    Dim XX As Date = dr.Item("tb1_NENDO")
                    ' NENDO is read as a date and only its four-digit year goes into the key.
                    Dim D_NENDO As String = DateTime.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")
                    ' Val makes the TCD numeric and the format pads it to at least two digits, so
                    ' 7 becomes "07". A TCD of 100 or more gives three digits and lengthens the
                    ' key.
                    Dim D_TCD As String = Val(dr.Item("tb1_TCD")).ToString("00")
                    Dim D_HCD As String = "9"
                    Dim D_KBN As String = "08"

                    ' Key example: a NENDO in year yyyy with TCD 7 gives yyyy followed by "07",
                    ' "9" and "08", which is nine characters with no separators.
                    iSQL = ""
                    iSQL += D_NENDO
                    iSQL += D_TCD
                    iSQL += D_HCD
                    iSQL += D_KBN

                    ' Each value passes through Val, so it is written as a bare number. A stored
                    ' 12 appends ",12", and the seven values follow the key in the order selected.
                    iSQL += "," & Val(dr.Item("tb1_J0071"))
                    iSQL += "," & Val(dr.Item("tb1_J0072"))
                    iSQL += "," & Val(dr.Item("tb1_J0073"))
                    iSQL += "," & Val(dr.Item("tb1_J0075"))
                    iSQL += "," & Val(dr.Item("tb1_J0076"))
                    iSQL += "," & Val(dr.Item("tb1_J0078"))
                    iSQL += "," & Val(dr.Item("tb1_J0079"))
                    ' The finished line goes through CNM_CUT before it is written, and only then
                    ' is the row counted.
                    sw.WriteLine(CNM_CUT(iSQL))
                    OUTCNT += 1
                Loop
            End If

            ' Closing here flushes the buffered lines. Clearing FileOpen tells the Finally not to
            ' close the writer a second time.
            sw.Close()
            FileOpen = False
        Catch ex As Exception
            ' Keeps the original error as the inner exception and prefixes the method name, so the
            ' caller can tell which kind failed.
            Throw New Exception("J07015公FD08 " & ex.Message, ex)
        Finally
            ' After an error inside the loop the writer is still open, and closing it here keeps
            ' the lines already appended.
            If FileOpen = True Then
                sw.Close()
            End If
            ' When this condition does not hold, the lines written by this call are added to the
            ' running total JISCNT.
            If FileOpen_C = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            ' dr stays Nothing if ExecuteSql2 throws, hence the check before disposing.
            If Not dr Is Nothing Then dr.Dispose()
        End Try
        ' Reached only when no exception escaped, so True means the whole result set was written.
        J07015公FD08 = True
    End Function
    ''' <summary>
    ''' Same flow as J07015公FD08, but it reads the J008x group with the same suffixes and tags each
    ''' line with kind 09.
    ''' </summary>
    Public Function J07015公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim iSQL As String = ""
        Dim FileOpen As Boolean = False
        Dim FileOpen_C As Boolean = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.J0081 As tb1_J0081"
        SQL += ",tb1.J0082 As tb1_J0082"
        SQL += ",tb1.J0083 As tb1_J0083"
        SQL += ",tb1.J0085 As tb1_J0085"
        SQL += ",tb1.J0086 As tb1_J0086"
        SQL += ",tb1.J0088 As tb1_J0088"
        SQL += ",tb1.J0089 As tb1_J0089"
        SQL += " from JISY082公 As tb1 "
        ' The filter is identical to the other kinds, so for the same inputs each method exports
        ' the same rows, just with a different column group.
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and " & "  tb1.HCD=999 "

        J07015公FD09 = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, sjis)
        FileOpen = True
        FileOpen_C = True
        Try
            ' OUTCNT is shared with the other kinds, so it must be reset before counting.
            ' Otherwise one call's lines would be added to JISCNT again by the next call.
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows Then
                Do While dr.Read
                    Dim XX As Date = dr.Item("tb1_NENDO")
                    Dim D_NENDO As String = DateTime.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")
                    Dim D_TCD As String = Val(dr.Item("tb1_TCD")).ToString("00")
                    Dim D_HCD As String = "9"
                    ' For a given row, kind 09 is the only part of the key that differs from the
                    ' lines the other methods write.
                    Dim D_KBN As String = "09"

                    iSQL = ""
                    iSQL += D_NENDO
                    iSQL += D_TCD
                    iSQL += D_HCD
                    iSQL += D_KBN

                    iSQL += "," & Val(dr.Item("tb1_J0081"))
                    iSQL += "," & Val(dr.Item("tb1_J0082"))
                    iSQL += "," & Val(dr.Item("tb1_J0083"))
                    iSQL += "," & Val(dr.Item("tb1_J0085"))
                    iSQL += "," & Val(dr.Item("tb1_J0086"))
                    iSQL += "," & Val(dr.Item("tb1_J0088"))
                    iSQL += "," & Val(dr.Item("tb1_J0089"))
                    ' One line per row, so OUTCNT equals the number of rows read.
                    sw.WriteLine(CNM_CUT(iSQL))
                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            FileOpen = False
        Catch ex As Exception
            Throw New Exception("J07015公FD09 " & ex.Message, ex)
        Finally
            If FileOpen = True Then
                sw.Close()
            End If
            If FileOpen_C = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' With 3 rows, OUTCNT is 3 here and JISCNT grows by 3.
                JISCNT += OUTCNT
            End If
            If Not dr Is Nothing Then dr.Dispose()
        End Try
        J07015公FD09 = True
    End Function
    ''' <summary>
    ''' Same flow again, reading the J009x group and tagging each line with kind 10.
    ''' </summary>
    Public Function J07015公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim iSQL As String = ""
        Dim FileOpen As Boolean = False
        Dim FileOpen_C As Boolean = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.J0091 As tb1_J0091"
        SQL += ",tb1.J0092 As tb1_J0092"
        SQL += ",tb1.J0093 As tb1_J0093"
        SQL += ",tb1.J0095 As tb1_J0095"
        SQL += ",tb1.J0096 As tb1_J0096"
        SQL += ",tb1.J0098 As tb1_J0098"
        SQL += ",tb1.J0099 As tb1_J0099"
        SQL += " from JISY082公 As tb1 "
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and " & "  tb1.HCD=999 "

        J07015公FD10 = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Appending means that when callers pass the same path, this kind's lines follow the lines
        ' already in the file.
        Dim sw As New System.IO.StreamWriter(pPATH, True, sjis)
        FileOpen = True
        FileOpen_C = True
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows Then
                Do While dr.Read
                    Dim XX As Date = dr.Item("tb1_NENDO")
                    Dim D_NENDO As String = DateTime.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")
                    Dim D_TCD As String = Val(dr.Item("tb1_TCD")).ToString("00")
                    Dim D_HCD As String = "9"
                    ' Example key for year yyyy and TCD 13: yyyy followed by "13", "9" and "10".
                    Dim D_KBN As String = "10"

                    iSQL = ""
                    iSQL += D_NENDO
                    iSQL += D_TCD
                    iSQL += D_HCD
                    iSQL += D_KBN

                    iSQL += "," & Val(dr.Item("tb1_J0091"))
                    iSQL += "," & Val(dr.Item("tb1_J0092"))
                    iSQL += "," & Val(dr.Item("tb1_J0093"))
                    iSQL += "," & Val(dr.Item("tb1_J0095"))
                    iSQL += "," & Val(dr.Item("tb1_J0096"))
                    iSQL += "," & Val(dr.Item("tb1_J0098"))
                    iSQL += "," & Val(dr.Item("tb1_J0099"))
                    sw.WriteLine(CNM_CUT(iSQL))
                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            FileOpen = False
        Catch ex As Exception
            ' The message starts with this method's name, so a failure here can be told apart from
            ' the same failure in the other kinds.
            Throw New Exception("J07015公FD10 " & ex.Message, ex)
        Finally
            If FileOpen = True Then
                sw.Close()
            End If
            If FileOpen_C = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is only ever increased here, so across a run it sums the lines written by
                ' all kinds that succeeded.
                JISCNT += OUTCNT
            End If
            If Not dr Is Nothing Then dr.Dispose()
        End Try
        J07015公FD10 = True
    End Function
    ''' <summary>
    ''' Same flow, reading the J010x group and tagging each line with kind 11.
    ''' </summary>
    Public Function J07015公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim iSQL As String = ""
        Dim FileOpen As Boolean = False
        Dim FileOpen_C As Boolean = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.J0101 As tb1_J0101"
        SQL += ",tb1.J0102 As tb1_J0102"
        SQL += ",tb1.J0103 As tb1_J0103"
        SQL += ",tb1.J0105 As tb1_J0105"
        SQL += ",tb1.J0106 As tb1_J0106"
        SQL += ",tb1.J0108 As tb1_J0108"
        SQL += ",tb1.J0109 As tb1_J0109"
        SQL += " from JISY082公 As tb1 "
        ' A blank or non-numeric TCD argument turns into 0 through Val, so the query then looks
        ' for TCD 0.
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and " & "  tb1.HCD=999 "

        J07015公FD11 = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, sjis)
        FileOpen = True
        FileOpen_C = True
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows Then
                Do While dr.Read
                    Dim XX As Date = dr.Item("tb1_NENDO")
                    Dim D_NENDO As String = DateTime.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")
                    ' The key uses the TCD as stored in the row, not the argument, although the
                    ' filter makes the two match.
                    Dim D_TCD As String = Val(dr.Item("tb1_TCD")).ToString("00")
                    Dim D_HCD As String = "9"
                    Dim D_KBN As String = "11"

                    iSQL = ""
                    iSQL += D_NENDO
                    iSQL += D_TCD
                    iSQL += D_HCD
                    iSQL += D_KBN

                    iSQL += "," & Val(dr.Item("tb1_J0101"))
                    iSQL += "," & Val(dr.Item("tb1_J0102"))
                    iSQL += "," & Val(dr.Item("tb1_J0103"))
                    iSQL += "," & Val(dr.Item("tb1_J0105"))
                    iSQL += "," & Val(dr.Item("tb1_J0106"))
                    iSQL += "," & Val(dr.Item("tb1_J0108"))
                    iSQL += "," & Val(dr.Item("tb1_J0109"))
                    ' Each line holds the key plus seven values, eight comma-separated fields in
                    ' all.
                    sw.WriteLine(CNM_CUT(iSQL))
                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            FileOpen = False
        Catch ex As Exception
            Throw New Exception("J07015公FD11 " & ex.Message, ex)
        Finally
            ' This is only true when the loop failed before the normal close.
            If FileOpen = True Then
                sw.Close()
            End If
            If FileOpen_C = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If Not dr Is Nothing Then dr.Dispose()
        End Try
        J07015公FD11 = True
    End Function
    ''' <summary>
    ''' Same flow, reading the J011x group and tagging each line with kind 12.
    ''' </summary>
    Public Function J07015公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim iSQL As String = ""
        Dim FileOpen As Boolean = False
        Dim FileOpen_C As Boolean = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.J0111 As tb1_J0111"
        SQL += ",tb1.J0112 As tb1_J0112"
        SQL += ",tb1.J0113 As tb1_J0113"
        SQL += ",tb1.J0115 As tb1_J0115"
        SQL += ",tb1.J0116 As tb1_J0116"
        SQL += ",tb1.J0118 As tb1_J0118"
        SQL += ",tb1.J0119 As tb1_J0119"
        SQL += " from JISY082公 As tb1 "
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and " & "  tb1.HCD=999 "

        J07015公FD12 = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, sjis)
        FileOpen = True
        FileOpen_C = True
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows Then
                Do While dr.Read
                    Dim XX As Date = dr.Item("tb1_NENDO")
                    Dim D_NENDO As String = DateTime.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")
                    Dim D_TCD As String = Val(dr.Item("tb1_TCD")).ToString("00")
                    Dim D_HCD As String = "9"
                    ' Kind 12 follows the same pattern as the earlier kinds: each kind n reads
                    ' columns J0(n-1)x, so kind 12 reads J011x.
                    Dim D_KBN As String = "12"

                    iSQL = ""
                    iSQL += D_NENDO
                    iSQL += D_TCD
                    iSQL += D_HCD
                    iSQL += D_KBN

                    iSQL += "," & Val(dr.Item("tb1_J0111"))
                    iSQL += "," & Val(dr.Item("tb1_J0112"))
                    iSQL += "," & Val(dr.Item("tb1_J0113"))
                    iSQL += "," & Val(dr.Item("tb1_J0115"))
                    iSQL += "," & Val(dr.Item("tb1_J0116"))
                    iSQL += "," & Val(dr.Item("tb1_J0118"))
                    iSQL += "," & Val(dr.Item("tb1_J0119"))
                    ' A failure on any row ends the export, leaving the earlier rows of this call
                    ' in the file.
                    sw.WriteLine(CNM_CUT(iSQL))
                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            FileOpen = False
        Catch ex As Exception
            Throw New Exception("J07015公FD12 " & ex.Message, ex)
        Finally
            If FileOpen = True Then
                sw.Close()
            End If
            If FileOpen_C = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If Not dr Is Nothing Then dr.Dispose()
        End Try
        J07015公FD12 = True
    End Function
    ''' <summary>
    ''' Unlike the other kinds, this one reads only J0121 and J0122, so each kind 13 line has the
    ''' key followed by two values.
    ''' </summary>
    Public Function J07015公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim iSQL As String = ""
        Dim FileOpen As Boolean = False
        Dim FileOpen_C As Boolean = False

        SQL = "select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.TCD As tb1_TCD"
        SQL += ",tb1.J0121 As tb1_J0121"
        SQL += ",tb1.J0122 As tb1_J0122"
        SQL += " from JISY082公 As tb1 "
        SQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and " & "  tb1.HCD=999 "

        J07015公FD13 = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, sjis)
        FileOpen = True
        FileOpen_C = True
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows Then
                Do While dr.Read
                    Dim XX As Date = dr.Item("tb1_NENDO")
                    Dim D_NENDO As String = DateTime.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")
                    Dim D_TCD As String = Val(dr.Item("tb1_TCD")).ToString("00")
                    Dim D_HCD As String = "9"
                    ' For year yyyy and TCD 7, values 5 and 0 produce yyyy followed by "07", "9",
                    ' "13" and then ",5,0".
                    Dim D_KBN As String = "13"

                    iSQL = ""
                    iSQL += D_NENDO
                    iSQL += D_TCD
                    iSQL += D_HCD
                    iSQL += D_KBN

                    iSQL += "," & Val(dr.Item("tb1_J0121"))
                    iSQL += "," & Val(dr.Item("tb1_J0122"))
                    sw.WriteLine(CNM_CUT(iSQL))
                    ' OUTCNT is incremented the same way as in the other kinds, so the count per
                    ' call is still one per row.
                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            FileOpen = False
        Catch ex As Exception
            Throw New Exception("J07015公FD13 " & ex.Message, ex)
        Finally
            If FileOpen = True Then
                sw.Close()
            End If
            If FileOpen_C = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' Same accumulation as the other kinds, so a caller running all six methods sees
                ' their combined line count in JISCNT.
                JISCNT += OUTCNT
            End If
            If Not dr Is Nothing Then dr.Dispose()
        End Try
        ' As in the other methods, False is replaced only after the Finally has completed without
        ' an exception.
        J07015公FD13 = True
    End Function

End Class
