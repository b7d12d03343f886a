' Exports rows of JISY0823公 as comma-separated lines in code page 932, one method per FD code from
' 08 to 13, each reading a different column group. Every method filters on a year string and a
' numeric TCD, keeps only rows where HCD is 999, and appends to the file at pPATH. Each line
' begins with a nine-character key built from the year, the two-digit TCD, a literal 9 and the
' method's FD number, followed by that group's values. Every call resets the shared OUTCNT to its
' own row count and then adds that count to the running JISCNT. Because of that, JISCNT totals
' across calls, but OUTCNT holds only the most recent call's rows.
Partial Public Class FPDCLASSjH30

#Region "J07035公共ﾃｰﾌﾞﾙｸﾘｱ FD8"
    ''' <summary>
    ''' Writes one line per matching row from columns J0071, J0072, J0073, J0075, J0076, J0078 and
    ''' J0079, with HCD 08 in the key. The result is True whenever the method completes. Any failure
    ''' inside the Try reaches the caller as an exception prefixed with the method name; it is never
    ''' reported as False.
    ''' </summary>
    Public Function J07035公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        Dim OB_WRITE As Boolean = False
        Dim MY_OUTPT As Boolean = False
        Dim fname As String
        fname = "J07035公FD08 "
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0071 As tb1_J0071"
        strSQL = strSQL & ",tb1.J0072 As tb1_J0072"
        strSQL = strSQL & ",tb1.J0073 As tb1_J0073"
        strSQL = strSQL & ",tb1.J0075 As tb1_J0075"
        strSQL = strSQL & ",tb1.J0076 As tb1_J0076"
        strSQL = strSQL & ",tb1.J0078 As tb1_J0078"
        strSQL = strSQL & ",tb1.J0079 As tb1_J0079"
        strSQL = strSQL & " from JISY0823公 As tb1 "
        ' The year is embedded as a quoted literal with each single quote doubled. The TCD goes
        ' through Val, so it becomes a number: "07" becomes 7, "13x" becomes 13, and an empty
        ' string becomes 0.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07035公FD08 = False
        ' Code page 932 is Shift_JIS (Windows-31J), so the file is written in that encoding rather
        ' than UTF-8.
        Dim mySw As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened in append mode, so any existing content at pPATH is kept and new
        ' lines go after it. This happens before the Try, so an error here reaches the caller
        ' without the fname prefix and without the Finally running.
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, mySw)
        MY_OUTPT = True
        OB_WRITE = True
        Try

            ' OUTCNT is reset before the query, so the Finally adds only this call's rows to
            ' JISCNT.
            Me.OUTCNT = 0

            ' HasRows guards the loop, so an empty result writes nothing but still leaves the file
            ' created or opened.
            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                While dr.Read() = True

                    'DataReader処理
                    Dim wk As Date = dr("tb1_NENDO")
                    ' Only the four-digit year of NENDO is kept. For example, a NENDO of
                    ' 2023-04-01 gives "2023". If the value can't be read as a date, the line
                    ' above or this line throws, and the exception is rewrapped below.
                    Dim YY As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    ' Val followed by the "00" format pads single digits: a TCD of 7 gives "07",
                    ' and 13 stays "13".
                    Dim TCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim i9 As String = "9"
                    Dim HCD As String = "08"

                    strSQL2 = ""
                    ' The key is the year, TCD, the digit 9 and the FD code. For example, "2023",
                    ' "07", "9" and "08" join into "202307908".
                    strSQL2 = strSQL2 & YY & TCD & i9 & HCD
                    ' Each value goes through Val and is appended in its Double text form, so 100
                    ' is written as "100" and 12.5 as "12.5".
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0071"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0072"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0073"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0075"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0076"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0078"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0079"))


                    ' Each line is passed through CNM_CUT before writing, and OUTCNT counts only
                    ' lines that were written.
                    objWriter.WriteLine(CNM_CUT(strSQL2))
                    Me.OUTCNT = Me.OUTCNT + 1
                End While
            End If

            ' Closing here flushes the file on the normal path. Clearing MY_OUTPT afterwards stops
            ' the Finally from closing the writer a second time.
            objWriter.Close()
            MY_OUTPT = False

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception, so the caller can tell which FD export failed.
            Throw New Exception(fname & ex.Message, ex)
        Finally
            ' MY_OUTPT is still True only when the Try exited before the normal Close, so the
            ' writer is released on the error path as well.
            If MY_OUTPT = True Then
                objWriter.Close()
            End If

            ' The file is deleted only when OB_WRITE is False, no rows were written and the file
            ' exists. Otherwise this call's OUTCNT is added to JISCNT. OB_WRITE is set to True
            ' just before the Try.
            If OB_WRITE = False And Me.OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                Me.JISCNT = Me.JISCNT + Me.OUTCNT
            End If

            ' dr stays Nothing if ExecuteSql2 threw, which is why the check comes before Dispose.
            If dr IsNot Nothing Then dr.Dispose()

        End Try
        ' This is reached only after the Finally completes without an exception. That means the
        ' earlier False assignment can never be what the caller receives.
        J07035公FD08 = True
    End Function
