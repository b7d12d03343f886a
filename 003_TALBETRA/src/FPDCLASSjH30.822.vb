' Six near-identical export routines each read the HCD=999 rows for one year and one prefecture
' code from JISY0822公 and append one comma-separated line per row to a Shift_JIS (code page 932)
' text file. Each line starts with a key made of the four year characters, the row's prefecture
' code padded to two digits, a fixed 9 and the routine's own two-digit suffix (04 to 09). The key
' is followed by that routine's set of J-columns. The routines share the class fields OUTCNT,
' reset per call, and JISCNT, which accumulates across calls, and use dbj for the query and
' CNM_CUT for the written text. Because the writer appends, calling the routines in turn on one
' path builds a single file in call order.
Partial Public Class FPDCLASSjH30
    '公-1                   住民721号様式集計表(出力順位1[外国人世帯数])
    Public Function J07025公FD04(ByVal pPATH As String, _
                                   pﾈﾝﾄﾞ As String, _
                                   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Stays Nothing until ExecuteSql2 returns, so the Finally block disposes a reader only
        ' when the query actually produced one.
        Dim jisDR As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR고 As String = ""
        Dim CnvStr As String = ""

        ' Flg0 marks the writer as still open; it is cleared only after the normal Close, so the
        ' Finally block closes the writer again only on the error path.
        Dim Flg0 As Boolean = False
        Dim Flg1 As Boolean = False

        SQLSTR고 = "select "
        SQLSTR고 += " tb1.NENDO As tb1_NENDO"            'Char(4) 年度
        SQLSTR고 += ",tb1.TCD As tb1_TCD"              'Char(2) 都道府県コード
        SQLSTR고 += ",tb1.J0031 As tb1_J0031"
        SQLSTR고 += ",tb1.J0032 As tb1_J0032"
        SQLSTR고 += ",tb1.J0033 As tb1_J0033"
        SQLSTR고 += ",tb1.J0035 As tb1_J0035"
        SQLSTR고 += ",tb1.J0036 As tb1_J0036"
        SQLSTR고 += ",tb1.J0037 As tb1_J0037"
        SQLSTR고 += ",tb1.J0038 As tb1_J0038"
        SQLSTR고 += ",tb1.J0039 As tb1_J0039"
        SQLSTR고 += " from JISY0822公 As tb1 "

        ' The year is embedded as a quoted literal with single quotes doubled, while the
        ' prefecture code goes through Val and is embedded as a bare number: "13" gives 13, "07"
        ' gives 7, and text with no leading digits gives 0.
        SQLSTR고 += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  " & " and " & "  " & "tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and " & "  " & "tb1.HCD=999 "

        ' Set False first but rewritten to True at the end, and any failure inside the Try is
        ' rethrown, so a caller sees either True or an exception, never False.
        J07025公FD04 = False
        '書込みファイル
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened in append mode before the Try, so existing content at pPATH is kept and new lines
        ' go after it; a failure while opening escapes without the routine-name prefix the Catch
        ' adds.
        Dim WRITE_FILE_고 As New System.IO.StreamWriter(pPATH, True, myEncoding)

        Flg0 = True
        Flg1 = True

        Try
            ' OUTCNT is a class field shared by every routine here, so it is reset per call and
            ' counts only the lines this call writes.
            OUTCNT = 0

            '県市計Sql
            jisDR = dbj.ExecuteSql2(SQLSTR고)
            ' With no matching rows nothing is written, but the file is still created or left as
            ' it was, and OUTCNT stays 0.
            If jisDR.HasRows = True Then
                Do While jisDR.Read
                    '【所属府県】
                    Dim dtNendo As Date = CDate(jisDR("tb1_NENDO"))
                    ' The key starts with the year as four digits, then the prefecture code taken
                    ' from the row rather than the parameter, padded to two digits: TCD 1 becomes
                    ' 01, and 13 stays 13.
                    CnvStr = Date.Parse(jisDR("tb1_NENDO")).ToString("yyyy")
                    CnvStr += Val(jisDR("tb1_TCD")).ToString("00")

                    CnvStr += "9"                       '9固定
                    ' The two-digit suffix differs per routine (04 here), which keeps lines from
                    ' different routines apart in the shared file; with TCD 1 the key ends in
                    ' 01904.
                    CnvStr += "04"


                    ' Each value goes through Val, so numeric text such as 00012 is written as 12,
                    ' without padding; the eight fields follow the SELECT order, which leaves out
                    ' J0034.
                    CnvStr += "," & Val(jisDR("tb1_J0031"))
                    CnvStr += "," & Val(jisDR("tb1_J0032"))
                    CnvStr += "," & Val(jisDR("tb1_J0033"))
                    CnvStr += "," & Val(jisDR("tb1_J0035"))
                    CnvStr += "," & Val(jisDR("tb1_J0036"))
                    CnvStr += "," & Val(jisDR("tb1_J0037"))
                    CnvStr += "," & Val(jisDR("tb1_J0038"))
                    CnvStr += "," & Val(jisDR("tb1_J0039"))

                    ' CNM_CUT receives the complete line, key and values together, and its result
                    ' is what lands in the file.
                    WRITE_FILE_고.WriteLine(CNM_CUT(CnvStr))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            ' Closing inside the Try flushes the buffered lines, so a failure during that flush is
            ' also wrapped by the Catch below.
            WRITE_FILE_고.Close()

            Flg0 = False

        Catch ex As Exception
            ' Rewraps with the routine name prefixed and keeps the original as InnerException, so
            ' the caller can tell which export failed.
            Throw New Exception("J07025公FD04 " & ex.Message, ex)

        Finally
            ' Flg0 is still True here only when something threw before the normal Close, so the
            ' file handle is released on the error path too.
            If Flg0 = True Then WRITE_FILE_고.Close()

            If Flg1 = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                ' Adds this call's row count to the class-wide JISCNT total; since Flg1 was set
                ' True before the Try, this is the branch taken each time Finally runs.
                JISCNT = JISCNT + OUTCNT
            End If
            ' Disposal runs last, after the counters are updated, and is skipped when the query
            ' never returned a reader.
            If Not (jisDR Is Nothing) Then jisDR.Dispose()
        End Try

        J07025公FD04 = True
    End Function
    '公-2                   住民721号様式集計表(出力順位2[総人口])
    Public Function J07025公FD05(ByVal pPATH As String, _
                                   pﾈﾝﾄﾞ As String, _
                                   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jisDR As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR고 As String = ""
        Dim CnvStr As String = ""

        Dim Flg0 As Boolean = False
        Dim Flg1 As Boolean = False

        SQLSTR고 = "select "
        SQLSTR고 += " tb1.NENDO As tb1_NENDO"            'Char(4) 年度
        SQLSTR고 += ",tb1.TCD As tb1_TCD"              'Char(2) 都道府県コード
        ' Uses the same eight-column layout as the 04 routine, shifted to the J004x columns with
        ' J0044 left out; the output fields follow this order.
        SQLSTR고 += ",tb1.J0041 As tb1_J0041"
        SQLSTR고 += ",tb1.J0042 As tb1_J0042"
        SQLSTR고 += ",tb1.J0043 As tb1_J0043"
        SQLSTR고 += ",tb1.J0045 As tb1_J0045"
        SQLSTR고 += ",tb1.J0046 As tb1_J0046"
        SQLSTR고 += ",tb1.J0047 As tb1_J0047"
        SQLSTR고 += ",tb1.J0048 As tb1_J0048"
        SQLSTR고 += ",tb1.J0049 As tb1_J0049"
        SQLSTR고 += " from JISY0822公 As tb1 "

        ' The filter is identical to the 04 routine's, so both read the same row set and differ
        ' only in columns and suffix.
        SQLSTR고 += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  " & " and " & "  " & "tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and " & "  " & "tb1.HCD=999 "

        J07025公FD05 = False
        '書込みファイル
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim WRITE_FILE_고 As New System.IO.StreamWriter(pPATH, True, myEncoding)

        Flg0 = True
        Flg1 = True

        Try
            ' Because of this reset, JISCNT later gains only this routine's rows and not the ones
            ' the previous routine already counted.
            OUTCNT = 0

            '県市計Sql
            jisDR = dbj.ExecuteSql2(SQLSTR고)
            If jisDR.HasRows = True Then
                Do While jisDR.Read
                    '【所属府県】
                    Dim dtNendo As Date = CDate(jisDR("tb1_NENDO"))
                    CnvStr = Date.Parse(jisDR("tb1_NENDO")).ToString("yyyy")
                    CnvStr += Val(jisDR("tb1_TCD")).ToString("00")

                    CnvStr += "9"                       '9固定
                    ' Suffix 05 marks these lines; for TCD 13 the key is the year digits followed
                    ' by 13905.
                    CnvStr += "05"


                    CnvStr += "," & Val(jisDR("tb1_J0041"))
                    CnvStr += "," & Val(jisDR("tb1_J0042"))
                    CnvStr += "," & Val(jisDR("tb1_J0043"))
                    CnvStr += "," & Val(jisDR("tb1_J0045"))
                    CnvStr += "," & Val(jisDR("tb1_J0046"))
                    CnvStr += "," & Val(jisDR("tb1_J0047"))
                    CnvStr += "," & Val(jisDR("tb1_J0048"))
                    CnvStr += "," & Val(jisDR("tb1_J0049"))

                    WRITE_FILE_고.WriteLine(CNM_CUT(CnvStr))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            WRITE_FILE_고.Close()

            Flg0 = False

        Catch ex As Exception
            Throw New Exception("J07025公FD05 " & ex.Message, ex)

        Finally
            If Flg0 = True Then WRITE_FILE_고.Close()

            If Flg1 = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not (jisDR Is Nothing) Then jisDR.Dispose()
        End Try

        J07025公FD05 = True
    End Function
    '公-3                   住民721号様式集計表(出力順位3[転入])
    Public Function J07025公FD06(ByVal pPATH As String, _
                                   pﾈﾝﾄﾞ As String, _
                                   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jisDR As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR고 As String = ""
        Dim CnvStr As String = ""

        Dim Flg0 As Boolean = False
        Dim Flg1 As Boolean = False

        SQLSTR고 = "select "
        SQLSTR고 += " tb1.NENDO As tb1_NENDO"            'Char(4) 年度
        SQLSTR고 += ",tb1.TCD As tb1_TCD"              'Char(2) 都道府県コード
        ' Columns J0051 to J0059, with J0054 left out, again give eight values per line.
        SQLSTR고 += ",tb1.J0051 As tb1_J0051"
        SQLSTR고 += ",tb1.J0052 As tb1_J0052"
        SQLSTR고 += ",tb1.J0053 As tb1_J0053"
        SQLSTR고 += ",tb1.J0055 As tb1_J0055"
        SQLSTR고 += ",tb1.J0056 As tb1_J0056"
        SQLSTR고 += ",tb1.J0057 As tb1_J0057"
        SQLSTR고 += ",tb1.J0058 As tb1_J0058"
        SQLSTR고 += ",tb1.J0059 As tb1_J0059"
        SQLSTR고 += " from JISY0822公 As tb1 "

        SQLSTR고 += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  " & " and " & "  " & "tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and " & "  " & "tb1.HCD=999 "

        J07025公FD06 = False
        '書込みファイル
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim WRITE_FILE_고 As New System.IO.StreamWriter(pPATH, True, myEncoding)

        Flg0 = True
        Flg1 = True

        Try
            OUTCNT = 0

            '県市計Sql
            jisDR = dbj.ExecuteSql2(SQLSTR고)
            If jisDR.HasRows = True Then
                Do While jisDR.Read
                    '【所属府県】
                    Dim dtNendo As Date = CDate(jisDR("tb1_NENDO"))
                    CnvStr = Date.Parse(jisDR("tb1_NENDO")).ToString("yyyy")
                    CnvStr += Val(jisDR("tb1_TCD")).ToString("00")

                    CnvStr += "9"                       '9固定
                    ' Suffix 06 marks these lines; for TCD 47 the key ends in 47906.
                    CnvStr += "06"


                    CnvStr += "," & Val(jisDR("tb1_J0051"))
                    CnvStr += "," & Val(jisDR("tb1_J0052"))
                    CnvStr += "," & Val(jisDR("tb1_J0053"))
                    CnvStr += "," & Val(jisDR("tb1_J0055"))
                    CnvStr += "," & Val(jisDR("tb1_J0056"))
                    CnvStr += "," & Val(jisDR("tb1_J0057"))
                    CnvStr += "," & Val(jisDR("tb1_J0058"))
                    CnvStr += "," & Val(jisDR("tb1_J0059"))

                    WRITE_FILE_고.WriteLine(CNM_CUT(CnvStr))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            WRITE_FILE_고.Close()

            Flg0 = False

        Catch ex As Exception
            Throw New Exception("J07025公FD06 " & ex.Message, ex)

        Finally
            If Flg0 = True Then WRITE_FILE_고.Close()

            If Flg1 = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not (jisDR Is Nothing) Then jisDR.Dispose()
        End Try

        J07025公FD06 = True
    End Function
    '公-4                   住民721号様式集計表(出力順位4[転出])
    Public Function J07025公FD07(ByVal pPATH As String, _
                                   pﾈﾝﾄﾞ As String, _
                                   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jisDR As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR고 As String = ""
        Dim CnvStr As String = ""

        Dim Flg0 As Boolean = False
        Dim Flg1 As Boolean = False

        SQLSTR고 = "select "
        SQLSTR고 += " tb1.NENDO As tb1_NENDO"            'Char(4) 年度
        SQLSTR고 += ",tb1.TCD As tb1_TCD"              'Char(2) 都道府県コード
        ' Only two value columns are read here, so each line is the key plus two fields, J0061
        ' then J0062.
        SQLSTR고 += ",tb1.J0061 As tb1_J0061"
        SQLSTR고 += ",tb1.J0062 As tb1_J0062"
        SQLSTR고 += " from JISY0822公 As tb1 "

        SQLSTR고 += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  " & " and " & "  " & "tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and " & "  " & "tb1.HCD=999 "

        J07025公FD07 = False
        '書込みファイル
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim WRITE_FILE_고 As New System.IO.StreamWriter(pPATH, True, myEncoding)

        Flg0 = True
        Flg1 = True

        Try
            OUTCNT = 0

            '県市計Sql
            jisDR = dbj.ExecuteSql2(SQLSTR고)
            If jisDR.HasRows = True Then
                Do While jisDR.Read
                    '【所属府県】
                    Dim dtNendo As Date = CDate(jisDR("tb1_NENDO"))
                    CnvStr = Date.Parse(jisDR("tb1_NENDO")).ToString("yyyy")
                    CnvStr += Val(jisDR("tb1_TCD")).ToString("00")

                    CnvStr += "9"                       '9固定
                    ' Suffix 07; a line for TCD 1 is the year digits, then 01907, then two
                    ' comma-separated numbers.
                    CnvStr += "07"


                    CnvStr += "," & Val(jisDR("tb1_J0061"))
                    CnvStr += "," & Val(jisDR("tb1_J0062"))

                    WRITE_FILE_고.WriteLine(CNM_CUT(CnvStr))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            WRITE_FILE_고.Close()

            Flg0 = False

        Catch ex As Exception
            Throw New Exception("J07025公FD07 " & ex.Message, ex)

        Finally
            If Flg0 = True Then WRITE_FILE_고.Close()

            If Flg1 = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not (jisDR Is Nothing) Then jisDR.Dispose()
        End Try

        J07025公FD07 = True
    End Function
    '公-5                   住民721号様式集計表(出力順位5[その他社会動態])
    Public Function J07025公FD08(ByVal pPATH As String, _
                                   pﾈﾝﾄﾞ As String, _
                                   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jisDR As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR고 As String = ""
        Dim CnvStr As String = ""

        Dim Flg0 As Boolean = False
        Dim Flg1 As Boolean = False

        SQLSTR고 = "select "
        SQLSTR고 += " tb1.NENDO As tb1_NENDO"            'Char(4) 年度
        SQLSTR고 += ",tb1.TCD As tb1_TCD"              'Char(2) 都道府県コード
        ' Seven value columns, J0071 to J0079 without J0074 and J0077, so these lines carry one
        ' field fewer than those from the 04 to 06 routines.
        SQLSTR고 += ",tb1.J0071 As tb1_J0071"
        SQLSTR고 += ",tb1.J0072 As tb1_J0072"
        SQLSTR고 += ",tb1.J0073 As tb1_J0073"
        SQLSTR고 += ",tb1.J0075 As tb1_J0075"
        SQLSTR고 += ",tb1.J0076 As tb1_J0076"
        SQLSTR고 += ",tb1.J0078 As tb1_J0078"
        SQLSTR고 += ",tb1.J0079 As tb1_J0079"
        SQLSTR고 += " from JISY0822公 As tb1 "

        SQLSTR고 += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  " & " and " & "  " & "tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and " & "  " & "tb1.HCD=999 "

        J07025公FD08 = False
        '書込みファイル
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim WRITE_FILE_고 As New System.IO.StreamWriter(pPATH, True, myEncoding)

        Flg0 = True
        Flg1 = True

        Try
            OUTCNT = 0

            '県市計Sql
            jisDR = dbj.ExecuteSql2(SQLSTR고)
            If jisDR.HasRows = True Then
                Do While jisDR.Read
                    '【所属府県】
                    Dim dtNendo As Date = CDate(jisDR("tb1_NENDO"))
                    CnvStr = Date.Parse(jisDR("tb1_NENDO")).ToString("yyyy")
                    CnvStr += Val(jisDR("tb1_TCD")).ToString("00")

                    CnvStr += "9"                       '9固定
                    ' Suffix 08 tags these seven-field lines; for TCD 13 the key ends in 13908.
                    CnvStr += "08"


                    CnvStr += "," & Val(jisDR("tb1_J0071"))
                    CnvStr += "," & Val(jisDR("tb1_J0072"))
                    CnvStr += "," & Val(jisDR("tb1_J0073"))
                    CnvStr += "," & Val(jisDR("tb1_J0075"))
                    CnvStr += "," & Val(jisDR("tb1_J0076"))
                    CnvStr += "," & Val(jisDR("tb1_J0078"))
                    CnvStr += "," & Val(jisDR("tb1_J0079"))

                    WRITE_FILE_고.WriteLine(CNM_CUT(CnvStr))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            WRITE_FILE_고.Close()

            Flg0 = False

        Catch ex As Exception
            Throw New Exception("J07025公FD08 " & ex.Message, ex)

        Finally
            If Flg0 = True Then WRITE_FILE_고.Close()

            If Flg1 = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not (jisDR Is Nothing) Then jisDR.Dispose()
        End Try

        J07025公FD08 = True
    End Function
    '公-6                   住民721号様式集計表(出力順位6[世帯数増減])
    Public Function J07025公FD09(ByVal pPATH As String, _
                                   pﾈﾝﾄﾞ As String, _
                                   pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jisDR As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR고 As String = ""
        Dim CnvStr As String = ""

        Dim Flg0 As Boolean = False
        Dim Flg1 As Boolean = False

        SQLSTR고 = "select "
        SQLSTR고 += " tb1.NENDO As tb1_NENDO"            'Char(4) 年度
        SQLSTR고 += ",tb1.TCD As tb1_TCD"              'Char(2) 都道府県コード
        ' Follows the same seven-column pattern as the 08 routine, over J0081 to J0089 without
        ' J0084 and J0087.
        SQLSTR고 += ",tb1.J0081 As tb1_J0081"
        SQLSTR고 += ",tb1.J0082 As tb1_J0082"
        SQLSTR고 += ",tb1.J0083 As tb1_J0083"
        SQLSTR고 += ",tb1.J0085 As tb1_J0085"
        SQLSTR고 += ",tb1.J0086 As tb1_J0086"
        SQLSTR고 += ",tb1.J0088 As tb1_J0088"
        SQLSTR고 += ",tb1.J0089 As tb1_J0089"
        SQLSTR고 += " from JISY0822公 As tb1 "

        SQLSTR고 += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  " & " and " & "  " & "tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and " & "  " & "tb1.HCD=999 "

        J07025公FD09 = False
        '書込みファイル
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim WRITE_FILE_고 As New System.IO.StreamWriter(pPATH, True, myEncoding)

        Flg0 = True
        Flg1 = True

        Try
            OUTCNT = 0

            '県市計Sql
            jisDR = dbj.ExecuteSql2(SQLSTR고)
            If jisDR.HasRows = True Then
                Do While jisDR.Read
                    '【所属府県】
                    Dim dtNendo As Date = CDate(jisDR("tb1_NENDO"))
                    CnvStr = Date.Parse(jisDR("tb1_NENDO")).ToString("yyyy")
                    CnvStr += Val(jisDR("tb1_TCD")).ToString("00")

                    CnvStr += "9"                       '9固定
                    ' Suffix 09 tags these lines; for TCD 13 the key ends in 13909.
                    CnvStr += "09"


                    CnvStr += "," & Val(jisDR("tb1_J0081"))
                    CnvStr += "," & Val(jisDR("tb1_J0082"))
                    CnvStr += "," & Val(jisDR("tb1_J0083"))
                    CnvStr += "," & Val(jisDR("tb1_J0085"))
                    CnvStr += "," & Val(jisDR("tb1_J0086"))
                    CnvStr += "," & Val(jisDR("tb1_J0088"))
                    CnvStr += "," & Val(jisDR("tb1_J0089"))

                    WRITE_FILE_고.WriteLine(CNM_CUT(CnvStr))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            WRITE_FILE_고.Close()

            Flg0 = False

        Catch ex As Exception
            Throw New Exception("J07025公FD09 " & ex.Message, ex)

        Finally
            If Flg0 = True Then WRITE_FILE_고.Close()

            If Flg1 = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then System.IO.File.Delete(pPATH)
            Else
                ' As in the other routines, the count reaches JISCNT even when no rows matched, in
                ' which case it adds 0.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not (jisDR Is Nothing) Then jisDR.Dispose()
        End Try

        J07025公FD09 = True
    End Function

End Class
