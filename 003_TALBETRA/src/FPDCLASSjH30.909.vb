' Exports per-prefecture rows from the JISK04公 and JISK04B公 tables into one comma-separated text
' file, with one public function per output layout (表面 codes 01 to 06). Each function builds a
' SELECT filtered on year, prefecture code and HCD=999, runs it through dbj.ExecuteSql2, and
' writes each row as a fixed key (year, prefecture, the constant 9, the 表面 code) followed by that
' layout's columns. JK41公FD01 opens the path for overwrite and the other five open it for append.
' FD01 must therefore run before the others when they share a path, or it erases their lines. All
' six share the class-level counters OUTCNT, reset by each call to the rows it wrote, and JISCNT,
' which adds those counts up across calls.
Imports System.IO

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Writes the 表面 04 line, the two totals J0081 and J0082 from JISK04B公, appended to pPATH. It
    ''' returns True on success; any failure inside the Try is rethrown with the function name
    ''' prefixed, so the caller never receives False.
    ''' </summary>
    Public Function JK41B公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim outSTR As String = ""
        Dim MYFILE As Boolean = False
        ' OPENFLG records whether OutFile still needs closing, so Finally closes it only when the
        ' Try body did not reach its own Close.
        Dim OPENFLG As Boolean = False
        '実 行
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0081 As tb1_J0081"
        strSQL = strSQL & ",tb1.J0082 As tb1_J0082"
        strSQL = strSQL & " from JISK04B公 As tb1 "
        ' The year is embedded as a quoted literal with single quotes doubled. The prefecture code
        ' passes through Val and then CStr, so "13" becomes 13, "01" becomes 1 and a non-numeric
        ' value becomes 0.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "
        ' Preset to False, but the function only exits by reaching the final True assignment or by
        ' throwing.
        JK41B公FD04 = False
        ' Code page 932 is the Windows Japanese Shift-JIS encoding, so the file is written in
        ' Shift-JIS whatever the variable is called.
        Dim EncUTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before the Try, so a bad or locked path throws straight to the
        ' caller without the name prefix and without touching OUTCNT or JISCNT. True means append:
        ' lines go after whatever FD01 or earlier calls wrote.
        Dim OutFile = New StreamWriter(pPATH, True, EncUTF8)
        ' Setting MYFILE to True disables the empty-output delete in Finally, so a zero-row call
        ' never removes a file that earlier calls filled.
        MYFILE = True
        OPENFLG = True
        Try
            ' OUTCNT is reset at the start of each call, so after the loop it holds only this
            ' call's row count, which Finally then adds to JISCNT.
            OUTCNT = 0
            dbReader = dbj.ExecuteSql2(strSQL)
            ' With no matching rows nothing is written, and the file is left exactly as it was
            ' found.
            If dbReader.HasRows Then
                While dbReader.Read
                    Dim wH29年度 As Date = dbReader("tb1_NENDO")
                    ' NENDO is parsed as a date and cut down to its year, so 2017/04/01 gives
                    ' 2017. A value that Date.Parse cannot read throws and is rewrapped below.
                    Dim wNENDO As String = Date.Parse(dbReader("tb1_NENDO")).ToString("yyyy")                                            '年度
                    ' Val followed by format 00 pads single-digit codes (1 becomes 01), keeping
                    ' the key at a fixed width.
                    Dim wTCD As String = Val(dbReader("tb1_TCD")).ToString("00")                                                            '都道府県コード
                    Dim wCITY As String = "9"                                                                                               '市区町村計
                    Dim wHYOMEN As String = "04"                                                                                            '表面コード
                    outSTR = ""
                    ' The key parts are joined with no separators, so 2017, 13, 9 and 04 give
                    ' 201713904.
                    outSTR = outSTR & wNENDO & wTCD & wCITY & wHYOMEN                         '一連番号
                    ' Val returns a Double, so whole numbers print without decimals. A row holding
                    ' 120 and 45 yields 201713904,120,45.
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0081"))                                                                      '住景合計
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0082"))                                                                      '調期合計
                    ' Each finished line passes through CNM_CUT before it is written.
                    OutFile.WriteLine(CNM_CUT(outSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' Closing here flushes the buffered output. Clearing OPENFLG next stops Finally from
            ' closing the writer a second time.
            OutFile.Close()
            OPENFLG = False
        Catch ex As Exception
            ' Wrapping keeps the original exception as InnerException and prefixes the function
            ' name, so the caller can tell which export failed.
            Throw New Exception("JK41B公FD04 " & ex.Message, ex)
        Finally
            If OPENFLG = True Then
                OutFile.Close()
            End If
            ' MYFILE is True here, so this branch never deletes. The else always runs and adds
            ' this call's count (possibly 0) to JISCNT, even while an exception is propagating.
            If MYFILE = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, and only if ExecuteSql2 returned one.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        JK41B公FD04 = True
    End Function
    ''' <summary>
    ''' Same flow as FD04, but with 表面 code 05 and columns J0061 and J0062 of JISK04B公. It also
    ''' appends and never deletes the file.
    ''' </summary>
    Public Function JK41B公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim outSTR As String = ""
        Dim MYFILE As Boolean = False
        Dim OPENFLG As Boolean = False
        '実 行
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0061 As tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 As tb1_J0062"
        strSQL = strSQL & " from JISK04B公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "
        JK41B公FD05 = False
        Dim EncUTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim OutFile = New StreamWriter(pPATH, True, EncUTF8)
        MYFILE = True
        OPENFLG = True
        Try
            OUTCNT = 0
            dbReader = dbj.ExecuteSql2(strSQL)
            If dbReader.HasRows Then
                While dbReader.Read
                    Dim wH29年度 As Date = dbReader("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(dbReader("tb1_NENDO")).ToString("yyyy")                                            '年度
                    Dim wTCD As String = Val(dbReader("tb1_TCD")).ToString("00")                                                            '都道府県コード
                    Dim wCITY As String = "9"                                                                                               '市区町村計
                    ' Only this constant and the two selected columns distinguish this output from
                    ' FD04's. The same year and prefecture give the key 201713905.
                    Dim wHYOMEN As String = "05"                                                                                            '表面コード
                    outSTR = ""
                    outSTR = outSTR & wNENDO & wTCD & wCITY & wHYOMEN                         '一連番号
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0061"))                                                                      '住景合計
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0062"))                                                                      '調期合計
                    OutFile.WriteLine(CNM_CUT(outSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            OutFile.Close()
            OPENFLG = False
        Catch ex As Exception
            Throw New Exception("JK41B公FD05 " & ex.Message, ex)
        Finally
            If OPENFLG = True Then
                OutFile.Close()
            End If
            ' Because MYFILE is True, a zero-row result keeps the file, and the count still goes
            ' into JISCNT.
            If MYFILE = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        JK41B公FD05 = True
    End Function
    ''' <summary>
    ''' Third JISK04B公 export, 表面 06, which writes J0091 and J0092 after the key. It uses the same
    ''' filter, append mode and counter handling as FD04.
    ''' </summary>
    Public Function JK41B公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim outSTR As String = ""
        Dim MYFILE As Boolean = False
        Dim OPENFLG As Boolean = False
        '実 行
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0091 As tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 As tb1_J0092"
        strSQL = strSQL & " from JISK04B公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "
        JK41B公FD06 = False
        Dim EncUTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim OutFile = New StreamWriter(pPATH, True, EncUTF8)
        MYFILE = True
        OPENFLG = True
        Try
            OUTCNT = 0
            dbReader = dbj.ExecuteSql2(strSQL)
            If dbReader.HasRows Then
                While dbReader.Read
                    Dim wH29年度 As Date = dbReader("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(dbReader("tb1_NENDO")).ToString("yyyy")                                            '年度
                    Dim wTCD As String = Val(dbReader("tb1_TCD")).ToString("00")                                                            '都道府県コード
                    Dim wCITY As String = "9"                                                                                               '市区町村計
                    ' The key ends in 06 here, so a 2017 row for prefecture 13 starts with
                    ' 201713906.
                    Dim wHYOMEN As String = "06"                                                                                            '表面コード
                    outSTR = ""
                    outSTR = outSTR & wNENDO & wTCD & wCITY & wHYOMEN                         '一連番号
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0091"))                                                                      '住景合計
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0092"))                                                                      '調期合計
                    OutFile.WriteLine(CNM_CUT(outSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            OutFile.Close()
            OPENFLG = False
        Catch ex As Exception
            Throw New Exception("JK41B公FD06 " & ex.Message, ex)
        Finally
            If OPENFLG = True Then
                OutFile.Close()
            End If
            If MYFILE = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        JK41B公FD06 = True
    End Function
    ''' <summary>
    ''' Writes the 表面 01 line from JISK04公. Text columns are quoted, and the date J0004 is split
    ''' into era, month and day fields. It is the only function here that overwrites pPATH and that
    ''' may delete it.
    ''' </summary>
    Public Function JK41公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim outSTR As String = ""
        ' MYFILE is never set True in this function, so Finally deletes pPATH when no row was
        ' written, leaving no empty file behind.
        Dim MYFILE As Boolean = False
        Dim OPENFLG As Boolean = False
        '実 行
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0002 As tb1_J0002"
        strSQL = strSQL & ",tb1.J0003 As tb1_J0003"
        strSQL = strSQL & ",tb1.J0004 As tb1_J0004"
        strSQL = strSQL & ",tb1.J0151 As tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 As tb1_J0152"
        strSQL = strSQL & ",tb1.J0153 As tb1_J0153"
        strSQL = strSQL & ",tb1.J0154 As tb1_J0154"
        strSQL = strSQL & " from JISK04公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "
        JK41公FD01 = False
        Dim EncUTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' False creates or truncates the file, discarding earlier content. The other functions
        ' append, so running this one after them on the same path erases their lines.
        Dim OutFile = New StreamWriter(pPATH, False, EncUTF8)
        OPENFLG = True
        Try
            OUTCNT = 0
            dbReader = dbj.ExecuteSql2(strSQL)
            If dbReader.HasRows Then
                While dbReader.Read
                    Dim wH29年度 As Date = dbReader("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(dbReader("tb1_NENDO")).ToString("yyyy")                                           '年度
                    Dim wTCD As String = Val(dbReader("tb1_TCD")).ToString("00")                                                            '都道府県コード
                    Dim wCITY As String = "9"                                                                                               '市区町村計
                    Dim wHYOMEN As String = "01"                                                                                            '表面コード
                    outSTR = ""
                    outSTR = outSTR & wNENDO & wTCD & wCITY & wHYOMEN
                    ' Null and empty values both become a bare empty field. Anything else is
                    ' wrapped in double quotes as stored, so ABC is written as "ABC".
                    If IsDBNull(dbReader("tb1_J0002")) = False Then                                                                         '居住開始時期 和暦
                        If dbReader("tb1_J0002") <> "" Then
                            outSTR = outSTR & ",""" & dbReader("tb1_J0002") & """"
                        Else
                            outSTR = outSTR & ","
                        End If
                    Else
                        outSTR = outSTR & ","
                    End If
                    If IsDBNull(dbReader("tb1_J0003")) = False Then                                                                         '居住開始時期
                        If dbReader("tb1_J0003") <> "" Then
                            outSTR = outSTR & ",""" & dbReader("tb1_J0003") & """"
                        Else
                            outSTR = outSTR & ","
                        End If
                    Else
                        outSTR = outSTR & ","
                    End If
                    ' A null J0004 leaves all three date fields empty. Otherwise the value is
                    ' passed to GetWareki2 with JJ to produce the first of the three.
                    If IsDBNull(dbReader("tb1_J0004")) = False Then                                                                         '調査年月 年号付き和暦
                        outSTR = outSTR & "," & GetWareki2(dbReader("tb1_J0004"), "JJ")
                    Else
                        outSTR = outSTR & ","
                    End If
                    If IsDBNull(dbReader("tb1_J0004")) = False Then                                                                         '調査年月 月 MM
                        ' Month and day come from Date.Parse of the same value, two digits each,
                        ' so 2017/10/05 gives 10 and then 05.
                        outSTR = outSTR & "," & Date.Parse(dbReader("tb1_J0004")).ToString("MM")
                    Else
                        outSTR = outSTR & ","
                    End If
                    If IsDBNull(dbReader("tb1_J0004")) = False Then                                                                         '調査年月 日 dd
                        outSTR = outSTR & "," & Date.Parse(dbReader("tb1_J0004")).ToString("dd")
                    Else
                        outSTR = outSTR & ","
                    End If
                    ' J0151 to J0153 follow the same rule as J0002: quoted when non-empty, a bare
                    ' empty field when null or empty.
                    If IsDBNull(dbReader("tb1_J0151")) = False Then                                                                         '選管番号
                        If dbReader("tb1_J0151") <> "" Then
                            outSTR = outSTR & ",""" & dbReader("tb1_J0151") & """"
                        Else
                            outSTR = outSTR & ","
                        End If
                    Else
                        outSTR = outSTR & ","
                    End If
                    If IsDBNull(dbReader("tb1_J0152")) = False Then                                                                         '事務処理の都道府県名
                        If dbReader("tb1_J0152") <> "" Then
                            outSTR = outSTR & ",""" & dbReader("tb1_J0152") & """"
                        Else
                            outSTR = outSTR & ","
                        End If
                    Else
                        outSTR = outSTR & ","
                    End If
                    If IsDBNull(dbReader("tb1_J0153")) = False Then                                                                         '事務処理の市区町村名
                        If dbReader("tb1_J0153") <> "" Then
                            outSTR = outSTR & ",""" & dbReader("tb1_J0153") & """"
                        Else
                            outSTR = outSTR & ","
                        End If
                    Else
                        outSTR = outSTR & ","
                    End If
                    ' J0154 is always quoted, so a null or empty value gives "" rather than a bare
                    ' empty field. Each row has ten fields: key, J0002, J0003, era, month, day,
                    ' J0151, J0152, J0153 and J0154.
                    outSTR = outSTR & ",""" & If(IsDBNull(dbReader("tb1_J0154")) = False, dbReader("tb1_J0154"), "") & """"  '事務処理の選挙区名
                    OutFile.WriteLine(CNM_CUT(outSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            OutFile.Close()
            OPENFLG = False
        Catch ex As Exception
            Throw New Exception("JK41公FD01 " & ex.Message, ex)
        Finally
            If OPENFLG = True Then
                OutFile.Close()
            End If
            ' MYFILE stays False here, so zero rows plus an existing file deletes it. That
            ' includes the case where the query threw before any row was written. Otherwise the
            ' count joins JISCNT.
            If MYFILE = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        JK41公FD01 = True
    End Function
    ''' <summary>
    ''' Writes the 表面 02 line from JISK04公: the key followed by four counts, J0011 to J0014, one per
    ''' elapsed-month range in the inline notes. It appends like FD04.
    ''' </summary>
    Public Function JK41公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim outSTR As String = ""
        Dim MYFILE As Boolean = False
        Dim OPENFLG As Boolean = False
        '実 行
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ",tb1.J0014 As tb1_J0014"
        strSQL = strSQL & " from JISK04公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "
        JK41公FD02 = False
        Dim EncUTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim OutFile = New StreamWriter(pPATH, True, EncUTF8)
        MYFILE = True
        OPENFLG = True
        Try
            OUTCNT = 0
            dbReader = dbj.ExecuteSql2(strSQL)
            If dbReader.HasRows Then
                While dbReader.Read
                    Dim wH29年度 As Date = dbReader("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(dbReader("tb1_NENDO")).ToString("yyyy")                               '年度
                    Dim wTCD As String = Val(dbReader("tb1_TCD")).ToString("00")                                            '都道府県コード
                    Dim wCITY As String = "9"                                                                               '市区町村計
                    Dim wHYOMEN As String = "02"                                                                            '表面コード
                    outSTR = ""
                    outSTR = outSTR & wNENDO & wTCD & wCITY & wHYOMEN
                    ' Each count goes through Val, so values 3, 0, 1 and 2 for year 2017 and
                    ' prefecture 13 produce 201713902,3,0,1,2.
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0011"))                                                      '0－1か月未満
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0012"))                                                      '1－2か月未満
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0013"))                                                      '2－3か月未満
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0014"))                                                      '3か月以上
                    OutFile.WriteLine(CNM_CUT(outSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            OutFile.Close()
            OPENFLG = False
        Catch ex As Exception
            Throw New Exception("JK41公FD02 " & ex.Message, ex)
        Finally
            If OPENFLG = True Then
                OutFile.Close()
            End If
            ' MYFILE is True, so nothing is deleted and this call's count is added to JISCNT.
            If MYFILE = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        JK41公FD02 = True
    End Function
    ''' <summary>
    ''' Writes the 表面 03 line: four counts, J0021 to J0024 from JISK04公, split by the location
    ''' categories in the inline notes. It uses the same filter and append behaviour as FD02.
    ''' </summary>
    Public Function JK41公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim outSTR As String = ""
        Dim MYFILE As Boolean = False
        Dim OPENFLG As Boolean = False
        '実 行
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0021 As tb1_J0021"
        strSQL = strSQL & ",tb1.J0022 As tb1_J0022"
        strSQL = strSQL & ",tb1.J0023 As tb1_J0023"
        strSQL = strSQL & ",tb1.J0024 As tb1_J0024"
        strSQL = strSQL & " from JISK04公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "
        JK41公FD03 = False
        Dim EncUTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim OutFile = New StreamWriter(pPATH, True, EncUTF8)
        MYFILE = True
        OPENFLG = True
        Try
            OUTCNT = 0
            dbReader = dbj.ExecuteSql2(strSQL)
            If dbReader.HasRows Then
                While dbReader.Read
                    Dim wH29年度 As Date = dbReader("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(dbReader("tb1_NENDO")).ToString("yyyy")                               '年度
                    Dim wTCD As String = Val(dbReader("tb1_TCD")).ToString("00")                                            '都道府県コード
                    Dim wCITY As String = "9"                                                                               '市区町村計
                    Dim wHYOMEN As String = "03"                                                                            '表面コード
                    outSTR = ""
                    ' The key ends in 03, so a 2017 row for prefecture 1 starts with 201701903,
                    ' the code padded to 01.
                    outSTR = outSTR & wNENDO & wTCD & wCITY & wHYOMEN
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0021"))                                                      '管内
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0022"))                                                      '管外
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0023"))                                                      '都道府県外
                    outSTR = outSTR & "," & Val(dbReader("tb1_J0024"))                                                      '不詳
                    OutFile.WriteLine(CNM_CUT(outSTR))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            OutFile.Close()
            OPENFLG = False
        Catch ex As Exception
            Throw New Exception("JK41公FD03 " & ex.Message, ex)
        Finally
            If OPENFLG = True Then
                OutFile.Close()
            End If
            ' As in the other appending functions, this branch never deletes, and the row count
            ' always reaches JISCNT.
            If MYFILE = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        JK41公FD03 = True
    End Function

End Class
