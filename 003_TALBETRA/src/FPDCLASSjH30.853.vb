' Exports rows of table JISY0824公 whose HCD is 999 into a Shift JIS text file, with one method for
' each record kind 02 through 07; the methods differ only in the columns they read and the kind
' code they write. Each method builds a query from a year string and a numeric code, runs it
' through dbj.ExecuteSql2, and appends one comma-separated line per row to the file at pPATH after
' passing it through CNM_CUT. All of them share the class fields OUTCNT, which each call resets,
' and JISCNT, which keeps growing across calls. Because the file is opened for append, calling
' several of these methods in turn with the same path builds one combined file.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Writes kind-02 records for the year pﾈﾝﾄﾞ and code pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A caller gets True when
    ''' the method finishes; on any failure inside the Try it gets a wrapped exception instead, so
    ''' False is never returned to a caller.
    ''' </summary>
    Public Function J07045公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim JISRDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim OUTSTR As String = ""
        ' OUTF stays True while WRITER is open and not yet closed on the normal path, so the
        ' Finally block knows whether it still has to close the file.
        Dim OUTF As Boolean = False
        ' OUT0F is one of the three conditions the Finally block checks before deleting an empty
        ' output file.
        Dim OUT0F As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0011 As tb1_J0011"
        SQLSTR = SQLSTR & ",tb1.J0012 As tb1_J0012"
        SQLSTR = SQLSTR & ",tb1.J0013 As tb1_J0013"
        SQLSTR = SQLSTR & ",tb1.J0015 As tb1_J0015"
        SQLSTR = SQLSTR & ",tb1.J0016 As tb1_J0016"
        SQLSTR = SQLSTR & ",tb1.J0017 As tb1_J0017"
        SQLSTR = SQLSTR & ",tb1.J0018 As tb1_J0018"
        SQLSTR = SQLSTR & ",tb1.J0019 As tb1_J0019"
        ' The fourth column of the group (J0014) is not selected, so each output line carries
        ' eight values, not nine.
        SQLSTR = SQLSTR & " from JISY0824公 As tb1 "
        ' Single quotes in the year are doubled so the value stays one SQL literal, e.g. "20'3"
        ' becomes '20''3'.
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val keeps only the leading number of the text, so "13" gives 13, "13abc" gives 13 and an
        ' empty string gives 0. The value is placed in the SQL unquoted.
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "
        ' The result stays False unless control reaches the final assignment after the Try block.
        J07045公FD02 = False
        Dim content As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)        'Shift JIS  
        ' The True argument opens the file in append mode and creates it if it is missing, so
        ' earlier output from the other kinds is kept. This constructor runs before the Try, so a
        ' failure to open the file reaches the caller without the method-name prefix.
        Dim WRITER As New System.IO.StreamWriter(pPATH, True, content)
        OUTF = True
        OUT0F = True
        Try
            ' OUTCNT counts only this call's lines. It is reset here so the Finally block adds
            ' just this call's lines to JISCNT.
            OUTCNT = 0
            JISRDR = Me.dbj.ExecuteSql2(SQLSTR)
            ' With no matching rows the loop is skipped, but the file has still been opened and
            ' closed, so an empty file can exist afterwards.
            If JISRDR.HasRows Then
                While JISRDR.Read()
                    ' NENDO must convert to a Date. Otherwise the conversion throws and the Catch
                    ' block wraps the error.
                    Dim w_ﾈﾝﾄﾞ As Date = JISRDR("tb1_NENDO")
                    ' Only the four-digit year is kept. For example, a NENDO of 2023-04-01 gives
                    ' "2023". Parsing follows the current culture's date rules.
                    Dim wﾈﾝﾄﾞ As String = Date.Parse(JISRDR("tb1_NENDO")).ToString("yyyy")
                    ' TCD is zero-padded to at least two digits: 5 gives "05", 13 gives "13" and
                    ' 123 stays "123".
                    Dim ｳﾞｧﾙ As String = (Val(JISRDR("tb1_TCD"))).ToString("00")
                    Dim ﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = "9"
                    Dim wJCD As String = "02"
                    OUTSTR = ""
                    ' The key is year, padded TCD, a fixed "9" and the kind code, joined with no
                    ' separators. For example, year 2023 and TCD 5 give "202305902" here.
                    OUTSTR = OUTSTR & wﾈﾝﾄﾞ
                    OUTSTR = OUTSTR & ｳﾞｧﾙ
                    OUTSTR = OUTSTR & ﾄﾞｳﾌｹﾝｺｰﾄﾞ
                    OUTSTR = OUTSTR & wJCD
                    ' Each value goes through Val, so numeric text keeps its number and
                    ' non-numeric text becomes 0. The values follow the order of the SELECT list.
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0011"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0012"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0013"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0015"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0016"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0017"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0018"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0019"))
                    ' The finished line goes through CNM_CUT before it is written. OUTCNT is
                    ' raised only after the write has succeeded.
                    WRITER.WriteLine(CNM_CUT(OUTSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' The file is closed on the normal path before OUTF is cleared, so the Finally block
            ' does not close it a second time.
            WRITER.Close()
            OUTF = False
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one. The Finally block still runs before the caller sees the error.
            Throw New Exception("J07045公FD02 " & ex.Message, ex)
        Finally
            ' This is reached only when an exception hit before the normal close, and it keeps the
            ' file from staying open.
            If OUTF Then
                WRITER.Close()
            End If

            ' The file is deleted only when OUT0F is False, no line was written and the file
            ' exists. In every other case this call's count is added to JISCNT.
            If Not OUT0F And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' JISRDR stays Nothing when ExecuteSql2 throws, so it is disposed only after a reader
            ' was actually returned.
            If JISRDR IsNot Nothing Then
                JISRDR.Dispose()
            End If
        End Try
        ' Reached only when the Try block ends without an exception, because the Catch block
        ' always rethrows.
        J07045公FD02 = True
    End Function
    ''' <summary>
    ''' Same flow as J07045公FD02, but it reads the J002x columns and writes kind code "03".
    ''' </summary>
    Public Function J07045公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim JISRDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim OUTSTR As String = ""
        Dim OUTF As Boolean = False
        Dim OUT0F As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' As in the kind-02 query, J0024 is left out, so eight values follow the key.
        SQLSTR = SQLSTR & ",tb1.J0021 As tb1_J0021"
        SQLSTR = SQLSTR & ",tb1.J0022 As tb1_J0022"
        SQLSTR = SQLSTR & ",tb1.J0023 As tb1_J0023"
        SQLSTR = SQLSTR & ",tb1.J0025 As tb1_J0025"
        SQLSTR = SQLSTR & ",tb1.J0026 As tb1_J0026"
        SQLSTR = SQLSTR & ",tb1.J0027 As tb1_J0027"
        SQLSTR = SQLSTR & ",tb1.J0028 As tb1_J0028"
        SQLSTR = SQLSTR & ",tb1.J0029 As tb1_J0029"
        SQLSTR = SQLSTR & " from JISY0824公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "
        J07045公FD03 = False
        Dim content As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)        'Shift JIS  
        Dim WRITER As New System.IO.StreamWriter(pPATH, True, content)
        OUTF = True
        OUT0F = True
        Try
            OUTCNT = 0
            JISRDR = Me.dbj.ExecuteSql2(SQLSTR)
            If JISRDR.HasRows Then
                While JISRDR.Read()
                    Dim w_ﾈﾝﾄﾞ As Date = JISRDR("tb1_NENDO")
                    Dim wﾈﾝﾄﾞ As String = Date.Parse(JISRDR("tb1_NENDO")).ToString("yyyy")
                    Dim ｳﾞｧﾙ As String = (Val(JISRDR("tb1_TCD"))).ToString("00")
                    Dim ﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = "9"
                    ' Kind code "03" makes these keys differ from the other kinds' keys when all
                    ' kinds append to the same path. For example, year 2023 and TCD 5 give
                    ' "202305903".
                    Dim wJCD As String = "03"
                    OUTSTR = ""
                    OUTSTR = OUTSTR & wﾈﾝﾄﾞ
                    OUTSTR = OUTSTR & ｳﾞｧﾙ
                    OUTSTR = OUTSTR & ﾄﾞｳﾌｹﾝｺｰﾄﾞ
                    OUTSTR = OUTSTR & wJCD
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0021"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0022"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0023"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0025"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0026"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0027"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0028"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0029"))
                    WRITER.WriteLine(CNM_CUT(OUTSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' The file is closed here before OUTF is cleared, so the Finally block closes it only
            ' after a failure.
            WRITER.Close()
            OUTF = False
        Catch ex As Exception
            Throw New Exception("J07045公FD03 " & ex.Message, ex)
        Finally
            If OUTF Then
                WRITER.Close()
            End If

            If Not OUT0F And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT keeps growing across calls, so after all kinds have run it holds the
                ' total number of lines written for this export.
                JISCNT = JISCNT + OUTCNT
            End If
            If JISRDR IsNot Nothing Then
                JISRDR.Dispose()
            End If
        End Try
        J07045公FD03 = True
    End Function
    ''' <summary>
    ''' Same flow as J07045公FD02, but it reads the J003x columns and writes kind code "04".
    ''' </summary>
    Public Function J07045公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim JISRDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim OUTSTR As String = ""
        Dim OUTF As Boolean = False
        Dim OUT0F As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' J0034 is not in this list, so each line again has eight values after the key.
        SQLSTR = SQLSTR & ",tb1.J0031 As tb1_J0031"
        SQLSTR = SQLSTR & ",tb1.J0032 As tb1_J0032"
        SQLSTR = SQLSTR & ",tb1.J0033 As tb1_J0033"
        SQLSTR = SQLSTR & ",tb1.J0035 As tb1_J0035"
        SQLSTR = SQLSTR & ",tb1.J0036 As tb1_J0036"
        SQLSTR = SQLSTR & ",tb1.J0037 As tb1_J0037"
        SQLSTR = SQLSTR & ",tb1.J0038 As tb1_J0038"
        SQLSTR = SQLSTR & ",tb1.J0039 As tb1_J0039"
        SQLSTR = SQLSTR & " from JISY0824公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "
        J07045公FD04 = False
        Dim content As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)        'Shift JIS  
        Dim WRITER As New System.IO.StreamWriter(pPATH, True, content)
        OUTF = True
        OUT0F = True
        Try
            OUTCNT = 0
            JISRDR = Me.dbj.ExecuteSql2(SQLSTR)
            If JISRDR.HasRows Then
                While JISRDR.Read()
                    Dim w_ﾈﾝﾄﾞ As Date = JISRDR("tb1_NENDO")
                    Dim wﾈﾝﾄﾞ As String = Date.Parse(JISRDR("tb1_NENDO")).ToString("yyyy")
                    Dim ｳﾞｧﾙ As String = (Val(JISRDR("tb1_TCD"))).ToString("00")
                    Dim ﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = "9"
                    ' Kind code "04". The key is built the same way, e.g. "202305904" for year
                    ' 2023 and TCD 5.
                    Dim wJCD As String = "04"
                    OUTSTR = ""
                    OUTSTR = OUTSTR & wﾈﾝﾄﾞ
                    OUTSTR = OUTSTR & ｳﾞｧﾙ
                    OUTSTR = OUTSTR & ﾄﾞｳﾌｹﾝｺｰﾄﾞ
                    OUTSTR = OUTSTR & wJCD
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0031"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0032"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0033"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0035"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0036"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0037"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0038"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0039"))
                    WRITER.WriteLine(CNM_CUT(OUTSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            WRITER.Close()
            OUTF = False
        Catch ex As Exception
            ' The prefix names this method, so a wrapped error shows which kind was being
            ' exported.
            Throw New Exception("J07045公FD04 " & ex.Message, ex)
        Finally
            If OUTF Then
                WRITER.Close()
            End If

            If Not OUT0F And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If JISRDR IsNot Nothing Then
                JISRDR.Dispose()
            End If
        End Try
        J07045公FD04 = True
    End Function
    ''' <summary>
    ''' Same flow as J07045公FD02, but it reads the J004x columns and writes kind code "05".
    ''' </summary>
    Public Function J07045公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim JISRDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim OUTSTR As String = ""
        Dim OUTF As Boolean = False
        Dim OUT0F As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' J0044 is not selected, so the eight values J0041 to J0043 and J0045 to J0049 follow the
        ' key in this order.
        SQLSTR = SQLSTR & ",tb1.J0041 As tb1_J0041"
        SQLSTR = SQLSTR & ",tb1.J0042 As tb1_J0042"
        SQLSTR = SQLSTR & ",tb1.J0043 As tb1_J0043"
        SQLSTR = SQLSTR & ",tb1.J0045 As tb1_J0045"
        SQLSTR = SQLSTR & ",tb1.J0046 As tb1_J0046"
        SQLSTR = SQLSTR & ",tb1.J0047 As tb1_J0047"
        SQLSTR = SQLSTR & ",tb1.J0048 As tb1_J0048"
        SQLSTR = SQLSTR & ",tb1.J0049 As tb1_J0049"
        SQLSTR = SQLSTR & " from JISY0824公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "
        J07045公FD05 = False
        Dim content As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)        'Shift JIS  
        Dim WRITER As New System.IO.StreamWriter(pPATH, True, content)
        OUTF = True
        OUT0F = True
        Try
            OUTCNT = 0
            JISRDR = Me.dbj.ExecuteSql2(SQLSTR)
            If JISRDR.HasRows Then
                While JISRDR.Read()
                    Dim w_ﾈﾝﾄﾞ As Date = JISRDR("tb1_NENDO")
                    Dim wﾈﾝﾄﾞ As String = Date.Parse(JISRDR("tb1_NENDO")).ToString("yyyy")
                    Dim ｳﾞｧﾙ As String = (Val(JISRDR("tb1_TCD"))).ToString("00")
                    Dim ﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = "9"
                    ' Kind code "05", e.g. "202305905" for year 2023 and TCD 5.
                    Dim wJCD As String = "05"
                    OUTSTR = ""
                    OUTSTR = OUTSTR & wﾈﾝﾄﾞ
                    OUTSTR = OUTSTR & ｳﾞｧﾙ
                    OUTSTR = OUTSTR & ﾄﾞｳﾌｹﾝｺｰﾄﾞ
                    OUTSTR = OUTSTR & wJCD
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0041"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0042"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0043"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0045"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0046"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0047"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0048"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0049"))
                    WRITER.WriteLine(CNM_CUT(OUTSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            WRITER.Close()
            OUTF = False
        Catch ex As Exception
            Throw New Exception("J07045公FD05 " & ex.Message, ex)
        Finally
            If OUTF Then
                WRITER.Close()
            End If

            If Not OUT0F And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' This call's lines are added to the shared total the same way as in the other
                ' kinds.
                JISCNT = JISCNT + OUTCNT
            End If
            If JISRDR IsNot Nothing Then
                JISRDR.Dispose()
            End If
        End Try
        J07045公FD05 = True
    End Function
    ''' <summary>
    ''' Same flow as J07045公FD02, but it reads the J005x columns and writes kind code "06".
    ''' </summary>
    Public Function J07045公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim JISRDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim OUTSTR As String = ""
        Dim OUTF As Boolean = False
        Dim OUT0F As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' J0054 is left out, so the layout matches the other eight-value kinds.
        SQLSTR = SQLSTR & ",tb1.J0051 As tb1_J0051"
        SQLSTR = SQLSTR & ",tb1.J0052 As tb1_J0052"
        SQLSTR = SQLSTR & ",tb1.J0053 As tb1_J0053"
        SQLSTR = SQLSTR & ",tb1.J0055 As tb1_J0055"
        SQLSTR = SQLSTR & ",tb1.J0056 As tb1_J0056"
        SQLSTR = SQLSTR & ",tb1.J0057 As tb1_J0057"
        SQLSTR = SQLSTR & ",tb1.J0058 As tb1_J0058"
        SQLSTR = SQLSTR & ",tb1.J0059 As tb1_J0059"
        SQLSTR = SQLSTR & " from JISY0824公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "
        J07045公FD06 = False
        Dim content As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)        'Shift JIS  
        Dim WRITER As New System.IO.StreamWriter(pPATH, True, content)
        OUTF = True
        OUT0F = True
        Try
            OUTCNT = 0
            JISRDR = Me.dbj.ExecuteSql2(SQLSTR)
            If JISRDR.HasRows Then
                While JISRDR.Read()
                    Dim w_ﾈﾝﾄﾞ As Date = JISRDR("tb1_NENDO")
                    Dim wﾈﾝﾄﾞ As String = Date.Parse(JISRDR("tb1_NENDO")).ToString("yyyy")
                    Dim ｳﾞｧﾙ As String = (Val(JISRDR("tb1_TCD"))).ToString("00")
                    Dim ﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = "9"
                    ' Kind code "06", e.g. "202305906" for year 2023 and TCD 5.
                    Dim wJCD As String = "06"
                    OUTSTR = ""
                    OUTSTR = OUTSTR & wﾈﾝﾄﾞ
                    OUTSTR = OUTSTR & ｳﾞｧﾙ
                    OUTSTR = OUTSTR & ﾄﾞｳﾌｹﾝｺｰﾄﾞ
                    OUTSTR = OUTSTR & wJCD
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0051"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0052"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0053"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0055"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0056"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0057"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0058"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0059"))
                    WRITER.WriteLine(CNM_CUT(OUTSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            WRITER.Close()
            OUTF = False
        Catch ex As Exception
            Throw New Exception("J07045公FD06 " & ex.Message, ex)
        Finally
            If OUTF Then
                WRITER.Close()
            End If

            If Not OUT0F And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is released only after the file has been closed and the counts updated.
            If JISRDR IsNot Nothing Then
                JISRDR.Dispose()
            End If
        End Try
        J07045公FD06 = True
    End Function
    ''' <summary>
    ''' Same flow as J07045公FD02, but it reads only two columns, J0061 and J0062, so its lines are
    ''' shorter than those of the other kinds.
    ''' </summary>
    Public Function J07045公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim JISRDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim OUTSTR As String = ""
        Dim OUTF As Boolean = False
        Dim OUT0F As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' Only two value columns are selected, so each line is the key followed by two
        ' comma-separated numbers.
        SQLSTR = SQLSTR & ",tb1.J0061 As tb1_J0061"
        SQLSTR = SQLSTR & ",tb1.J0062 As tb1_J0062"
        SQLSTR = SQLSTR & " from JISY0824公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "
        J07045公FD07 = False
        Dim content As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)        'Shift JIS  
        Dim WRITER As New System.IO.StreamWriter(pPATH, True, content)
        OUTF = True
        OUT0F = True
        Try
            OUTCNT = 0
            JISRDR = Me.dbj.ExecuteSql2(SQLSTR)
            If JISRDR.HasRows Then
                While JISRDR.Read()
                    Dim w_ﾈﾝﾄﾞ As Date = JISRDR("tb1_NENDO")
                    Dim wﾈﾝﾄﾞ As String = Date.Parse(JISRDR("tb1_NENDO")).ToString("yyyy")
                    Dim ｳﾞｧﾙ As String = (Val(JISRDR("tb1_TCD"))).ToString("00")
                    Dim ﾄﾞｳﾌｹﾝｺｰﾄﾞ As String = "9"
                    ' Kind code "07", e.g. "202305907" for year 2023 and TCD 5.
                    Dim wJCD As String = "07"
                    OUTSTR = ""
                    OUTSTR = OUTSTR & wﾈﾝﾄﾞ
                    OUTSTR = OUTSTR & ｳﾞｧﾙ
                    OUTSTR = OUTSTR & ﾄﾞｳﾌｹﾝｺｰﾄﾞ
                    OUTSTR = OUTSTR & wJCD
                    ' Val turns both columns into numbers, as in the other kinds, so a row with
                    ' values 12 and 0 gives "202305907,12,0".
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0061"))
                    OUTSTR = OUTSTR & "," & Val(JISRDR("tb1_J0062"))
                    WRITER.WriteLine(CNM_CUT(OUTSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            WRITER.Close()
            OUTF = False
        Catch ex As Exception
            Throw New Exception("J07045公FD07 " & ex.Message, ex)
        Finally
            If OUTF Then
                WRITER.Close()
            End If

            If Not OUT0F And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' This call's lines are added to JISCNT, so after all six kinds have run it holds
                ' the total for the combined file.
                JISCNT = JISCNT + OUTCNT
            End If
            If JISRDR IsNot Nothing Then
                JISRDR.Dispose()
            End If
        End Try
        ' True is reached only after a run with no exception, as in every other kind.
        J07045公FD07 = True
    End Function

End Class
