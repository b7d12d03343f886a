' Exports rows of table JB06011 to a comma-separated text file for one NENDO and one TCD, with one
' public function per group of columns. Each function builds a select with HCD fixed at 999
' (JB61FD09) or 888 (the others) and opens the target file for appending in code page 932. It then
' writes one line per row: a key made of the NENDO year, the two-digit TCD and a three-digit code
' specific to that function, followed by the selected column values. The functions share the class
' members dbj (to run the query), OUTCNT (this call's row count) and JISCNT (a running total that
' each call raises by its OUTCNT). Because every writer appends, calling several functions with
' the same path stacks their lines in call order.
Imports System.IO
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' ’iH30”N“xj–K‰ï“ú‹Æ–±ŠÔ“™ FD‹L˜^•—iŒvj7  JB61FD09 -- JB61FD25
    ''' </summary>
    Public Function JB61FD09(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' rs stays Nothing if ExecuteSql2 throws, which is why the Finally block checks it before
        ' disposing.
        Dim rs As OdbcDataReader = Nothing
        Dim SQLSTRING As String = ""
        Dim strwrt As String = ""
        ' Checked controls whether the Finally block may delete an empty output file. FileOpen
        ' records whether the writer still needs closing.
        Dim Checked As Boolean = False
        Dim FileOpen As Boolean = False

        SQLSTRING = "select "
        SQLSTRING &= " tb1.NENDO As tb1_NENDO"
        SQLSTRING &= ",tb1.TCD As tb1_TCD"
        SQLSTRING &= ",tb1.JB0091 As tb1_JB0091"
        SQLSTRING &= ",tb1.JB0092 As tb1_JB0092"
        SQLSTRING &= ",tb1.JB0093 As tb1_JB0093"
        SQLSTRING &= " from JB06011 As tb1 "
        ' The year text is embedded with single quotes doubled so it stays one literal. The TCD
        ' text goes through Val, so "7" becomes 7 and text with no leading digits becomes 0, which
        ' then matches TCD=0.
        SQLSTRING &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        ' This False is replaced by True once the Try block finishes. On an error the exception
        ' propagates instead, so a caller never receives False.
        JB61FD09 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Append mode (True) keeps whatever pPATH already holds, and code page 932 is Shift-JIS.
        ' The writer is created before the Try, so a failure here propagates unwrapped and skips
        ' the Finally block.
        Dim sw As IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, enc)
        FileOpen = True

        'JBは未承認はとばさない!!
        Checked = True
        Try
            ' Resetting the shared counter makes OUTCNT hold only this call's rows when the
            ' Finally block adds it to JISCNT.
            OUTCNT = 0
            rs = dbj.ExecuteSql2(SQLSTRING)
            If rs.HasRows = True Then
                Do Until rs.Read = False
                    Dim NENDO As Date = rs("tb1_NENDO")
                    strwrt = ""
                    ' The year comes from parsing NENDO as a date. With TCD 5 and suffix "909",
                    ' the key is the four-digit year followed by "05909". Val returns a Double, so
                    ' a value of 12 prints as "12" and 2.5 prints as "2.5".
                    strwrt &= Date.Parse(rs("tb1_NENDO")).ToString("yyyy") & Val(rs("tb1_TCD")).ToString("00") & "909"
                    strwrt &= "," & Val(rs("tb1_JB0091"))
                    strwrt &= "," & Val(rs("tb1_JB0092"))
                    strwrt &= "," & Val(rs("tb1_JB0093"))
                    ' Each assembled line passes through CNM_CUT before it is written, and OUTCNT
                    ' counts the lines written.
                    sw.WriteLine(CNM_CUT(strwrt))
                    OUTCNT += 1
                Loop
            End If
            ' Closing inside the Try flushes the buffered lines before success is reported.
            ' Clearing FileOpen keeps the Finally block from closing the writer a second time.
            sw.Close()
            FileOpen = False

        Catch ex As Exception
            ' The wrapper puts the function name in front of the message and keeps the original
            ' exception as InnerException.
            Throw New Exception("JB61FD09 " & ex.Message, ex)
        Finally
            ' The writer is still open here only when an exception interrupted the Try block.
            If FileOpen = True Then
                sw.Close()
            End If
            '正常データなしならＣＳＶファイルは削除する！(BSCLASSも同様） 2020.12.01  add lines
            If Checked = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT 'add
            End If

            ' The reader is disposed after the file is closed, on both the success and the error
            ' path.
            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try
        JB61FD09 = True
        Return JB61FD09

    End Function
    ''' <summary>
    ''' Same flow as JB61FD09, but it reads the HCD=888 rows, writes JB0011 to JB0013, and uses key
    ''' suffix "801".
    ''' </summary>
    Public Function JB61FD21(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim SQLSTRING As String = ""
        Dim strwrt As String = ""
        Dim Checked As Boolean = False
        Dim FileOpen As Boolean = False

        SQLSTRING = "select "
        SQLSTRING &= " tb1.NENDO As tb1_NENDO"
        SQLSTRING &= ",tb1.TCD As tb1_TCD"
        SQLSTRING &= ",tb1.JB0011 As tb1_JB0011"
        SQLSTRING &= ",tb1.JB0012 As tb1_JB0012"
        SQLSTRING &= ",tb1.JB0013 As tb1_JB0013"
        SQLSTRING &= " from JB06011 As tb1 "
        ' JB61FD21 through JB61FD25 all filter on HCD=888, so they read the same rows and differ
        ' only in the columns and the key suffix.
        SQLSTRING &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=888 "

        JB61FD21 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, enc)
        FileOpen = True

        'JBは未承認はとばさない!!
        Checked = True
        Try
            ' Reset per call, so that JISCNT is not credited twice for rows counted by an earlier
            ' function.
            OUTCNT = 0
            rs = dbj.ExecuteSql2(SQLSTRING)
            If rs.HasRows = True Then
                Do Until rs.Read = False
                    Dim NENDO As Date = rs("tb1_NENDO")
                    strwrt = ""
                    ' With TCD 12 the key ends in "12801". The "00" format only pads, so a TCD of
                    ' 123 would print as three digits and lengthen the key.
                    strwrt &= Date.Parse(rs("tb1_NENDO")).ToString("yyyy") & Val(rs("tb1_TCD")).ToString("00") & "801"
                    strwrt &= "," & Val(rs("tb1_JB0011"))
                    strwrt &= "," & Val(rs("tb1_JB0012"))
                    strwrt &= "," & Val(rs("tb1_JB0013"))
                    sw.WriteLine(CNM_CUT(strwrt))
                    OUTCNT += 1
                Loop
            End If
            ' Closing here writes out the lines before the file is handed back to the caller.
            sw.Close()
            FileOpen = False

        Catch ex As Exception
            Throw New Exception("JB61FD21 " & ex.Message, ex)
        Finally
            If FileOpen = True Then
                sw.Close()
            End If
            '正常データなしならＣＳＶファイルは削除する！(BSCLASSも同様） 2020.12.01  add lines
            If Checked = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT 'add
            End If

            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try
        JB61FD21 = True
        Return JB61FD21

    End Function
    ''' <summary>
    ''' Writes seven values per row, JB0021 to JB0026 and then JB0028 (JB0027 is not selected),
    ''' under key suffix "802".
    ''' </summary>
    Public Function JB61FD22(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim SQLSTRING As String = ""
        Dim strwrt As String = ""
        Dim Checked As Boolean = False
        Dim FileOpen As Boolean = False

        SQLSTRING = "select "
        SQLSTRING &= " tb1.NENDO As tb1_NENDO"
        SQLSTRING &= ",tb1.TCD As tb1_TCD"
        SQLSTRING &= ",tb1.JB0021 As tb1_JB0021"
        SQLSTRING &= ",tb1.JB0022 As tb1_JB0022"
        SQLSTRING &= ",tb1.JB0023 As tb1_JB0023"
        SQLSTRING &= ",tb1.JB0024 As tb1_JB0024"
        SQLSTRING &= ",tb1.JB0025 As tb1_JB0025"
        SQLSTRING &= ",tb1.JB0026 As tb1_JB0026"
        SQLSTRING &= ",tb1.JB0028 As tb1_JB0028"
        SQLSTRING &= " from JB06011 As tb1 "
        SQLSTRING &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=888 "

        JB61FD22 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, enc)
        FileOpen = True

        'JBは未承認はとばさない!!
        Checked = True
        Try
            OUTCNT = 0
            rs = dbj.ExecuteSql2(SQLSTRING)
            If rs.HasRows = True Then
                Do Until rs.Read = False
                    Dim NENDO As Date = rs("tb1_NENDO")
                    strwrt = ""
                    ' Values appear in select order after the key. Anything that reads the line by
                    ' position depends on that order.
                    strwrt &= Date.Parse(rs("tb1_NENDO")).ToString("yyyy") & Val(rs("tb1_TCD")).ToString("00") & "802"
                    strwrt &= "," & Val(rs("tb1_JB0021"))
                    strwrt &= "," & Val(rs("tb1_JB0022"))
                    strwrt &= "," & Val(rs("tb1_JB0023"))
                    strwrt &= "," & Val(rs("tb1_JB0024"))
                    strwrt &= "," & Val(rs("tb1_JB0025"))
                    strwrt &= "," & Val(rs("tb1_JB0026"))
                    strwrt &= "," & Val(rs("tb1_JB0028"))
                    sw.WriteLine(CNM_CUT(strwrt))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            FileOpen = False

        Catch ex As Exception
            ' The function name in the message identifies which of the export steps failed.
            Throw New Exception("JB61FD22 " & ex.Message, ex)
        Finally
            If FileOpen = True Then
                sw.Close()
            End If
            '正常データなしならＣＳＶファイルは削除する！(BSCLASSも同様） 2020.12.01  add lines
            If Checked = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT 'add
            End If

            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try
        JB61FD22 = True
        Return JB61FD22

    End Function
    ''' <summary>
    ''' Same layout as JB61FD22 for JB0031 to JB0036 and JB0038 (JB0037 is not selected), with key
    ''' suffix "803".
    ''' </summary>
    Public Function JB61FD23(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim SQLSTRING As String = ""
        Dim strwrt As String = ""
        Dim Checked As Boolean = False
        Dim FileOpen As Boolean = False

        SQLSTRING = "select "
        SQLSTRING &= " tb1.NENDO As tb1_NENDO"
        SQLSTRING &= ",tb1.TCD As tb1_TCD"
        SQLSTRING &= ",tb1.JB0031 As tb1_JB0031"
        SQLSTRING &= ",tb1.JB0032 As tb1_JB0032"
        SQLSTRING &= ",tb1.JB0033 As tb1_JB0033"
        SQLSTRING &= ",tb1.JB0034 As tb1_JB0034"
        SQLSTRING &= ",tb1.JB0035 As tb1_JB0035"
        SQLSTRING &= ",tb1.JB0036 As tb1_JB0036"
        SQLSTRING &= ",tb1.JB0038 As tb1_JB0038"
        SQLSTRING &= " from JB06011 As tb1 "
        SQLSTRING &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=888 "

        JB61FD23 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, enc)
        FileOpen = True

        'JBは未承認はとばさない!!
        Checked = True
        Try
            OUTCNT = 0
            rs = dbj.ExecuteSql2(SQLSTRING)
            If rs.HasRows = True Then
                Do Until rs.Read = False
                    Dim NENDO As Date = rs("tb1_NENDO")
                    strwrt = ""
                    ' With TCD 3 the key ends in "03803".
                    strwrt &= Date.Parse(rs("tb1_NENDO")).ToString("yyyy") & Val(rs("tb1_TCD")).ToString("00") & "803"
                    strwrt &= "," & Val(rs("tb1_JB0031"))
                    strwrt &= "," & Val(rs("tb1_JB0032"))
                    strwrt &= "," & Val(rs("tb1_JB0033"))
                    strwrt &= "," & Val(rs("tb1_JB0034"))
                    strwrt &= "," & Val(rs("tb1_JB0035"))
                    strwrt &= "," & Val(rs("tb1_JB0036"))
                    strwrt &= "," & Val(rs("tb1_JB0038"))
                    sw.WriteLine(CNM_CUT(strwrt))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            FileOpen = False

        Catch ex As Exception
            Throw New Exception("JB61FD23 " & ex.Message, ex)
        Finally
            If FileOpen = True Then
                ' This runs only after an exception, so lines written before the failure are still
                ' flushed to the file.
                sw.Close()
            End If
            '正常データなしならＣＳＶファイルは削除する！(BSCLASSも同様） 2020.12.01  add lines
            If Checked = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT 'add
            End If

            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try
        JB61FD23 = True
        Return JB61FD23

    End Function
    ''' <summary>
    ''' Writes six values, JB0043 to JB0048, under key suffix "804". JB0041 and JB0042 are not
    ''' selected.
    ''' </summary>
    Public Function JB61FD24(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim SQLSTRING As String = ""
        Dim strwrt As String = ""
        Dim Checked As Boolean = False
        Dim FileOpen As Boolean = False

        SQLSTRING = "select "
        SQLSTRING &= " tb1.NENDO As tb1_NENDO"
        SQLSTRING &= ",tb1.TCD As tb1_TCD"
        SQLSTRING &= ",tb1.JB0043 As tb1_JB0043"
        SQLSTRING &= ",tb1.JB0044 As tb1_JB0044"
        SQLSTRING &= ",tb1.JB0045 As tb1_JB0045"
        SQLSTRING &= ",tb1.JB0046 As tb1_JB0046"
        SQLSTRING &= ",tb1.JB0047 As tb1_JB0047"
        SQLSTRING &= ",tb1.JB0048 As tb1_JB0048"
        SQLSTRING &= " from JB06011 As tb1 "
        SQLSTRING &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=888 "

        JB61FD24 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, enc)
        FileOpen = True

        'JBは未承認はとばさない!!
        Checked = True
        Try
            OUTCNT = 0
            rs = dbj.ExecuteSql2(SQLSTRING)
            If rs.HasRows = True Then
                Do Until rs.Read = False
                    Dim NENDO As Date = rs("tb1_NENDO")
                    strwrt = ""
                    ' With TCD 40 the key ends in "40804", and six comma-separated values follow.
                    strwrt &= Date.Parse(rs("tb1_NENDO")).ToString("yyyy") & Val(rs("tb1_TCD")).ToString("00") & "804"
                    strwrt &= "," & Val(rs("tb1_JB0043"))
                    strwrt &= "," & Val(rs("tb1_JB0044"))
                    strwrt &= "," & Val(rs("tb1_JB0045"))
                    strwrt &= "," & Val(rs("tb1_JB0046"))
                    strwrt &= "," & Val(rs("tb1_JB0047"))
                    strwrt &= "," & Val(rs("tb1_JB0048"))
                    sw.WriteLine(CNM_CUT(strwrt))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            FileOpen = False

        Catch ex As Exception
            Throw New Exception("JB61FD24 " & ex.Message, ex)
        Finally
            If FileOpen = True Then
                sw.Close()
            End If
            '正常データなしならＣＳＶファイルは削除する！(BSCLASSも同様） 2020.12.01  add lines
            If Checked = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' Even a call that matched no rows leaves JISCNT unchanged in effect, since it
                ' adds an OUTCNT of 0.
                JISCNT += OUTCNT 'add
            End If

            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try
        JB61FD24 = True
        Return JB61FD24

    End Function
    ''' <summary>
    ''' The widest export: eight values, JB0051 to JB0058, under key suffix "805".
    ''' </summary>
    Public Function JB61FD25(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As OdbcDataReader = Nothing
        Dim SQLSTRING As String = ""
        Dim strwrt As String = ""
        Dim Checked As Boolean = False
        Dim FileOpen As Boolean = False

        SQLSTRING = "select "
        SQLSTRING &= " tb1.NENDO As tb1_NENDO"
        SQLSTRING &= ",tb1.TCD As tb1_TCD"
        SQLSTRING &= ",tb1.JB0051 As tb1_JB0051"
        SQLSTRING &= ",tb1.JB0052 As tb1_JB0052"
        SQLSTRING &= ",tb1.JB0053 As tb1_JB0053"
        SQLSTRING &= ",tb1.JB0054 As tb1_JB0054"
        SQLSTRING &= ",tb1.JB0055 As tb1_JB0055"
        SQLSTRING &= ",tb1.JB0056 As tb1_JB0056"
        SQLSTRING &= ",tb1.JB0057 As tb1_JB0057"
        SQLSTRING &= ",tb1.JB0058 As tb1_JB0058"
        SQLSTRING &= " from JB06011 As tb1 "
        SQLSTRING &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=888 "

        JB61FD25 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, enc)
        FileOpen = True

        'JBは未承認はとばさない!!
        Checked = True
        Try
            OUTCNT = 0
            rs = dbj.ExecuteSql2(SQLSTRING)
            If rs.HasRows = True Then
                Do Until rs.Read = False
                    Dim NENDO As Date = rs("tb1_NENDO")
                    strwrt = ""
                    ' With TCD 1 the key ends in "01805", giving nine comma-separated fields per
                    ' line once the values are appended.
                    strwrt &= Date.Parse(rs("tb1_NENDO")).ToString("yyyy") & Val(rs("tb1_TCD")).ToString("00") & "805"
                    strwrt &= "," & Val(rs("tb1_JB0051"))
                    strwrt &= "," & Val(rs("tb1_JB0052"))
                    strwrt &= "," & Val(rs("tb1_JB0053"))
                    strwrt &= "," & Val(rs("tb1_JB0054"))
                    strwrt &= "," & Val(rs("tb1_JB0055"))
                    strwrt &= "," & Val(rs("tb1_JB0056"))
                    strwrt &= "," & Val(rs("tb1_JB0057"))
                    strwrt &= "," & Val(rs("tb1_JB0058"))
                    sw.WriteLine(CNM_CUT(strwrt))
                    OUTCNT += 1
                Loop
            End If
            ' The file is closed before the Finally block runs, so the existence check and the
            ' JISCNT update see the finished file.
            sw.Close()
            FileOpen = False

        Catch ex As Exception
            Throw New Exception("JB61FD25 " & ex.Message, ex)
        Finally
            If FileOpen = True Then
                sw.Close()
            End If
            '正常データなしならＣＳＶファイルは削除する！(BSCLASSも同様） 2020.12.01  add lines
            If Checked = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT 'add
            End If

            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try
        ' True is reached only when the query, the writes and the close all succeeded, because any
        ' exception was rethrown above.
        JB61FD25 = True
        Return JB61FD25

    End Function

End Class
