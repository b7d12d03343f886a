' Export routines that each run one query against JISY10公 or JISY10A公 for a NENDO and TCD with HCD
' 999, and write each row as one comma-separated Shift_JIS line to pPATH. Each line begins with a
' key built from the year of NENDO, TCD as two digits, a literal 9 and a tag fixed per method. The
' methods ending in FD01 create or truncate the file and delete it if nothing was written, while
' the others append and keep it, so an FD01 call starts a file that later calls extend. All share
' the fields OUTCNT and JISCNT.
Imports System.IO     '2019/08/15

Partial Public Class FPDCLASSjH30

    Public Function J09003公FD05(ByVal pPATH As String,
                                ByVal pﾈﾝﾄﾞ As String,
                                ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim dataWk As String = ""

        ' blnOPENED tells the Finally block whether the writer still needs closing. blnDataEnd,
        ' when True, keeps the output file even when this call wrote no rows.
        Dim blnOPENED As Boolean = False        '2019/08/15
        Dim blnDataEnd As Boolean = False       '2019/08/15

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0511 As tb1_J0511"
        SQLSTR = SQLSTR & ",tb1.J0521 As tb1_J0521"
        SQLSTR = SQLSTR & ",tb1.J0531 As tb1_J0531"
        SQLSTR = SQLSTR & ",tb1.J0532 As tb1_J0532"
        SQLSTR = SQLSTR & ",tb1.J0533 As tb1_J0533"
        SQLSTR = SQLSTR & " from JISY10公 As tb1 "
        ' NENDO is quoted with its single quotes doubled so it stays inside the string literal.
        ' TCD passes through Val, so only a number reaches the query: "13" gives 13 and
        ' non-numeric text gives 0.
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                                     "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                                     "   and   tb1.HCD=999" &
                                     "   and   tb1.DIV=02 "

        ' The function returns True only when it finishes normally. Any failure leaves through the
        ' rethrow in the Catch block, so callers see an exception rather than False.
        J09003公FD05 = False

        ' Code page 932 is Shift_JIS, so every line is written in that encoding.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The second argument True opens the file for appending and does not truncate it.
        Dim writer As New StreamWriter(pPATH, True, enc)    '2019/08/15

        blnOPENED = True
        ' Setting this flag makes the Finally block keep the file and add OUTCNT to JISCNT even
        ' when no row matched.
        blnDataEnd = True

        Try
            ' OUTCNT is a class field shared by every method here. Resetting it at the start of
            ' each call makes it count only this call's rows before it is added to JISCNT.
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLSTR)
            If RS.HasRows Then
                ' Loops while Read returns True, so each row is handled once and the loop stops at
                ' the end of the result set.
                Do Until RS.Read <> True
                    Dim dtNENDO As Date = CDate(RS("tb1_NENDO"))
                    ' NENDO is parsed as a date and only its four-digit year is kept, so a NENDO
                    ' of 2018/04/01 gives "2018".
                    Dim CC As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    ' TCD goes through Val and is zero-padded to two digits, so 7 becomes "07"
                    ' while 13 stays "13".
                    Dim LA As String = (Val(RS("tb1_TCD"))).ToString("00")
                    Dim delimitedKeyItem As String = "9"
                    Dim DV As String = "05"     '2019/08/07

                    dataWk = ""
                    ' Builds the leading key from the year, the prefecture digits, "9" and the
                    ' tag. For year 2018, TCD 13 and tag 05 the key is "201813905".
                    dataWk = dataWk & CC & LA & delimitedKeyItem & DV
                    ' Numeric columns go through Val before they are appended, so a value such as
                    ' "12.0" is written as 12.
                    dataWk = dataWk & "," & Val(RS("tb1_J0511"))
                    dataWk = dataWk & "," & Val(RS("tb1_J0521"))
                    dataWk = dataWk & "," & Val(RS("tb1_J0531"))
                    ' J0532 is appended as read, without Val, so its text reaches the file
                    ' unchanged.
                    dataWk = dataWk & "," & RS("tb1_J0532")
                    dataWk = dataWk & "," & Val(RS("tb1_J0533"))

                    ' CNM_CUT is applied to the finished line before it is written, and this
                    ' happens once per row.
                    writer.WriteLine(CNM_CUT(dataWk))         '2019/08/15

                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' The normal path closes the writer itself and then clears blnOPENED so the Finally
            ' block does not close it a second time.
            writer.Close()
            blnOPENED = False
        Catch ex As Exception
            ' Wraps the error with the method name in front of the message and keeps the original
            ' as the inner exception.
            Throw New Exception("J09003公FD05 " & ex.Message, ex)
        Finally
            ' blnOPENED is still True only when an exception came before the normal close, so the
            ' file is still closed on that path.
            If blnOPENED = True Then
                writer.Close()
            End If
            ' The file is deleted only when blnDataEnd is False and no row was written. In this
            ' method blnDataEnd is True, so the Else branch always runs.
            If blnDataEnd = False And OUTCNT = 0 Then
                If File.Exists(pPATH) Then File.Delete(pPATH)
            Else
                ' Adds this call's row count to JISCNT, the total carried across calls.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        J09003公FD05 = True
    End Function

    Public Function J09004公FD01(ByVal pPATH As String,
                                ByVal pﾈﾝﾄﾞ As String,
                                ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim dataWk As String = ""

        Dim blnOPENED As Boolean = False        '2019/08/15
        ' This flag is never set to True in this method, so a call that writes no rows removes the
        ' file it created.
        Dim blnDataEnd As Boolean = False       '2019/08/15

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0211 As tb1_J0211"
        SQLSTR = SQLSTR & ",tb1.J0221 As tb1_J0221"
        SQLSTR = SQLSTR & ",tb1.J0231 As tb1_J0231"
        SQLSTR = SQLSTR & ",tb1.J0232 As tb1_J0232"
        SQLSTR = SQLSTR & ",tb1.J0233 As tb1_J0233"
        SQLSTR = SQLSTR & " from JISY10公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                                     "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                                     "   and   tb1.HCD=999" &
                                     "   and   tb1.DIV=03 "

        J09004公FD01 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' False truncates or creates the file, so any earlier content at pPATH is discarded.
        Dim writer As New StreamWriter(pPATH, False, enc)    '2019/08/15

        blnOPENED = True

        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLSTR)
            If RS.HasRows Then
                Do Until RS.Read <> True
                    Dim dtNENDO As Date = CDate(RS("tb1_NENDO"))
                    Dim CC As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim LA As String = (Val(RS("tb1_TCD"))).ToString("00")
                    Dim delimitedKeyItem As String = "9"
                    ' The tag 01 marks lines taken from the J02 columns.
                    Dim DV As String = "01"     '2019/08/07

                    dataWk = ""
                    dataWk = dataWk & CC & LA & delimitedKeyItem & DV
                    dataWk = dataWk & "," & Val(RS("tb1_J0211"))
                    dataWk = dataWk & "," & Val(RS("tb1_J0221"))
                    dataWk = dataWk & "," & Val(RS("tb1_J0231"))
                    dataWk = dataWk & "," & RS("tb1_J0232")
                    dataWk = dataWk & "," & Val(RS("tb1_J0233"))

                    writer.WriteLine(CNM_CUT(dataWk))         '2019/08/15

                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            blnOPENED = False
        Catch ex As Exception
            Throw New Exception("J09004公FD01 " & ex.Message, ex)
        Finally
            If blnOPENED = True Then
                writer.Close()
            End If
            ' With blnDataEnd False, zero rows means the empty file just created is deleted, and
            ' JISCNT is left unchanged.
            If blnDataEnd = False And OUTCNT = 0 Then
                If File.Exists(pPATH) Then File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        J09004公FD01 = True
    End Function

    Public Function J09004公FD02(ByVal pPATH As String,
                                ByVal pﾈﾝﾄﾞ As String,
                                ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim dataWk As String = ""

        Dim blnOPENED As Boolean = False        '2019/08/15
        Dim blnDataEnd As Boolean = False       '2019/08/15

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0311 As tb1_J0311"
        SQLSTR = SQLSTR & ",tb1.J0321 As tb1_J0321"
        SQLSTR = SQLSTR & ",tb1.J0331 As tb1_J0331"
        SQLSTR = SQLSTR & ",tb1.J0332 As tb1_J0332"
        SQLSTR = SQLSTR & ",tb1.J0333 As tb1_J0333"
        SQLSTR = SQLSTR & " from JISY10公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                                     "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                                     "   and   tb1.HCD=999" &
                                     "   and   tb1.DIV=03 "

        J09004公FD02 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer As New StreamWriter(pPATH, True, enc)    '2019/08/15

        blnOPENED = True
        ' Keeps the file even when no rows match, so an append that finds nothing leaves the
        ' earlier lines intact.
        blnDataEnd = True

        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLSTR)
            If RS.HasRows Then
                Do Until RS.Read <> True
                    Dim dtNENDO As Date = CDate(RS("tb1_NENDO"))
                    Dim CC As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim LA As String = (Val(RS("tb1_TCD"))).ToString("00")
                    Dim delimitedKeyItem As String = "9"
                    ' The tag 02 marks lines taken from the J03 columns.
                    Dim DV As String = "02"     '2019/08/07

                    dataWk = ""
                    dataWk = dataWk & CC & LA & delimitedKeyItem & DV
                    dataWk = dataWk & "," & Val(RS("tb1_J0311"))
                    dataWk = dataWk & "," & Val(RS("tb1_J0321"))
                    dataWk = dataWk & "," & Val(RS("tb1_J0331"))
                    dataWk = dataWk & "," & RS("tb1_J0332")
                    dataWk = dataWk & "," & Val(RS("tb1_J0333"))

                    writer.WriteLine(CNM_CUT(dataWk))         '2019/08/15

                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            blnOPENED = False
        Catch ex As Exception
            Throw New Exception("J09004公FD02 " & ex.Message, ex)
        Finally
            If blnOPENED = True Then
                writer.Close()
            End If
            If blnDataEnd = False And OUTCNT = 0 Then
                If File.Exists(pPATH) Then File.Delete(pPATH)
            Else
                ' Even after the appended file is closed, JISCNT grows by this call's rows.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        J09004公FD02 = True
    End Function

    Public Function J09004公FD03(ByVal pPATH As String,
                                ByVal pﾈﾝﾄﾞ As String,
                                ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim dataWk As String = ""

        Dim blnOPENED As Boolean = False        '2019/08/15
        Dim blnDataEnd As Boolean = False       '2019/08/15

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0511 As tb1_J0511"
        SQLSTR = SQLSTR & ",tb1.J0521 As tb1_J0521"
        SQLSTR = SQLSTR & ",tb1.J0531 As tb1_J0531"
        SQLSTR = SQLSTR & ",tb1.J0532 As tb1_J0532"
        SQLSTR = SQLSTR & ",tb1.J0533 As tb1_J0533"
        SQLSTR = SQLSTR & " from JISY10公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                                     "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                                     "   and   tb1.HCD=999" &
                                     "   and   tb1.DIV=03 "

        J09004公FD03 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' This method appends, so its lines follow those written by J09004公FD01 and J09004公FD02
        ' when they are called first on the same path.
        Dim writer As New StreamWriter(pPATH, True, enc)    '2019/08/15

        blnOPENED = True
        blnDataEnd = True

        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLSTR)
            If RS.HasRows Then
                Do Until RS.Read <> True
                    Dim dtNENDO As Date = CDate(RS("tb1_NENDO"))
                    Dim CC As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim LA As String = (Val(RS("tb1_TCD"))).ToString("00")
                    Dim delimitedKeyItem As String = "9"
                    ' The tag 03 is the only part of the key that tells these lines apart from the
                    ' other DIV 03 lines in the same file.
                    Dim DV As String = "03"     '2019/08/07

                    dataWk = ""
                    dataWk = dataWk & CC & LA & delimitedKeyItem & DV
                    dataWk = dataWk & "," & Val(RS("tb1_J0511"))
                    dataWk = dataWk & "," & Val(RS("tb1_J0521"))
                    dataWk = dataWk & "," & Val(RS("tb1_J0531"))
                    dataWk = dataWk & "," & RS("tb1_J0532")
                    dataWk = dataWk & "," & Val(RS("tb1_J0533"))

                    writer.WriteLine(CNM_CUT(dataWk))         '2019/08/15

                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            blnOPENED = False
        Catch ex As Exception
            Throw New Exception("J09004公FD03 " & ex.Message, ex)
        Finally
            If blnOPENED = True Then
                writer.Close()
            End If
            If blnDataEnd = False And OUTCNT = 0 Then
                If File.Exists(pPATH) Then File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        J09004公FD03 = True
    End Function

    Public Function J09005公FD01(ByVal pPATH As String,
                                 ByVal pﾈﾝﾄﾞ As String,
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim dataWk As String = ""

        Dim blnOPENED As Boolean = False        '2019/08/15
        Dim blnDataEnd As Boolean = False       '2019/08/15

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0111 As tb1_J0111"
        SQLSTR = SQLSTR & ",tb1.J0121 As tb1_J0121"
        SQLSTR = SQLSTR & ",tb1.J0131 As tb1_J0131"
        SQLSTR = SQLSTR & ",tb1.J0132 As tb1_J0132"
        SQLSTR = SQLSTR & ",tb1.J0133 As tb1_J0133"
        SQLSTR = SQLSTR & " from JISY10A公 As tb1 "
        ' There is no DIV condition here, unlike the JISY10公 queries, so the result may contain
        ' more than one row per year and prefecture.
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                                     "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                                     "   and   tb1.HCD=999 "

        J09005公FD01 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Overwrites pPATH, so this call begins a new file for the JISY10A公 export.
        Dim writer As New StreamWriter(pPATH, False, enc)    '2019/08/15

        blnOPENED = True

        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLSTR)
            If RS.HasRows Then
                Do Until RS.Read <> True
                    Dim dtNENDO As Date = CDate(RS("tb1_NENDO"))
                    Dim CC As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim LA As String = (Val(RS("tb1_TCD"))).ToString("00")
                    Dim delimitedKeyItem As String = "9"
                    Dim DV As String = "01"     '2019/08/07

                    dataWk = ""
                    dataWk = dataWk & CC & LA & delimitedKeyItem & DV
                    dataWk = dataWk & "," & Val(RS("tb1_J0111"))
                    dataWk = dataWk & "," & Val(RS("tb1_J0121"))
                    dataWk = dataWk & "," & Val(RS("tb1_J0131"))
                    dataWk = dataWk & "," & RS("tb1_J0132")
                    dataWk = dataWk & "," & Val(RS("tb1_J0133"))

                    writer.WriteLine(CNM_CUT(dataWk))         '2019/08/15

                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            blnOPENED = False
        Catch ex As Exception
            Throw New Exception("J09005公FD01 " & ex.Message, ex)
        Finally
            If blnOPENED = True Then
                writer.Close()
            End If
            ' As in the other FD01 method, a call with no rows deletes the file, so no empty file
            ' is left behind.
            If blnDataEnd = False And OUTCNT = 0 Then
                If File.Exists(pPATH) Then File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        J09005公FD01 = True
    End Function

    Public Function J09005公FD02(ByVal pPATH As String,
                                 ByVal pﾈﾝﾄﾞ As String,
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim dataWk As String = ""

        Dim blnOPENED As Boolean = False        '2019/08/15
        Dim blnDataEnd As Boolean = False       '2019/08/15

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0211 As tb1_J0211"
        SQLSTR = SQLSTR & ",tb1.J0221 As tb1_J0221"
        SQLSTR = SQLSTR & ",tb1.J0231 As tb1_J0231"
        SQLSTR = SQLSTR & ",tb1.J0232 As tb1_J0232"
        SQLSTR = SQLSTR & ",tb1.J0233 As tb1_J0233"
        SQLSTR = SQLSTR & " from JISY10A公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                                     "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                                     "   and   tb1.HCD=999 "

        J09005公FD02 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode keeps the lines already written by J09005公FD01 to the same path.
        Dim writer As New StreamWriter(pPATH, True, enc)    '2019/08/15

        blnOPENED = True
        ' Marking the data as ended keeps the file on disk even when this query returns no rows.
        blnDataEnd = True

        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQLSTR)
            If RS.HasRows Then
                Do Until RS.Read <> True
                    Dim dtNENDO As Date = CDate(RS("tb1_NENDO"))
                    Dim CC As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim LA As String = (Val(RS("tb1_TCD"))).ToString("00")
                    Dim delimitedKeyItem As String = "9"
                    ' The tag 02 separates these lines from the 01 lines that share the same year
                    ' and prefecture key.
                    Dim DV As String = "02"     '2019/08/07

                    dataWk = ""
                    dataWk = dataWk & CC & LA & delimitedKeyItem & DV
                    dataWk = dataWk & "," & Val(RS("tb1_J0211"))
                    dataWk = dataWk & "," & Val(RS("tb1_J0221"))
                    dataWk = dataWk & "," & Val(RS("tb1_J0231"))
                    dataWk = dataWk & "," & RS("tb1_J0232")
                    dataWk = dataWk & "," & Val(RS("tb1_J0233"))

                    writer.WriteLine(CNM_CUT(dataWk))         '2019/08/15

                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            blnOPENED = False
        Catch ex As Exception
            Throw New Exception("J09005公FD02 " & ex.Message, ex)
        Finally
            If blnOPENED = True Then
                writer.Close()
            End If
            If blnDataEnd = False And OUTCNT = 0 Then
                If File.Exists(pPATH) Then File.Delete(pPATH)
            Else
                ' Adds this call's rows to the running JISCNT total, which the callers accumulate
                ' across the export.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped, which gives the same success
        ' contract as the other methods.
        J09005公FD02 = True
    End Function

End Class