#End Region

#Region "J07035公共ﾃｰﾌﾞﾙｸﾘｱ FD9"
    ''' <summary>
    ''' Same flow as the FD08 method, but it reads J0081 to J0089 (skipping J0084 and J0087) and
    ''' writes 09 as the key's last two digits. Lines go to pPATH in append mode, after any lines
    ''' already there.
    ''' </summary>
    Public Function J07035公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        Dim OB_WRITE As Boolean = False
        Dim MY_OUTPT As Boolean = False
        Dim fname As String
        fname = "J07035公FD09 "
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0081 As tb1_J0081"
        strSQL = strSQL & ",tb1.J0082 As tb1_J0082"
        strSQL = strSQL & ",tb1.J0083 As tb1_J0083"
        strSQL = strSQL & ",tb1.J0085 As tb1_J0085"
        strSQL = strSQL & ",tb1.J0086 As tb1_J0086"
        strSQL = strSQL & ",tb1.J0088 As tb1_J0088"
        strSQL = strSQL & ",tb1.J0089 As tb1_J0089"
        strSQL = strSQL & " from JISY0823公 As tb1 "
        ' Same filter as the other FD methods: the quoted year, the Val-converted TCD and HCD
        ' equal to 999. So each method reads the same rows and differs only in its columns.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07035公FD09 = False
        Dim mySw As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, mySw)
        MY_OUTPT = True
        OB_WRITE = True
        Try

            Me.OUTCNT = 0

            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                While dr.Read() = True

                    'DataReader処理
                    Dim wk As Date = dr("tb1_NENDO")
                    Dim YY As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim TCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim i9 As String = "9"
                    ' The FD code in the key must match the method's column group; here J008x
                    ' pairs with 09.
                    Dim HCD As String = "09"

                    strSQL2 = ""
                    strSQL2 = strSQL2 & YY & TCD & i9 & HCD
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0081"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0082"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0083"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0085"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0086"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0088"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0089"))

                    objWriter.WriteLine(CNM_CUT(strSQL2))
                    Me.OUTCNT = Me.OUTCNT + 1
                End While
            End If

            objWriter.Close()
            MY_OUTPT = False

        Catch ex As Exception
            Throw New Exception(fname & ex.Message, ex)
        Finally
            If MY_OUTPT = True Then
                objWriter.Close()
            End If

            ' When no rows are found, OUTCNT stays 0 and JISCNT is unchanged by this call.
            If OB_WRITE = False And Me.OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                Me.JISCNT = Me.JISCNT + Me.OUTCNT
            End If

            If dr IsNot Nothing Then dr.Dispose()

        End Try
        J07035公FD09 = True
    End Function
#End Region

#Region "J07035公共ﾃｰﾌﾞﾙｸﾘｱ FD10"
    ''' <summary>
    ''' Exports J0091 to J0099 (skipping J0094 and J0097) with FD code 10 in the key. A TCD of 13
    ''' and a year of 2024 would give the key "202413910".
    ''' </summary>
    Public Function J07035公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        Dim OB_WRITE As Boolean = False
        Dim MY_OUTPT As Boolean = False
        Dim fname As String
        fname = "J07035公FD10 "
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0091 As tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 As tb1_J0092"
        strSQL = strSQL & ",tb1.J0093 As tb1_J0093"
        strSQL = strSQL & ",tb1.J0095 As tb1_J0095"
        strSQL = strSQL & ",tb1.J0096 As tb1_J0096"
        strSQL = strSQL & ",tb1.J0098 As tb1_J0098"
        strSQL = strSQL & ",tb1.J0099 As tb1_J0099"
        strSQL = strSQL & " from JISY0823公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07035公FD10 = False
        Dim mySw As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, mySw)
        MY_OUTPT = True
        OB_WRITE = True
        Try

            Me.OUTCNT = 0

            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                While dr.Read() = True

                    'DataReader処理
                    Dim wk As Date = dr("tb1_NENDO")
                    Dim YY As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim TCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim i9 As String = "9"
                    ' Since HCD is two digits from 10 upward, the key stays nine characters for
                    ' every FD method in this class.
                    Dim HCD As String = "10"

                    strSQL2 = ""
                    strSQL2 = strSQL2 & YY & TCD & i9 & HCD
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0091"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0092"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0093"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0095"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0096"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0098"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0099"))

                    objWriter.WriteLine(CNM_CUT(strSQL2))
                    Me.OUTCNT = Me.OUTCNT + 1
                End While
            End If

            objWriter.Close()
            MY_OUTPT = False

        Catch ex As Exception
            Throw New Exception(fname & ex.Message, ex)
        Finally
            If MY_OUTPT = True Then
                objWriter.Close()
            End If

            ' After the writer is closed, the same file cleanup and count rule as the other
            ' methods applies.
            If OB_WRITE = False And Me.OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                Me.JISCNT = Me.JISCNT + Me.OUTCNT
            End If

            If dr IsNot Nothing Then dr.Dispose()

        End Try
        J07035公FD10 = True
    End Function
#End Region

#Region "J07035公共ﾃｰﾌﾞﾙｸﾘｱ FD11"
    ''' <summary>
    ''' Exports J0101 to J0109 (skipping J0104 and J0107) with FD code 11. Like its siblings, it
    ''' appends to whatever earlier calls have already written to pPATH.
    ''' </summary>
    Public Function J07035公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        Dim OB_WRITE As Boolean = False
        Dim MY_OUTPT As Boolean = False
        Dim fname As String
        fname = "J07035公FD11 "
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0101 As tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 As tb1_J0102"
        strSQL = strSQL & ",tb1.J0103 As tb1_J0103"
        strSQL = strSQL & ",tb1.J0105 As tb1_J0105"
        strSQL = strSQL & ",tb1.J0106 As tb1_J0106"
        strSQL = strSQL & ",tb1.J0108 As tb1_J0108"
        strSQL = strSQL & ",tb1.J0109 As tb1_J0109"
        strSQL = strSQL & " from JISY0823公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07035公FD11 = False
        Dim mySw As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, mySw)
        MY_OUTPT = True
        OB_WRITE = True
        Try

            Me.OUTCNT = 0

            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                While dr.Read() = True

                    'DataReader処理
                    Dim wk As Date = dr("tb1_NENDO")
                    Dim YY As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim TCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim i9 As String = "9"
                    Dim HCD As String = "11"

                    strSQL2 = ""
                    strSQL2 = strSQL2 & YY & TCD & i9 & HCD
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0101"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0102"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0103"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0105"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0106"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0108"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0109"))

                    ' A row produces exactly one line: eight comma-separated fields, the key
                    ' followed by seven values.
                    objWriter.WriteLine(CNM_CUT(strSQL2))
                    Me.OUTCNT = Me.OUTCNT + 1
                End While
            End If

            objWriter.Close()
            MY_OUTPT = False

        Catch ex As Exception
            Throw New Exception(fname & ex.Message, ex)
        Finally
            If MY_OUTPT = True Then
                objWriter.Close()
            End If

            If OB_WRITE = False And Me.OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                Me.JISCNT = Me.JISCNT + Me.OUTCNT
            End If

            If dr IsNot Nothing Then dr.Dispose()

        End Try
        J07035公FD11 = True
    End Function
#End Region

#Region "J07035公共ﾃｰﾌﾞﾙｸﾘｱ FD12"
    ''' <summary>
    ''' Exports J0111 to J0119 (skipping J0114 and J0117) with FD code 12, using the same year, TCD
    ''' and HCD filter.
    ''' </summary>
    Public Function J07035公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        Dim OB_WRITE As Boolean = False
        Dim MY_OUTPT As Boolean = False
        Dim fname As String
        fname = "J07035公FD12 "
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0111 As tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 As tb1_J0112"
        strSQL = strSQL & ",tb1.J0113 As tb1_J0113"
        strSQL = strSQL & ",tb1.J0115 As tb1_J0115"
        strSQL = strSQL & ",tb1.J0116 As tb1_J0116"
        strSQL = strSQL & ",tb1.J0118 As tb1_J0118"
        strSQL = strSQL & ",tb1.J0119 As tb1_J0119"
        strSQL = strSQL & " from JISY0823公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07035公FD12 = False
        Dim mySw As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, mySw)
        MY_OUTPT = True
        OB_WRITE = True
        Try

            Me.OUTCNT = 0

            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                While dr.Read() = True

                    'DataReader処理
                    Dim wk As Date = dr("tb1_NENDO")
                    Dim YY As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim TCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim i9 As String = "9"
                    Dim HCD As String = "12"

                    strSQL2 = ""
                    strSQL2 = strSQL2 & YY & TCD & i9 & HCD
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0111"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0112"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0113"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0115"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0116"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0118"))
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0119"))

                    objWriter.WriteLine(CNM_CUT(strSQL2))
                    Me.OUTCNT = Me.OUTCNT + 1
                End While
            End If

            objWriter.Close()
            MY_OUTPT = False

        Catch ex As Exception
            ' Only exceptions raised inside the Try are renamed here. Opening the writer and
            ' building the SQL happen before the Try and are not renamed.
            Throw New Exception(fname & ex.Message, ex)
        Finally
            If MY_OUTPT = True Then
                objWriter.Close()
            End If

            If OB_WRITE = False And Me.OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                Me.JISCNT = Me.JISCNT + Me.OUTCNT
            End If

            If dr IsNot Nothing Then dr.Dispose()

        End Try
        J07035公FD12 = True
    End Function
#End Region

#Region "J07035公共ﾃｰﾌﾞﾙｸﾘｱ FD13"
    ''' <summary>
    ''' Exports only J0121 and J0122 with FD code 13. Its lines have three fields instead of the
    ''' eight written by the other FD methods.
    ''' </summary>
    Public Function J07035公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        Dim OB_WRITE As Boolean = False
        Dim MY_OUTPT As Boolean = False
        Dim fname As String
        fname = "J07035公FD13 "
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0121 As tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 As tb1_J0122"
        strSQL = strSQL & " from JISY0823公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07035公FD13 = False
        Dim mySw As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(pPATH, True, mySw)
        MY_OUTPT = True
        OB_WRITE = True
        Try

            Me.OUTCNT = 0

            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows = True Then
                While dr.Read() = True

                    'DataReader処理
                    Dim wk As Date = dr("tb1_NENDO")
                    Dim YY As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim TCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim i9 As String = "9"
                    Dim HCD As String = "13"

                    strSQL2 = ""
                    strSQL2 = strSQL2 & YY & TCD & i9 & HCD
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0121"))
                    ' Two values follow the key here, so for example a row gives "202307913,5,0".
                    strSQL2 = strSQL2 & "," & Val(dr("tb1_J0122"))

                    objWriter.WriteLine(CNM_CUT(strSQL2))
                    Me.OUTCNT = Me.OUTCNT + 1
                End While
            End If

            objWriter.Close()
            MY_OUTPT = False

        Catch ex As Exception
            Throw New Exception(fname & ex.Message, ex)
        Finally
            If MY_OUTPT = True Then
                objWriter.Close()
            End If

            If OB_WRITE = False And Me.OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                Me.JISCNT = Me.JISCNT + Me.OUTCNT
            End If

            If dr IsNot Nothing Then dr.Dispose()

        End Try
        ' Returns True once the export finishes. Callers must handle failures through exceptions,
        ' since False is never returned.
        J07035公FD13 = True
    End Function
#End Region

End Class
