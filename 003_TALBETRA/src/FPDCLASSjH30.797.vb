' Reads the rows of JISY081公 that have HCD 999 for one year and one TCD, and appends them as
' comma-separated lines to a Shift_JIS text file. Each of the six methods reads a different group
' of J01xx columns and tags its lines with its own code, from 11 to 16. Every method builds its
' SQL, opens the writer in append mode, reads through dbj.ExecuteSql2, and writes one line per row
' through CNM_CUT. Each call resets OUTCNT to zero and then adds it to JISCNT in Finally, so
' JISCNT grows across calls while OUTCNT reflects only the latest method. Errors are rethrown with
' the method name in front of the message.
Imports TALBETRA.CmnModule.KLCmnModule

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 都道府県課目（J0101～09）
    ''' </summary>
    Public Function J07011公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rset stays Nothing until the query returns a reader, so Finally skips Dispose when
        ' ExecuteSql2 itself throws.
        Dim rset As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim wstr As String = ""
        Dim foutflg As Boolean = False
        ' xfout is True while the writer is open and not yet closed, and tells Finally whether it
        ' must still close it.
        Dim xfout As Boolean = False
        Dim writeF As System.IO.StreamWriter

        SqlStr = "select "
        SqlStr &= " tb1.NENDO As tb1_NENDO"
        SqlStr &= ",tb1.TCD As tb1_TCD"
        SqlStr &= ",tb1.J0101 As tb1_J0101"
        SqlStr &= ",tb1.J0102 As tb1_J0102"
        SqlStr &= ",tb1.J0103 As tb1_J0103"
        SqlStr &= ",tb1.J0105 As tb1_J0105"
        SqlStr &= ",tb1.J0106 As tb1_J0106"
        SqlStr &= ",tb1.J0108 As tb1_J0108"
        SqlStr &= ",tb1.J0109 As tb1_J0109"
        SqlStr &= " from JISY081公 As tb1 "
        ' The year is embedded as a quoted literal with each single quote doubled, so a value like
        ' O'X becomes 'O''X' and stays one string literal.
        SqlStr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the code text into a number before it is embedded: "13" gives 13, " 7" gives
        ' 7, and text with no leading digits gives 0.
        SqlStr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' Only rows with HCD 999 are read, and the output key marks them with the single digit 9.
        SqlStr &= "   and   tb1.HCD=999 "

        ' This value is replaced by the Return True at the end, so a failure reaches the caller as
        ' an exception and never as False.
        J07011公FD11 = False
        ' Code page 932 is Shift_JIS, so the lines are written in that encoding.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' True opens the file in append mode, so existing lines are kept and several methods can
        ' write to the same path in turn. This runs before Try, so a bad path throws unwrapped and
        ' leaves JISCNT unchanged.
        writeF = New System.IO.StreamWriter(pPATH, True, enc)
        foutflg = True
        xfout = True
        Try
            ' OUTCNT is reset here, so it counts only the lines written by this call.
            OUTCNT = 0
            rset = dbj.ExecuteSql2(SqlStr)
            If rset.HasRows Then
                Do While rset.Read
                    Dim DT_NENDO As Date = rset("tb1_NENDO")
                    ' The key starts with the four-digit year of NENDO, so 2018-04-01 gives 2018.
                    Dim HIKISU_NENDO As String = Date.Parse(rset("tb1_NENDO")).ToString("yyyy")
                    ' TCD is padded to at least two digits: 5 gives 05 and 13 stays 13, while a
                    ' three-digit value keeps all three digits.
                    Dim HIKISU_TCD As String = Val(rset("tb1_TCD")).ToString("00")
                    Dim HIKISU_HCD As String = "9"
                    Dim HIKISU_FD As String = "11"

                    wstr = ""
                    ' The key joins year, TCD, 9 and this method's code 11, so year 2018 with TCD
                    ' 13 gives 201813911.
                    wstr &= HIKISU_NENDO & HIKISU_TCD & HIKISU_HCD & HIKISU_FD
                    ' Values follow in select-list order, each passed through Val so it is written
                    ' as a plain number. J0104 and J0107 are not read, so seven values follow the
                    ' key.
                    wstr &= "," & Val(rset("tb1_J0101"))
                    wstr &= "," & Val(rset("tb1_J0102"))
                    wstr &= "," & Val(rset("tb1_J0103"))
                    wstr &= "," & Val(rset("tb1_J0105"))
                    wstr &= "," & Val(rset("tb1_J0106"))
                    wstr &= "," & Val(rset("tb1_J0108"))
                    wstr &= "," & Val(rset("tb1_J0109"))
                    ' CNM_CUT is applied to the whole line before it is written, and each row
                    ' gives exactly one line.
                    writeF.WriteLine(CNM_CUT(wstr))
                    OUTCNT += 1
                Loop
            End If
            ' Closing inside Try flushes the buffered text, so a write error is still caught and
            ' wrapped. Clearing xfout next stops Finally from closing the writer a second time.
            writeF.Close()
            xfout = False
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name in front of
            ' the message shows which column group failed.
            Throw New Exception("J07011公FD11 " & ex.Message, ex)
        Finally
            If xfout Then
                ' This runs only when an exception left the Try before the normal Close, so the
                ' file handle is still released.
                writeF.Close()
            End If
            If foutflg = False And OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates OUTCNT across calls, and after a mid-loop exception the lines
                ' already written are still counted.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not rset Is Nothing Then
                ' Disposing the reader here releases it whether the loop finished or was
                ' interrupted.
                rset.Dispose()
            End If
        End Try
        Return True
    End Function


    ''' <summary>
    ''' 都道府県課目（J0111～9）
    ''' </summary>
    Public Function J07011公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rset As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim wstr As String = ""
        Dim foutflg As Boolean = False
        Dim xfout As Boolean = False
        Dim writeF As System.IO.StreamWriter

        SqlStr = "select "
        SqlStr &= " tb1.NENDO As tb1_NENDO"
        SqlStr &= ",tb1.TCD As tb1_TCD"
        SqlStr &= ",tb1.J0111 As tb1_J0111"
        SqlStr &= ",tb1.J0112 As tb1_J0112"
        SqlStr &= ",tb1.J0113 As tb1_J0113"
        SqlStr &= ",tb1.J0115 As tb1_J0115"
        SqlStr &= ",tb1.J0116 As tb1_J0116"
        SqlStr &= ",tb1.J0118 As tb1_J0118"
        SqlStr &= ",tb1.J0119 As tb1_J0119"
        SqlStr &= " from JISY081公 As tb1 "
        SqlStr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SqlStr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SqlStr &= "   and   tb1.HCD=999 "

        J07011公FD12 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        writeF = New System.IO.StreamWriter(pPATH, True, enc)
        foutflg = True
        xfout = True
        Try
            OUTCNT = 0
            rset = dbj.ExecuteSql2(SqlStr)
            ' With no matching row the loop is skipped and OUTCNT stays 0, but opening the writer
            ' has still created the file if it did not exist.
            If rset.HasRows Then
                Do While rset.Read
                    ' NENDO is converted twice, to a Date here and by parsing its text on the next
                    ' line, and if either fails on any row the whole export stops with a wrapped
                    ' exception.
                    Dim DT_NENDO As Date = rset("tb1_NENDO")
                    Dim HIKISU_NENDO As String = Date.Parse(rset("tb1_NENDO")).ToString("yyyy")
                    Dim HIKISU_TCD As String = Val(rset("tb1_TCD")).ToString("00")
                    Dim HIKISU_HCD As String = "9"
                    ' Code 12 separates these lines from the other groups, so year 2018 with TCD 1
                    ' gives the key 201801912.
                    Dim HIKISU_FD As String = "12"

                    wstr = ""
                    wstr &= HIKISU_NENDO & HIKISU_TCD & HIKISU_HCD & HIKISU_FD
                    ' The seven values are J0111 to J0113, J0115, J0116, J0118 and J0119, with
                    ' J0114 and J0117 skipped just as positions 4 and 7 are skipped in the J010x
                    ' group.
                    wstr &= "," & Val(rset("tb1_J0111"))
                    wstr &= "," & Val(rset("tb1_J0112"))
                    wstr &= "," & Val(rset("tb1_J0113"))
                    wstr &= "," & Val(rset("tb1_J0115"))
                    wstr &= "," & Val(rset("tb1_J0116"))
                    wstr &= "," & Val(rset("tb1_J0118"))
                    wstr &= "," & Val(rset("tb1_J0119"))
                    writeF.WriteLine(CNM_CUT(wstr))
                    ' OUTCNT grows only after WriteLine returns, so a failure on a row leaves it
                    ' counting completed lines only.
                    OUTCNT += 1
                Loop
            End If
            writeF.Close()
            xfout = False
        Catch ex As Exception
            ' Because the message is prefixed again at each wrapping level, a caller that wraps
            ' too will show both names.
            Throw New Exception("J07011公FD12 " & ex.Message, ex)
        Finally
            If xfout Then
                writeF.Close()
            End If
            If foutflg = False And OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not rset Is Nothing Then
                rset.Dispose()
            End If
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 都道府県課目（J0121～3）
    ''' </summary>
    Public Function J07011公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rset As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim wstr As String = ""
        Dim foutflg As Boolean = False
        Dim xfout As Boolean = False
        Dim writeF As System.IO.StreamWriter

        SqlStr = "select "
        SqlStr &= " tb1.NENDO As tb1_NENDO"
        SqlStr &= ",tb1.TCD As tb1_TCD"
        ' Only three columns are read here, so each line is the key plus three numbers, for
        ' example 201813913,10,20,30.
        SqlStr &= ",tb1.J0121 As tb1_J0121"
        SqlStr &= ",tb1.J0122 As tb1_J0122"
        SqlStr &= ",tb1.J0123 As tb1_J0123"
        SqlStr &= " from JISY081公 As tb1 "
        SqlStr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SqlStr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SqlStr &= "   and   tb1.HCD=999 "

        J07011公FD13 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        writeF = New System.IO.StreamWriter(pPATH, True, enc)
        foutflg = True
        xfout = True
        Try
            OUTCNT = 0
            rset = dbj.ExecuteSql2(SqlStr)
            If rset.HasRows Then
                ' If the table holds several rows for the same year, TCD and HCD, each one gives
                ' its own line, and all of them carry the same key.
                Do While rset.Read
                    Dim DT_NENDO As Date = rset("tb1_NENDO")
                    Dim HIKISU_NENDO As String = Date.Parse(rset("tb1_NENDO")).ToString("yyyy")
                    Dim HIKISU_TCD As String = Val(rset("tb1_TCD")).ToString("00")
                    Dim HIKISU_HCD As String = "9"
                    Dim HIKISU_FD As String = "13"

                    wstr = ""
                    wstr &= HIKISU_NENDO & HIKISU_TCD & HIKISU_HCD & HIKISU_FD
                    wstr &= "," & Val(rset("tb1_J0121"))
                    wstr &= "," & Val(rset("tb1_J0122"))
                    wstr &= "," & Val(rset("tb1_J0123"))
                    writeF.WriteLine(CNM_CUT(wstr))
                    OUTCNT += 1
                Loop
            End If
            ' The writer must be closed before another method opens the same path, and the close
            ' here on success or in Finally on error makes sure of that.
            writeF.Close()
            xfout = False
        Catch ex As Exception
            Throw New Exception("J07011公FD13 " & ex.Message, ex)
        Finally
            If xfout Then
                writeF.Close()
            End If
            If foutflg = False And OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not rset Is Nothing Then
                rset.Dispose()
            End If
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 都道府県課目（J0131～9）
    ''' </summary>
    Public Function J07011公FD14(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rset As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim wstr As String = ""
        Dim foutflg As Boolean = False
        Dim xfout As Boolean = False
        Dim writeF As System.IO.StreamWriter

        SqlStr = "select "
        SqlStr &= " tb1.NENDO As tb1_NENDO"
        SqlStr &= ",tb1.TCD As tb1_TCD"
        ' This group reads nine columns in a row, J0131 to J0139, with no gaps.
        SqlStr &= ",tb1.J0131 As tb1_J0131"
        SqlStr &= ",tb1.J0132 As tb1_J0132"
        SqlStr &= ",tb1.J0133 As tb1_J0133"
        SqlStr &= ",tb1.J0134 As tb1_J0134"
        SqlStr &= ",tb1.J0135 As tb1_J0135"
        SqlStr &= ",tb1.J0136 As tb1_J0136"
        SqlStr &= ",tb1.J0137 As tb1_J0137"
        SqlStr &= ",tb1.J0138 As tb1_J0138"
        SqlStr &= ",tb1.J0139 As tb1_J0139"
        SqlStr &= " from JISY081公 As tb1 "
        SqlStr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SqlStr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SqlStr &= "   and   tb1.HCD=999 "

        J07011公FD14 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        writeF = New System.IO.StreamWriter(pPATH, True, enc)
        foutflg = True
        xfout = True
        Try
            OUTCNT = 0
            rset = dbj.ExecuteSql2(SqlStr)
            If rset.HasRows Then
                Do While rset.Read
                    Dim DT_NENDO As Date = rset("tb1_NENDO")
                    Dim HIKISU_NENDO As String = Date.Parse(rset("tb1_NENDO")).ToString("yyyy")
                    Dim HIKISU_TCD As String = Val(rset("tb1_TCD")).ToString("00")
                    Dim HIKISU_HCD As String = "9"
                    ' Code 14 ends the key, so year 2018 with TCD 27 gives 201827914.
                    Dim HIKISU_FD As String = "14"

                    wstr = ""
                    wstr &= HIKISU_NENDO & HIKISU_TCD & HIKISU_HCD & HIKISU_FD
                    wstr &= "," & Val(rset("tb1_J0131"))
                    wstr &= "," & Val(rset("tb1_J0132"))
                    wstr &= "," & Val(rset("tb1_J0133"))
                    wstr &= "," & Val(rset("tb1_J0134"))
                    wstr &= "," & Val(rset("tb1_J0135"))
                    wstr &= "," & Val(rset("tb1_J0136"))
                    wstr &= "," & Val(rset("tb1_J0137"))
                    wstr &= "," & Val(rset("tb1_J0138"))
                    wstr &= "," & Val(rset("tb1_J0139"))
                    ' A line here has ten comma-separated fields: the key and then the nine values
                    ' in column order.
                    writeF.WriteLine(CNM_CUT(wstr))
                    OUTCNT += 1
                Loop
            End If
            writeF.Close()
            xfout = False
        Catch ex As Exception
            Throw New Exception("J07011公FD14 " & ex.Message, ex)
        Finally
            If xfout Then
                writeF.Close()
            End If
            If foutflg = False And OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not rset Is Nothing Then
                rset.Dispose()
            End If
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 都道府県課目（J0141～9）
    ''' </summary>
    Public Function J07011公FD15(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rset As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim wstr As String = ""
        Dim foutflg As Boolean = False
        Dim xfout As Boolean = False
        Dim writeF As System.IO.StreamWriter

        SqlStr = "select "
        SqlStr &= " tb1.NENDO As tb1_NENDO"
        SqlStr &= ",tb1.TCD As tb1_TCD"
        ' The nine columns J0141 to J0149 follow the same unbroken pattern as the J013x group.
        SqlStr &= ",tb1.J0141 As tb1_J0141"
        SqlStr &= ",tb1.J0142 As tb1_J0142"
        SqlStr &= ",tb1.J0143 As tb1_J0143"
        SqlStr &= ",tb1.J0144 As tb1_J0144"
        SqlStr &= ",tb1.J0145 As tb1_J0145"
        SqlStr &= ",tb1.J0146 As tb1_J0146"
        SqlStr &= ",tb1.J0147 As tb1_J0147"
        SqlStr &= ",tb1.J0148 As tb1_J0148"
        SqlStr &= ",tb1.J0149 As tb1_J0149"
        SqlStr &= " from JISY081公 As tb1 "
        SqlStr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SqlStr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SqlStr &= "   and   tb1.HCD=999 "

        J07011公FD15 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        writeF = New System.IO.StreamWriter(pPATH, True, enc)
        foutflg = True
        xfout = True
        Try
            OUTCNT = 0
            rset = dbj.ExecuteSql2(SqlStr)
            If rset.HasRows Then
                Do While rset.Read
                    Dim DT_NENDO As Date = rset("tb1_NENDO")
                    Dim HIKISU_NENDO As String = Date.Parse(rset("tb1_NENDO")).ToString("yyyy")
                    Dim HIKISU_TCD As String = Val(rset("tb1_TCD")).ToString("00")
                    Dim HIKISU_HCD As String = "9"
                    ' Code 15 sets these lines apart, so year 2018 with TCD 40 gives 201840915.
                    Dim HIKISU_FD As String = "15"

                    wstr = ""
                    wstr &= HIKISU_NENDO & HIKISU_TCD & HIKISU_HCD & HIKISU_FD
                    wstr &= "," & Val(rset("tb1_J0141"))
                    wstr &= "," & Val(rset("tb1_J0142"))
                    wstr &= "," & Val(rset("tb1_J0143"))
                    wstr &= "," & Val(rset("tb1_J0144"))
                    wstr &= "," & Val(rset("tb1_J0145"))
                    wstr &= "," & Val(rset("tb1_J0146"))
                    wstr &= "," & Val(rset("tb1_J0147"))
                    wstr &= "," & Val(rset("tb1_J0148"))
                    wstr &= "," & Val(rset("tb1_J0149"))
                    writeF.WriteLine(CNM_CUT(wstr))
                    ' Each row adds one to OUTCNT, so two matching rows make OUTCNT 2 and raise
                    ' JISCNT by 2 in Finally.
                    OUTCNT += 1
                Loop
            End If
            writeF.Close()
            xfout = False
        Catch ex As Exception
            Throw New Exception("J07011公FD15 " & ex.Message, ex)
        Finally
            If xfout Then
                writeF.Close()
            End If
            If foutflg = False And OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not rset Is Nothing Then
                rset.Dispose()
            End If
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 都道府県課目（J0151～2）
    ''' </summary>
    Public Function J07011公FD16(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rset As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim wstr As String = ""
        Dim foutflg As Boolean = False
        Dim xfout As Boolean = False
        Dim writeF As System.IO.StreamWriter

        SqlStr = "select "
        SqlStr &= " tb1.NENDO As tb1_NENDO"
        SqlStr &= ",tb1.TCD As tb1_TCD"
        ' Only J0151 and J0152 are read, which makes this the shortest line format of the six.
        SqlStr &= ",tb1.J0151 As tb1_J0151"
        SqlStr &= ",tb1.J0152 As tb1_J0152"
        SqlStr &= " from JISY081公 As tb1 "
        SqlStr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SqlStr &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SqlStr &= "   and   tb1.HCD=999 "

        J07011公FD16 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        writeF = New System.IO.StreamWriter(pPATH, True, enc)
        foutflg = True
        xfout = True
        Try
            OUTCNT = 0
            rset = dbj.ExecuteSql2(SqlStr)
            If rset.HasRows Then
                Do While rset.Read
                    Dim DT_NENDO As Date = rset("tb1_NENDO")
                    Dim HIKISU_NENDO As String = Date.Parse(rset("tb1_NENDO")).ToString("yyyy")
                    Dim HIKISU_TCD As String = Val(rset("tb1_TCD")).ToString("00")
                    Dim HIKISU_HCD As String = "9"
                    ' Code 16 is the last group code, so year 2018 with TCD 13 gives 201813916.
                    Dim HIKISU_FD As String = "16"

                    wstr = ""
                    wstr &= HIKISU_NENDO & HIKISU_TCD & HIKISU_HCD & HIKISU_FD
                    wstr &= "," & Val(rset("tb1_J0151"))
                    wstr &= "," & Val(rset("tb1_J0152"))
                    ' A finished line has the form key,value,value, for example 201813916,0,250.
                    writeF.WriteLine(CNM_CUT(wstr))
                    OUTCNT += 1
                Loop
            End If
            writeF.Close()
            xfout = False
        Catch ex As Exception
            Throw New Exception("J07011公FD16 " & ex.Message, ex)
        Finally
            If xfout Then
                writeF.Close()
            End If
            If foutflg = False And OUTCNT = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not rset Is Nothing Then
                rset.Dispose()
            End If
        End Try
        ' Reaching this line means the query ran and every row was written, because every failure
        ' is rethrown from Catch.
        Return True
    End Function
End Class
