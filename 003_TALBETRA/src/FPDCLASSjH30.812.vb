' Exports aggregate rows of the JISY0812A公 table to a Shift_JIS text file, with one method for
' each output table code from 03 to 08. Each method builds a SELECT filtered by year (NENDO),
' prefecture number (TCD) and HCD=999, and runs it through the shared dbj object. It then appends
' one comma-separated line per returned row to the file at pPATH. Each line starts with a key made
' of the four-digit year, the two-digit TCD, a fixed "9" and the table code, followed by that
' table's columns passed through Val. The methods share the class fields OUTCNT, reset at the
' start of each call to count its lines, and JISCNT, which adds up those counts across calls, so
' several methods can append to the same file one after another.
Imports System.IO
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the table 03 lines from columns J0021 to J0029, leaving out J0024, in that order.
    ''' pﾈﾝﾄﾞ is compared as a quoted text literal and pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as a number. It returns True
    ''' when every row was written; a failure in the query or the writing reaches the caller as a
    ''' wrapped exception, not as a False result.
    ''' </summary>
    Public Function J07022公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim wrstr As String = ""
        Dim bolFileOpen As Boolean = False
        Dim blnFirst As Boolean = False
        'テキスト出力
        SQL = "select "
        ' Each column gets a tb1_ alias, and the loop below reads values back by those alias
        ' names, so renaming one side alone breaks the lookup.
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度
        SQL = SQL & ",tb1.TCD As tb1_TCD" '都道府県番号
        SQL = SQL & ",tb1.J0021 As tb1_J0021"
        SQL = SQL & ",tb1.J0022 As tb1_J0022"
        SQL = SQL & ",tb1.J0023 As tb1_J0023"
        SQL = SQL & ",tb1.J0025 As tb1_J0025"
        SQL = SQL & ",tb1.J0026 As tb1_J0026"
        SQL = SQL & ",tb1.J0027 As tb1_J0027"
        SQL = SQL & ",tb1.J0028 As tb1_J0028"
        SQL = SQL & ",tb1.J0029 As tb1_J0029"
        SQL = SQL & " from JISY0812A公 As tb1 "
        ' Doubling every single quote stops a quote inside pﾈﾝﾄﾞ from closing the SQL string
        ' literal early, e.g. 20'1 becomes '20''1'.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val reads only the leading number of the string and inserts it unquoted: "13" gives 13,
        ' " 13x" gives 13 and a non-numeric value gives 0. The HCD filter is fixed at 999 in every
        ' method of this file.
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        J07022公FD03 = False
        ' Code page 932 is Shift_JIS, so the file is written in that encoding rather than UTF-8.
        Dim Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode creates the file if it is absent and otherwise writes at its end, which
        ' keeps lines from earlier calls on the same path. The writer is opened before the Try, so
        ' a failure to open the file propagates without the method-name prefix.
        Dim objStreamWriter As StreamWriter = New StreamWriter(pPATH, True, Enc) '追加書込み
        bolFileOpen = True
        blnFirst = True
        Try
            ' OUTCNT counts only the lines written by this call; Finally adds it to JISCNT.
            OUTCNT = 0
            ' dbj.ExecuteSql2 hands back an open reader, and Finally disposes it.
            dr = dbj.ExecuteSql2(SQL)
            ' With no matching rows nothing is written, but the StreamWriter above has already
            ' created or opened the file.
            If dr.HasRows = True Then
                Do Until dr.Read() = False
                    Dim dtDate As Date = dr("tb1_NENDO")
                    ' NENDO is parsed as a date and only its four-digit year is kept. A value
                    ' DateTime.Parse cannot read throws here and stops the export through the
                    ' Catch below.
                    Dim strYear As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    ' TCD is padded to at least two digits: 1 becomes "01" and 47 stays "47".
                    Dim selSIKUCHOSON_CODE As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim selWARIFURI As String = "9"
                    Dim selHYO As String = "03"
                    wrstr = ""
                    ' The key joins the year, TCD, the fixed "9" and the table code; TCD 1 in
                    ' table 03 gives the year followed by "01903".
                    wrstr = wrstr & strYear & selSIKUCHOSON_CODE & selWARIFURI & selHYO
                    ' Val turns each column into a Double, and concatenation prints it without
                    ' padding, so a whole value of 12 prints as 12 with no decimal point.
                    wrstr = wrstr & "," & Val(dr("tb1_J0021"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0022"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0023"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0025"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0026"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0027"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0028"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0029"))
                    ' The whole assembled line, key and values together, passes through CNM_CUT
                    ' before WriteLine adds the line terminator.
                    objStreamWriter.WriteLine(Me.CNM_CUT(wrstr))
                    OUTCNT += 1
                Loop
            End If
            ' Closing here on success and clearing bolFileOpen keeps Finally from closing the
            ' writer a second time.
            objStreamWriter.Close() '閉じる
            bolFileOpen = False
        Catch ex As Exception
            ' The method-name prefix tells the caller which table export failed, and the original
            ' exception stays reachable as InnerException.
            Throw New Exception("J07022公FD03 " & ex.Message, ex)
        Finally
            ' This is true only when an exception interrupted the Try, so the file handle is still
            ' released before the exception leaves the method.
            If bolFileOpen = True Then
                objStreamWriter.Close() '閉じる
            End If
            If blnFirst = False And OUTCNT = 0 Then
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                ' Finally runs on both paths, so lines written before an exception are still added
                ' to JISCNT.
                JISCNT += OUTCNT
            End If
            ' dr is still Nothing if ExecuteSql2 itself threw, which is why it is checked before
            ' disposing.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' This is reached only when no exception occurred, because the Catch always rethrows.
        J07022公FD03 = True
    End Function


    ''' <summary>
    ''' Follows the same flow as J07022公FD03 but writes table 04 from J0031 to J0039, leaving out
    ''' J0034.
    ''' </summary>
    Public Function J07022公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim wrstr As String = ""
        Dim bolFileOpen As Boolean = False
        Dim blnFirst As Boolean = False
        'テキスト出力
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度
        SQL = SQL & ",tb1.TCD As tb1_TCD" '都道府県番号
        SQL = SQL & ",tb1.J0031 As tb1_J0031"
        SQL = SQL & ",tb1.J0032 As tb1_J0032"
        SQL = SQL & ",tb1.J0033 As tb1_J0033"
        SQL = SQL & ",tb1.J0035 As tb1_J0035"
        SQL = SQL & ",tb1.J0036 As tb1_J0036"
        SQL = SQL & ",tb1.J0037 As tb1_J0037"
        SQL = SQL & ",tb1.J0038 As tb1_J0038"
        SQL = SQL & ",tb1.J0039 As tb1_J0039"
        SQL = SQL & " from JISY0812A公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        J07022公FD04 = False
        Dim Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objStreamWriter As StreamWriter = New StreamWriter(pPATH, True, Enc) '追加書込み
        bolFileOpen = True
        blnFirst = True
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                Do Until dr.Read() = False
                    Dim dtDate As Date = dr("tb1_NENDO")
                    Dim strYear As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim selSIKUCHOSON_CODE As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim selWARIFURI As String = "9"
                    ' Only this code and the column list differ from table 03; TCD 13 would give
                    ' the year followed by "13904".
                    Dim selHYO As String = "04"
                    wrstr = ""
                    wrstr = wrstr & strYear & selSIKUCHOSON_CODE & selWARIFURI & selHYO
                    wrstr = wrstr & "," & Val(dr("tb1_J0031"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0032"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0033"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0035"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0036"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0037"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0038"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0039"))
                    objStreamWriter.WriteLine(Me.CNM_CUT(wrstr))
                    OUTCNT += 1
                Loop
            End If
            ' A successful close here flushes the buffered lines to disk before the Finally block
            ' runs.
            objStreamWriter.Close() '閉じる
            bolFileOpen = False
        Catch ex As Exception
            Throw New Exception("J07022公FD04 " & ex.Message, ex)
        Finally
            If bolFileOpen = True Then
                objStreamWriter.Close() '閉じる
            End If
            If blnFirst = False And OUTCNT = 0 Then
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                ' Unlike OUTCNT, which this call reset to 0, JISCNT keeps growing across every
                ' export method called on this instance.
                JISCNT += OUTCNT
            End If
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        J07022公FD04 = True
    End Function


    ''' <summary>
    ''' Writes table 05 from J0041 to J0049, leaving out J0044, with the same query, key and file
    ''' handling as table 03.
    ''' </summary>
    Public Function J07022公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim wrstr As String = ""
        Dim bolFileOpen As Boolean = False
        Dim blnFirst As Boolean = False
        'テキスト出力
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度
        SQL = SQL & ",tb1.TCD As tb1_TCD" '都道府県番号
        SQL = SQL & ",tb1.J0041 As tb1_J0041"
        SQL = SQL & ",tb1.J0042 As tb1_J0042"
        SQL = SQL & ",tb1.J0043 As tb1_J0043"
        SQL = SQL & ",tb1.J0045 As tb1_J0045"
        SQL = SQL & ",tb1.J0046 As tb1_J0046"
        SQL = SQL & ",tb1.J0047 As tb1_J0047"
        SQL = SQL & ",tb1.J0048 As tb1_J0048"
        SQL = SQL & ",tb1.J0049 As tb1_J0049"
        SQL = SQL & " from JISY0812A公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        J07022公FD05 = False
        Dim Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objStreamWriter As StreamWriter = New StreamWriter(pPATH, True, Enc) '追加書込み
        bolFileOpen = True
        blnFirst = True
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                Do Until dr.Read() = False
                    Dim dtDate As Date = dr("tb1_NENDO")
                    Dim strYear As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim selSIKUCHOSON_CODE As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim selWARIFURI As String = "9"
                    ' Table code "05" makes the key end in "905" after the two TCD digits, e.g.
                    ' year then "02905" for TCD 2.
                    Dim selHYO As String = "05"
                    wrstr = ""
                    wrstr = wrstr & strYear & selSIKUCHOSON_CODE & selWARIFURI & selHYO
                    wrstr = wrstr & "," & Val(dr("tb1_J0041"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0042"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0043"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0045"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0046"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0047"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0048"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0049"))
                    objStreamWriter.WriteLine(Me.CNM_CUT(wrstr))
                    OUTCNT += 1
                Loop
            End If
            objStreamWriter.Close() '閉じる
            bolFileOpen = False
        Catch ex As Exception
            Throw New Exception("J07022公FD05 " & ex.Message, ex)
        Finally
            If bolFileOpen = True Then
                ' Even when the exception came from a bad row, the lines already written stay in
                ' the file once the writer is closed here.
                objStreamWriter.Close() '閉じる
            End If
            If blnFirst = False And OUTCNT = 0 Then
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        J07022公FD05 = True
    End Function


    ''' <summary>
    ''' Writes table 06 from J0051 to J0059, leaving out J0054, in the same eight-value layout as
    ''' tables 03 to 05.
    ''' </summary>
    Public Function J07022公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim wrstr As String = ""
        Dim bolFileOpen As Boolean = False
        Dim blnFirst As Boolean = False
        'テキスト出力
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度
        SQL = SQL & ",tb1.TCD As tb1_TCD" '都道府県番号
        SQL = SQL & ",tb1.J0051 As tb1_J0051"
        SQL = SQL & ",tb1.J0052 As tb1_J0052"
        SQL = SQL & ",tb1.J0053 As tb1_J0053"
        SQL = SQL & ",tb1.J0055 As tb1_J0055"
        SQL = SQL & ",tb1.J0056 As tb1_J0056"
        SQL = SQL & ",tb1.J0057 As tb1_J0057"
        SQL = SQL & ",tb1.J0058 As tb1_J0058"
        SQL = SQL & ",tb1.J0059 As tb1_J0059"
        SQL = SQL & " from JISY0812A公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        J07022公FD06 = False
        Dim Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objStreamWriter As StreamWriter = New StreamWriter(pPATH, True, Enc) '追加書込み
        bolFileOpen = True
        blnFirst = True
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                Do Until dr.Read() = False
                    Dim dtDate As Date = dr("tb1_NENDO")
                    Dim strYear As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    ' Val on the reader value gives a Double, so a TCD stored as text such as "7"
                    ' still formats as "07".
                    Dim selSIKUCHOSON_CODE As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim selWARIFURI As String = "9"
                    Dim selHYO As String = "06"
                    wrstr = ""
                    wrstr = wrstr & strYear & selSIKUCHOSON_CODE & selWARIFURI & selHYO
                    wrstr = wrstr & "," & Val(dr("tb1_J0051"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0052"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0053"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0055"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0056"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0057"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0058"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0059"))
                    objStreamWriter.WriteLine(Me.CNM_CUT(wrstr))
                    OUTCNT += 1
                Loop
            End If
            objStreamWriter.Close() '閉じる
            bolFileOpen = False
        Catch ex As Exception
            Throw New Exception("J07022公FD06 " & ex.Message, ex)
        Finally
            If bolFileOpen = True Then
                objStreamWriter.Close() '閉じる
            End If
            If blnFirst = False And OUTCNT = 0 Then
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        J07022公FD06 = True
    End Function


    ''' <summary>
    ''' Table 07 carries only three value columns, J0061 to J0063, so each line holds the key
    ''' followed by three numbers.
    ''' </summary>
    Public Function J07022公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim wrstr As String = ""
        Dim bolFileOpen As Boolean = False
        Dim blnFirst As Boolean = False
        'テキスト出力
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度
        SQL = SQL & ",tb1.TCD As tb1_TCD" '都道府県番号
        SQL = SQL & ",tb1.J0061 As tb1_J0061"
        SQL = SQL & ",tb1.J0062 As tb1_J0062"
        SQL = SQL & ",tb1.J0063 As tb1_J0063"
        SQL = SQL & " from JISY0812A公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        J07022公FD07 = False
        Dim Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objStreamWriter As StreamWriter = New StreamWriter(pPATH, True, Enc) '追加書込み
        bolFileOpen = True
        blnFirst = True
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                Do Until dr.Read() = False
                    Dim dtDate As Date = dr("tb1_NENDO")
                    Dim strYear As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim selSIKUCHOSON_CODE As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim selWARIFURI As String = "9"
                    Dim selHYO As String = "07"
                    wrstr = ""
                    wrstr = wrstr & strYear & selSIKUCHOSON_CODE & selWARIFURI & selHYO
                    ' Fewer columns here than in the other tables means a reader of the combined
                    ' file must tell lines apart by the table code in the key.
                    wrstr = wrstr & "," & Val(dr("tb1_J0061"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0062"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0063"))
                    objStreamWriter.WriteLine(Me.CNM_CUT(wrstr))
                    OUTCNT += 1
                Loop
            End If
            objStreamWriter.Close() '閉じる
            bolFileOpen = False
        Catch ex As Exception
            Throw New Exception("J07022公FD07 " & ex.Message, ex)
        Finally
            If bolFileOpen = True Then
                objStreamWriter.Close() '閉じる
            End If
            If blnFirst = False And OUTCNT = 0 Then
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        J07022公FD07 = True
    End Function


    ''' <summary>
    ''' Table 08 reads seven columns, J0071 to J0079 without J0074 and J0077, so its lines hold the
    ''' key plus seven values.
    ''' </summary>
    Public Function J07022公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim wrstr As String = ""
        Dim bolFileOpen As Boolean = False
        Dim blnFirst As Boolean = False
        'テキスト出力
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度
        SQL = SQL & ",tb1.TCD As tb1_TCD" '都道府県番号
        SQL = SQL & ",tb1.J0071 As tb1_J0071"
        SQL = SQL & ",tb1.J0072 As tb1_J0072"
        SQL = SQL & ",tb1.J0073 As tb1_J0073"
        SQL = SQL & ",tb1.J0075 As tb1_J0075"
        SQL = SQL & ",tb1.J0076 As tb1_J0076"
        SQL = SQL & ",tb1.J0078 As tb1_J0078"
        SQL = SQL & ",tb1.J0079 As tb1_J0079"
        SQL = SQL & " from JISY0812A公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        J07022公FD08 = False
        Dim Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objStreamWriter As StreamWriter = New StreamWriter(pPATH, True, Enc) '追加書込み
        bolFileOpen = True
        blnFirst = True
        Try
            OUTCNT = 0
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                Do Until dr.Read() = False
                    Dim dtDate As Date = dr("tb1_NENDO")
                    Dim strYear As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim selSIKUCHOSON_CODE As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim selWARIFURI As String = "9"
                    ' Table code "08" gives keys ending in "908", e.g. the year followed by
                    ' "47908" for TCD 47.
                    Dim selHYO As String = "08"
                    wrstr = ""
                    wrstr = wrstr & strYear & selSIKUCHOSON_CODE & selWARIFURI & selHYO
                    wrstr = wrstr & "," & Val(dr("tb1_J0071"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0072"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0073"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0075"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0076"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0078"))
                    wrstr = wrstr & "," & Val(dr("tb1_J0079"))
                    ' Each row produces exactly one line, so OUTCNT equals the number of rows the
                    ' reader returned once the loop ends.
                    objStreamWriter.WriteLine(Me.CNM_CUT(wrstr))
                    OUTCNT += 1
                Loop
            End If
            objStreamWriter.Close() '閉じる
            bolFileOpen = False
        Catch ex As Exception
            Throw New Exception("J07022公FD08 " & ex.Message, ex)
        Finally
            If bolFileOpen = True Then
                objStreamWriter.Close() '閉じる
            End If
            If blnFirst = False And OUTCNT = 0 Then
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            ' Disposing the reader last releases it whether the export finished or failed.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        J07022公FD08 = True
    End Function

End Class
