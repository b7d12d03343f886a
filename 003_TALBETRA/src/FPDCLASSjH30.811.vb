' Exports yearly figures from the JISY0812公 and JISY0812A公 tables into a Shift_JIS comma-separated
' text file, with one method per record code (16 to 20, 01 and 02). Each method passes a query to
' dbj.ExecuteSql2 for the rows matching the given year and numeric code with HCD 999. For each row
' it builds a line of year, two-digit TCD, a fixed "9" and its own record code, followed by its
' columns, and writes that line through CNM_CUT. All methods share the class counters: OUTCNT is
' reset to each method's line count, and that count is added to the running total JISCNT.
' J07022公FD01 opens the file for overwrite and deletes it when it wrote nothing, while the other
' methods append, so when several methods write to one path FD01 must run first or it discards the
' earlier lines.
Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' J07021公FD16               '市民税・県民税
    ''' </summary>
    Public Function J07021公FD16(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader comes from dbj.ExecuteSql2 and is disposed in Finally. It stays Nothing if
        ' the query call throws, and the Finally check allows for that.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim prnWork As String = ""
        ' WriteErr is True from the moment the writer opens until Close succeeds, so Finally
        ' closes the writer only when the Try body did not reach that Close.
        Dim WriteErr As Boolean = False
        ' AppendMode gates the delete-on-empty step in Finally. Appending methods set it to True
        ' so that a shared file holding earlier lines is never removed here.
        Dim AppendMode As Boolean = False
        Dim HCD As String

        ''コマンド作成 
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0151 As tb1_J0151"
        strSQL += ",tb1.J0152 As tb1_J0152"
        strSQL += " from JISY0812公 As tb1 "
        ' The year is quoted, with any embedded apostrophes doubled. The code goes through Val and
        ' is written bare as a number: "13" becomes 13, and text with no leading digits becomes 0,
        ' which then matches TCD=0. Only HCD=999 rows are read; the code on each output line is
        ' the method's own, not 999.
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        Dim e As Boolean = False

        ' Code page 932 is Shift_JIS. Every method writes with it, so lines from several methods
        ' in one file share one encoding.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before Try with append set: an existing file keeps its lines and a
        ' missing one is created. A failure here reaches the caller without the method-name
        ' prefix, and OUTCNT and JISCNT stay as they were.
        Dim writer2 As StreamWriter = New StreamWriter(pPATH, True, enc)
        WriteErr = True
        AppendMode = True

        Try
            ' OUTCNT is a class-level counter, reset here so that Finally adds only this method's
            ' lines to JISCNT.
            OUTCNT = 0

            'データリーダーで取得 
            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                While dr.Read

                    ' NENDO must convert to a date here and parse again on the next line. A value
                    ' that does not parse throws, and Catch rethrows it with the method name.
                    Dim dtNENDO As Date = CDate(dr("tb1_NENDO"))
                    ' Only the four-digit year is kept; for example, a NENDO of 2023/04/01 gives
                    ' "2023".
                    Dim prn_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")         '年度
                    ' Val turns the code into a Double and "00" pads it to two digits: 5 gives
                    ' "05" and 47 stays "47". A three-digit value is not cut.
                    Dim prn_TCD As String = Val(dr("tb1_TCD")).ToString("00")                          '団体コード
                    Dim prn_KBN As String = "9"

                    HCD = "16"

                    prnWork = ""
                    ' The key is year, code, the fixed "9" and the record code, with no
                    ' separators. Year 2023 and TCD 5 give "202305916".
                    prnWork = prnWork & prn_NENDO & prn_TCD & prn_KBN & HCD

                    ' Each figure goes through Val, so it is written as a plain number after a
                    ' comma; J0151 of 120 and J0152 of 3400 give "202305916,120,3400". When a
                    ' column holds text, Val reads only its leading numeric part, so "1,234" would
                    ' become 1.
                    prnWork = prnWork & "," & Val(dr("tb1_J0151"))                                         '項目名称
                    prnWork = prnWork & "," & Val(dr("tb1_J0152"))                                         '項目值

                    writer2.WriteLine(CNM_CUT(prnWork))
                    ' OUTCNT grows only after a successful write, so after a failure partway
                    ' through the rows it holds the number of lines already written.
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' Closing inside Try flushes the buffered lines, so a flush failure is also caught and
            ' wrapped. Clearing WriteErr afterwards stops Finally from closing the writer a second
            ' time.
            writer2.Close()
            WriteErr = False
        Catch ex As Exception
            ' The method name in the message tells the caller which record failed, and the
            ' original exception is kept as InnerException.
            Throw New Exception("J07021公FD16 " & ex.Message, ex)
        Finally
            If WriteErr = True Then
                writer2.Close()
            End If
            ' In the appending methods AppendMode is True, so this branch never deletes. OUTCNT
            ' always goes to JISCNT, even when only some rows were written before a failure.
            If AppendMode = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)                                                    'ﾌｧｲﾙを消去
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' Disposing the reader here covers both the normal end and a rethrown failure.
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        ' The result is always True once control gets here. Failures surface only as exceptions,
        ' so a caller never sees False.
        e = True
        Return e

    End Function
    ''' <summary>
    ''' J07021公FD17               '事業所税
    ''' </summary>
    Public Function J07021公FD17(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim prnWork As String = ""
        Dim WriteErr As Boolean = False
        Dim AppendMode As Boolean = False
        Dim HCD As String

        ''コマンド作成 
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        ' Eight figures are selected: J0161 to J0163 and J0165 to J0169, with J0164 not read. They
        ' are written in this same order after the key.
        strSQL += ",tb1.J0161 As tb1_J0161"
        strSQL += ",tb1.J0162 As tb1_J0162"
        strSQL += ",tb1.J0163 As tb1_J0163"
        strSQL += ",tb1.J0165 As tb1_J0165"
        strSQL += ",tb1.J0166 As tb1_J0166"
        strSQL += ",tb1.J0167 As tb1_J0167"
        strSQL += ",tb1.J0168 As tb1_J0168"
        strSQL += ",tb1.J0169 As tb1_J0169"
        strSQL += " from JISY0812公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        Dim e As Boolean = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Like J07021公FD16, this method appends, so its lines follow whatever the file already
        ' holds.
        Dim writer2 As StreamWriter = New StreamWriter(pPATH, True, enc)
        WriteErr = True
        AppendMode = True

        Try
            OUTCNT = 0

            'データリーダーで取得 
            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                While dr.Read

                    Dim dtNENDO As Date = CDate(dr("tb1_NENDO"))
                    Dim prn_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")         '年度
                    Dim prn_TCD As String = Val(dr("tb1_TCD")).ToString("00")                          '団体コード
                    Dim prn_KBN As String = "9"

                    ' The layout matches J07021公FD16 with record code 17; year 2023 and TCD 5 give
                    ' the key "202305917".
                    HCD = "17"

                    prnWork = ""
                    prnWork = prnWork & prn_NENDO & prn_TCD & prn_KBN & HCD


                    ' The line carries the key plus eight comma-separated Val results, whose
                    ' positions are fixed by the order of these statements.
                    prnWork = prnWork & "," & Val(dr("tb1_J0161"))                                         '項目ア(ｱ)当初予算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0162"))                                         '項目ア(ｱ)補正後予算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0163"))                                         '項目ア(ｱ)決算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0165"))                                         '項目ア(ｲ)当初予算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0166"))                                         '項目ア(ｲ)補正後予算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0167"))                                         '項目ア(ｲ)決算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0168"))                                         '項目ア計(ｱ)当初予算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0169"))                                         '項目ア計(ｱ)決算額


                    writer2.WriteLine(CNM_CUT(prnWork))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            writer2.Close()
            WriteErr = False
        Catch ex As Exception
            Throw New Exception("J07021公FD17 " & ex.Message, ex)
        Finally
            If WriteErr = True Then
                writer2.Close()
            End If
            If AppendMode = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)                                                    'ﾌｧｲﾙを消去
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        e = True
        Return e

    End Function
    ''' <summary>
    ''' J07021公FD18               '固定資産税
    ''' </summary>
    Public Function J07021公FD18(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim prnWork As String = ""
        Dim WriteErr As Boolean = False
        Dim AppendMode As Boolean = False
        Dim HCD As String

        ''コマンド作成 
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        ' The shape is the same as J07021公FD17 over the 0170 range: J0171 to J0173 and J0175 to
        ' J0179, with J0174 left out.
        strSQL += ",tb1.J0171 As tb1_J0171"
        strSQL += ",tb1.J0172 As tb1_J0172"
        strSQL += ",tb1.J0173 As tb1_J0173"
        strSQL += ",tb1.J0175 As tb1_J0175"
        strSQL += ",tb1.J0176 As tb1_J0176"
        strSQL += ",tb1.J0177 As tb1_J0177"
        strSQL += ",tb1.J0178 As tb1_J0178"
        strSQL += ",tb1.J0179 As tb1_J0179"
        strSQL += " from JISY0812公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        Dim e As Boolean = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer2 As StreamWriter = New StreamWriter(pPATH, True, enc)
        WriteErr = True
        AppendMode = True

        Try
            OUTCNT = 0

            'データリーダーで取得 
            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                While dr.Read

                    Dim dtNENDO As Date = CDate(dr("tb1_NENDO"))
                    Dim prn_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")         '年度
                    Dim prn_TCD As String = Val(dr("tb1_TCD")).ToString("00")                          '団体コード
                    Dim prn_KBN As String = "9"

                    ' Record code 18 marks these lines, while the query still selects the HCD=999
                    ' row.
                    HCD = "18"

                    prnWork = ""
                    prnWork = prnWork & prn_NENDO & prn_TCD & prn_KBN & HCD

                    prnWork = prnWork & "," & Val(dr("tb1_J0171"))                                         '項目ア(ｱ)当初予算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0172"))                                         '項目ア(ｱ)補正後予算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0173"))                                         '項目ア(ｱ)決算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0175"))                                         '項目ア(ｲ)当初予算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0176"))                                         '項目ア(ｲ)補正後予算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0177"))                                         '項目ア(ｲ)決算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0178"))                                         '項目ア計(ｱ)当初予算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0179"))                                         '項目ア計(ｱ)決算額


                    writer2.WriteLine(CNM_CUT(prnWork))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            writer2.Close()
            WriteErr = False
        Catch ex As Exception
            ' The prefix names FD18, so a failure can be told apart from the other methods writing
            ' to the same file.
            Throw New Exception("J07021公FD18 " & ex.Message, ex)
        Finally
            If WriteErr = True Then
                writer2.Close()
            End If
            If AppendMode = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)                                                    'ﾌｧｲﾙを消去
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        e = True
        Return e

    End Function
    ''' <summary>
    ''' J07021公FD19               '特別法人事業譲与税
    ''' </summary>
    Public Function J07021公FD19(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim prnWork As String = ""
        Dim WriteErr As Boolean = False
        Dim AppendMode As Boolean = False
        Dim HCD As String

        ''コマンド作成 
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        ' Only two figures are read, J0181 and J0182.
        strSQL += ",tb1.J0181 As tb1_J0181"
        strSQL += ",tb1.J0182 As tb1_J0182"
        strSQL += " from JISY0812公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        Dim e As Boolean = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer2 As StreamWriter = New StreamWriter(pPATH, True, enc)
        WriteErr = True
        AppendMode = True

        Try
            OUTCNT = 0

            'データリーダーで取得 
            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                While dr.Read

                    Dim dtNENDO As Date = CDate(dr("tb1_NENDO"))
                    Dim prn_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")         '年度
                    Dim prn_TCD As String = Val(dr("tb1_TCD")).ToString("00")                          '団体コード
                    Dim prn_KBN As String = "9"

                    ' The key ends in 19; year 2023 and TCD 5 give "202305919", followed by the
                    ' two values.
                    HCD = "19"

                    prnWork = ""
                    prnWork = prnWork & prn_NENDO & prn_TCD & prn_KBN & HCD

                    prnWork = prnWork & "," & Val(dr("tb1_J0181"))                                         '調定額
                    prnWork = prnWork & "," & Val(dr("tb1_J0182"))                                         '収入額

                    writer2.WriteLine(CNM_CUT(prnWork))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            writer2.Close()
            WriteErr = False
        Catch ex As Exception
            Throw New Exception("J07021公FD19 " & ex.Message, ex)
        Finally
            If WriteErr = True Then
                writer2.Close()
            End If
            If AppendMode = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)                                                    'ﾌｧｲﾙを消去
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        e = True
        Return e

    End Function
    ''' <summary>
    ''' J07021公FD20               '地方特例交付金等
    ''' </summary>
    Public Function J07021公FD20(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim prnWork As String = ""
        Dim WriteErr As Boolean = False
        Dim AppendMode As Boolean = False
        Dim HCD As String

        ''コマンド作成 
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        ' Three figures are read, J0191 to J0193. The third is handled differently when the line
        ' is built.
        strSQL += ",tb1.J0191 As tb1_J0191"
        strSQL += ",tb1.J0192 As tb1_J0192"
        strSQL += ",tb1.J0193 As tb1_J0193"
        strSQL += " from JISY0812公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        Dim e As Boolean = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer2 As StreamWriter = New StreamWriter(pPATH, True, enc)
        WriteErr = True
        AppendMode = True

        Try
            OUTCNT = 0

            'データリーダーで取得 
            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                While dr.Read

                    Dim dtNENDO As Date = CDate(dr("tb1_NENDO"))
                    Dim prn_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")         '年度
                    Dim prn_TCD As String = Val(dr("tb1_TCD")).ToString("00")                          '団体コード
                    Dim prn_KBN As String = "9"

                    HCD = "20"

                    prnWork = ""
                    prnWork = prnWork & prn_NENDO & prn_TCD & prn_KBN & HCD

                    prnWork = prnWork & "," & Val(dr("tb1_J0191"))                                         '当初予算額
                    prnWork = prnWork & "," & Val(dr("tb1_J0192"))                                         '補正後予算額
                    ' Unlike every other figure, J0193 is concatenated as the reader returns it,
                    ' without Val. Its text therefore follows the column's own type and formatting
                    ' rather than Val's Double.
                    prnWork = prnWork & "," & dr("tb1_J0193")                                              '決算額

                    writer2.WriteLine(CNM_CUT(prnWork))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            writer2.Close()
            WriteErr = False
        Catch ex As Exception
            Throw New Exception("J07021公FD20 " & ex.Message, ex)
        Finally
            If WriteErr = True Then
                writer2.Close()
            End If
            If AppendMode = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)                                                    'ﾌｧｲﾙを消去
            Else
                ' As in the other appending methods, JISCNT always receives this method's OUTCNT.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        e = True
        Return e

    End Function
    ''' <summary>
    ''' J07022公FD01               '収入割合(市町村分)
    ''' </summary>
    Public Function J07022公FD01(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim prnWork As String = ""
        Dim WriteErr As Boolean = False
        ' AppendMode stays False in this method, and that is what makes the delete in Finally
        ' possible.
        Dim AppendMode As Boolean = False
        Dim HCD As String

        ''コマンド作成 
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0001 As tb1_J0001"
        ' The query reads JISY0812A公 rather than JISY0812公, with the same year, code and HCD=999
        ' filter.
        strSQL += " from JISY0812A公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        Dim e As Boolean = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so the file at pPATH is overwritten and any lines other methods wrote
        ' there earlier are lost. This method has to run before the appending ones when they share
        ' a path.
        Dim writer2 As StreamWriter = New StreamWriter(pPATH, False, enc)
        WriteErr = True

        Try
            OUTCNT = 0

            'データリーダーで取得 
            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                While dr.Read

                    Dim dtNENDO As Date = CDate(dr("tb1_NENDO"))
                    Dim prn_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")         '年度
                    Dim prn_TCD As String = Val(dr("tb1_TCD")).ToString("00")                          '団体コード
                    Dim prn_KBN As String = "9"

                    HCD = "01"

                    prnWork = ""
                    prnWork = prnWork & prn_NENDO & prn_TCD & prn_KBN & HCD


                    ' The value is turned into text and parsed as a Decimal with the current
                    ' culture, then shown with exactly eight decimals: 0.125 gives "0.12500000"
                    ' and 1 gives "1.00000000". A value that does not parse throws and is rethrown
                    ' with the method name.
                    prnWork = prnWork & "," & Decimal.Parse(dr("tb1_J0001")).ToString("0.00000000")                                         '項目

                    writer2.WriteLine(CNM_CUT(prnWork))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            writer2.Close()
            WriteErr = False
        Catch ex As Exception
            Throw New Exception("J07022公FD01 " & ex.Message, ex)
        Finally
            If WriteErr = True Then
                writer2.Close()
            End If
            ' Here AppendMode is False, so when no row was read the file the writer just created
            ' is deleted and nothing is added to JISCNT. A later appending method creates the file
            ' again.
            If AppendMode = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)                                                    'ﾌｧｲﾙを消去
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        e = True
        Return e

    End Function
    ''' <summary>
    ''' J07022公FD02               '収入割合(人口)
    ''' </summary>
    Public Function J07022公FD02(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim prnWork As String = ""
        Dim WriteErr As Boolean = False
        Dim AppendMode As Boolean = False
        Dim HCD As String

        ''コマンド作成 
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0011 As tb1_J0011"
        strSQL += ",tb1.J0012 As tb1_J0012"
        strSQL += ",tb1.J0013 As tb1_J0013"
        strSQL += ",tb1.J0015 As tb1_J0015"
        strSQL += ",tb1.J0016 As tb1_J0016"
        strSQL += ",tb1.J0017 As tb1_J0017"
        strSQL += ",tb1.J0018 As tb1_J0018"
        strSQL += ",tb1.J0019 As tb1_J0019"
        ' Eight figures are read from JISY0812A公: J0011 to J0013 and J0015 to J0019, with J0014
        ' left out.
        strSQL += " from JISY0812A公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        Dim e As Boolean = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' This method appends, so its lines follow those of J07022公FD01 when that method has run
        ' first on the same path.
        Dim writer2 As StreamWriter = New StreamWriter(pPATH, True, enc)
        WriteErr = True
        AppendMode = True

        Try
            OUTCNT = 0

            'データリーダーで取得 
            dr = dbj.ExecuteSql2(strSQL)

            If dr.HasRows Then
                While dr.Read

                    Dim dtNENDO As Date = CDate(dr("tb1_NENDO"))
                    Dim prn_NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")         '年度
                    Dim prn_TCD As String = Val(dr("tb1_TCD")).ToString("00")                          '団体コード
                    Dim prn_KBN As String = "9"

                    ' The key ends in 02; year 2023 and TCD 5 give "202305902", followed by the
                    ' eight values.
                    HCD = "02"

                    prnWork = ""
                    prnWork = prnWork & prn_NENDO & prn_TCD & prn_KBN & HCD

                    ' The inline labels repeat across the groups; each value's position is fixed
                    ' by the column order in these statements, not by its label.
                    prnWork = prnWork & "," & Val(dr("tb1_J0011"))                                         '項目25-34
                    prnWork = prnWork & "," & Val(dr("tb1_J0012"))                                         '項目35-44
                    prnWork = prnWork & "," & Val(dr("tb1_J0013"))                                         '項目45-54
                    prnWork = prnWork & "," & Val(dr("tb1_J0015"))                                         '項目25-34
                    prnWork = prnWork & "," & Val(dr("tb1_J0016"))                                         '項目35-44
                    prnWork = prnWork & "," & Val(dr("tb1_J0017"))                                         '項目45-54
                    prnWork = prnWork & "," & Val(dr("tb1_J0018"))                                         '項目25-34
                    prnWork = prnWork & "," & Val(dr("tb1_J0019"))                                         '項目35-44

                    writer2.WriteLine(CNM_CUT(prnWork))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            writer2.Close()
            WriteErr = False
        Catch ex As Exception
            Throw New Exception("J07022公FD02 " & ex.Message, ex)
        Finally
            If WriteErr = True Then
                writer2.Close()
            End If
            If AppendMode = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)                                                    'ﾌｧｲﾙを消去
            Else
                ' The count reaches JISCNT on both success and failure, because this runs in
                ' Finally.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        ' The method returns True like the others, by which point JISCNT already includes this
        ' method's OUTCNT.
        e = True
        Return e

    End Function
End Class
