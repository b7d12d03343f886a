' Writes comma-separated lines for tables 04 to 08 by reading the total rows of JISY06公 for one
' year and one prefecture code, then appending them to a file the caller names, encoded in code
' page 932. Each J05H公FD0x function follows the same path: it builds a filtered SELECT, opens the
' file in append mode, reads rows through dbj.ExecuteSql2, and builds a line from a key of year,
' two-digit code, the digit 9 and the table number. It then passes that line through CNM_CUT and
' writes it. The functions share the counters OUTCNT, which is reset at each call, and JISCNT,
' which grows by each call's line count. Because they append, several calls with the same path
' leave their lines stacked in call order. Failures come back as rethrown exceptions whose message
' starts with the function name, not as a False result.
Partial Public Class FPDCLASSjH30

    '********************************************************************************
    '　機能：FD作成、国保公費保険者別ファイル出力（前期高齢負担金及び後期高齢支援金等 （02市町村）
    '　引数：値                              , 参照渡し
    '　戻値：正常終了時True
    '********************************************************************************
    Public Function J05H公FD04(ByVal pPATH As String,
                               ByVal pﾈﾝﾄﾞ As String,
                               ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Builds the table 04 line from eight amount columns, J0071 to J0086. The reader is
        ' declared before Try so that Finally can dispose it whether or not the query ran.
        Dim WR_Odr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim WW_LINE As String = ""

        ' bopened tells Finally whether the writer still needs closing. It is cleared only after
        ' the normal Close, so only the error path closes it again.
        Dim bopened As Boolean = False
        Dim bsuccess As Boolean = False

        '出力SQL(合計行)
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0071 As tb1_J0071"
        strSQL += ",tb1.J0072 As tb1_J0072"
        strSQL += ",tb1.J0073 As tb1_J0073"
        strSQL += ",tb1.J0076 As tb1_J0076"
        strSQL += ",tb1.J0081 As tb1_J0081"
        strSQL += ",tb1.J0082 As tb1_J0082"
        strSQL += ",tb1.J0083 As tb1_J0083"
        strSQL += ",tb1.J0086 As tb1_J0086"
        strSQL += " from JISY06公 As tb1 "
        ' Doubling single quotes keeps the year inside one SQL string literal; an input of O'X
        ' becomes 'O''X'.
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val keeps only the leading numeric part, so "13" and "013" both compare as 13, and
        ' non-numeric input becomes TCD=0.
        strSQL += "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        ' Only rows with HCD 999 and DIV 1 are read, since the literal 01 is the number 1. Every
        ' matching row still produces its own output line.
        strSQL += "   and   tb1.HCD=999"
        strSQL += "   and   tb1.DIV=01 "
        ' The result stays False only until the final assignment. Any failure leaves through the
        ' rethrow, so a caller sees either True or an exception.
        J05H公FD04 = False

        ' Code page 932 is the Japanese Shift_JIS code page, so the output bytes do not depend on
        ' the machine's default encoding.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The True argument appends to an existing file instead of replacing it. The writer is
        ' created before Try, so a path that cannot be opened raises its own exception without the
        ' function-name prefix and without changing either counter.
        Dim objStreamWriter As New System.IO.StreamWriter(pPATH, True, enc)
        bopened = True
        bsuccess = True

        Try
            ' OUTCNT is reset here so that Finally adds only the lines written by this call to
            ' JISCNT.
            OUTCNT = 0

            WR_Odr = dbj.ExecuteSql2(strSQL)

            ' When no rows match, nothing is written, but the file still exists afterwards; the
            ' writer above creates it empty if it was missing.
            If WR_Odr.HasRows Then
                Do Until Not WR_Odr.Read

                    '年度
                    Dim dtNendo As Date = CDate(WR_Odr("tb1_NENDO"))
                    ' NENDO is turned into text and parsed as a date under the current culture.
                    ' Only its four-digit year is kept, as the first part of the key.
                    Dim strNendo As String = DateTime.Parse(WR_Odr("tb1_NENDO")).ToString("yyyy")
                    '統計局別番号２
                    Dim strTCD As String = Val(WR_Odr("tb1_TCD")).ToString("00")
                    '集計区分
                    Dim strKbn1 As String = "9"
                    '表番号
                    Dim strDIV As String = "04"

                    ' The key joins year, code, 9 and table number with no separators. For a TCD
                    ' of 7 it is the year's four digits followed by 07904. Format "00" pads to at
                    ' least two digits but never cuts, so a three-digit code makes the key one
                    ' character longer.
                    WW_LINE = ""
                    WW_LINE &= strNendo
                    WW_LINE &= strTCD
                    WW_LINE &= strKbn1
                    WW_LINE &= strDIV
                    ' Each amount goes through Val and then CStr, so a stored 1500.0 is written as
                    ' 1500. A value with trailing non-numeric text keeps only its leading number.
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0071")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0072")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0073")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0076")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0081")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0082")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0083")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0086")))

                    ' CNM_CUT receives the finished line, key included. OUTCNT rises by one per
                    ' written line, not per field.
                    objStreamWriter.WriteLine(CNM_CUT(WW_LINE))
                    OUTCNT += 1
                Loop
            End If

            ' Closing inside Try flushes the buffered text, so a flush error is wrapped like any
            ' other error. bopened is then cleared so Finally skips a second close.
            objStreamWriter.Close()
            bopened = False

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message gets the function
            ' name in front so a log shows which table failed.
            Throw New Exception("J05H公FD04 " & ex.Message, ex)
        Finally
            ' On the error path the writer is closed here, which releases the file before the
            ' exception leaves the function.
            If bopened = True Then objStreamWriter.Close()
            If bsuccess = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is never reset in these functions, so across several calls it holds the
                ' sum of their written lines.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, after the writer, whether the loop finished or threw.
            If WR_Odr IsNot Nothing Then WR_Odr.Dispose()
        End Try

        ' This line is reached only when no exception escaped, so True means the query ran and
        ' every returned row was written.
        J05H公FD04 = True

    End Function

    '********************************************************************************
    '　機能：FD作成、国保公費保険者別ファイル出力（前期高齢負担金及び後期高齢支援金等 （03保険者）
    '　引数：値                              , 参照渡し
    '　戻値：正常終了時True
    '********************************************************************************
    Public Function J05H公FD05(ByVal pPATH As String,
                               ByVal pﾈﾝﾄﾞ As String,
                               ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Follows the same flow as J05H公FD04, but writes table 05 from the eight columns J0091 to
        ' J0106.
        Dim WR_Odr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim WW_LINE As String = ""

        Dim bopened As Boolean = False
        Dim bsuccess As Boolean = False

        '出力SQL(合計行)
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0091 As tb1_J0091"
        strSQL += ",tb1.J0092 As tb1_J0092"
        strSQL += ",tb1.J0093 As tb1_J0093"
        strSQL += ",tb1.J0096 As tb1_J0096"
        strSQL += ",tb1.J0101 As tb1_J0101"
        strSQL += ",tb1.J0102 As tb1_J0102"
        strSQL += ",tb1.J0103 As tb1_J0103"
        strSQL += ",tb1.J0106 As tb1_J0106"
        strSQL += " from JISY06公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        strSQL += "   and   tb1.HCD=999"
        ' The filter matches J05H公FD04 exactly, so both tables come from the same total rows and
        ' differ only in the columns read.
        strSQL += "   and   tb1.DIV=01 "
        J05H公FD05 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objStreamWriter As New System.IO.StreamWriter(pPATH, True, enc)
        bopened = True
        bsuccess = True

        Try
            ' This reset matters because OUTCNT is shared: without it, the count left by the
            ' previous function would be added to JISCNT a second time.
            OUTCNT = 0

            WR_Odr = dbj.ExecuteSql2(strSQL)

            If WR_Odr.HasRows Then
                Do Until Not WR_Odr.Read

                    '年度
                    Dim dtNendo As Date = CDate(WR_Odr("tb1_NENDO"))
                    Dim strNendo As String = DateTime.Parse(WR_Odr("tb1_NENDO")).ToString("yyyy")
                    '統計局別番号２
                    Dim strTCD As String = Val(WR_Odr("tb1_TCD")).ToString("00")
                    '集計区分
                    Dim strKbn1 As String = "9"
                    '表番号
                    Dim strDIV As String = "05"

                    WW_LINE = ""
                    WW_LINE &= strNendo
                    WW_LINE &= strTCD
                    WW_LINE &= strKbn1
                    WW_LINE &= strDIV
                    ' The field order follows the SELECT list: J0091, J0092, J0093 and J0096, then
                    ' J0101, J0102, J0103 and J0106. A reader of the file relies on position, not
                    ' names.
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0091")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0092")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0093")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0096")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0101")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0102")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0103")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0106")))

                    objStreamWriter.WriteLine(CNM_CUT(WW_LINE))
                    OUTCNT += 1
                Loop
            End If

            ' The writer must be closed before this function returns, or a following call that
            ' appends to the same path could find the file still locked.
            objStreamWriter.Close()
            bopened = False

        Catch ex As Exception
            Throw New Exception("J05H公FD05 " & ex.Message, ex)
        Finally
            If bopened = True Then objStreamWriter.Close()
            If bsuccess = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' This adds the table 05 line count to the total that the table 04 call may
                ' already have raised.
                JISCNT = JISCNT + OUTCNT
            End If
            If WR_Odr IsNot Nothing Then WR_Odr.Dispose()
        End Try

        J05H公FD05 = True

    End Function

    '********************************************************************************
    '　機能：FD作成、国保公費保険者別ファイル出力（前期高齢負担金及び後期高齢支援金等 （04介護関連）
    '　引数：値                              , 参照渡し
    '　戻値：正常終了時True
    '********************************************************************************
    Public Function J05H公FD06(ByVal pPATH As String,
                               ByVal pﾈﾝﾄﾞ As String,
                               ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes table 06 from ten amount columns, J0111 to J0115 and J0121 to J0125, so each line
        ' holds the key plus ten comma fields.
        Dim WR_Odr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim WW_LINE As String = ""

        Dim bopened As Boolean = False
        Dim bsuccess As Boolean = False

        '出力SQL(合計行)
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0111 As tb1_J0111"
        strSQL += ",tb1.J0112 As tb1_J0112"
        strSQL += ",tb1.J0113 As tb1_J0113"
        strSQL += ",tb1.J0114 As tb1_J0114"
        strSQL += ",tb1.J0115 As tb1_J0115"
        strSQL += ",tb1.J0121 As tb1_J0121"
        strSQL += ",tb1.J0122 As tb1_J0122"
        strSQL += ",tb1.J0123 As tb1_J0123"
        strSQL += ",tb1.J0124 As tb1_J0124"
        strSQL += ",tb1.J0125 As tb1_J0125"
        strSQL += " from JISY06公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        strSQL += "   and   tb1.HCD=999"
        strSQL += "   and   tb1.DIV=01 "
        J05H公FD06 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objStreamWriter As New System.IO.StreamWriter(pPATH, True, enc)
        bopened = True
        bsuccess = True

        Try
            OUTCNT = 0

            ' A query failure here is wrapped with the J05H公FD06 prefix. Because the writer was
            ' already opened in append mode, the file still exists afterwards.
            WR_Odr = dbj.ExecuteSql2(strSQL)

            If WR_Odr.HasRows Then
                Do Until Not WR_Odr.Read

                    '年度
                    Dim dtNendo As Date = CDate(WR_Odr("tb1_NENDO"))
                    Dim strNendo As String = DateTime.Parse(WR_Odr("tb1_NENDO")).ToString("yyyy")
                    '統計局別番号２
                    Dim strTCD As String = Val(WR_Odr("tb1_TCD")).ToString("00")
                    '集計区分
                    Dim strKbn1 As String = "9"
                    '表番号
                    Dim strDIV As String = "06"

                    WW_LINE = ""
                    WW_LINE &= strNendo
                    WW_LINE &= strTCD
                    WW_LINE &= strKbn1
                    WW_LINE &= strDIV
                    ' The five J011x values come first, then the five J012x values, in the same
                    ' order as the SELECT list.
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0111")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0112")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0113")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0114")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0115")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0121")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0122")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0123")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0124")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0125")))

                    objStreamWriter.WriteLine(CNM_CUT(WW_LINE))
                    OUTCNT += 1
                Loop
            End If

            objStreamWriter.Close()
            bopened = False

        Catch ex As Exception
            Throw New Exception("J05H公FD06 " & ex.Message, ex)
        Finally
            If bopened = True Then objStreamWriter.Close()
            ' If the file is removed here, OUTCNT is not added to JISCNT, because the two actions
            ' are alternatives of one If.
            If bsuccess = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If WR_Odr IsNot Nothing Then WR_Odr.Dispose()
        End Try

        ' True is set only after Finally has run without raising.
        J05H公FD06 = True

    End Function

    '********************************************************************************
    '　機能：FD作成、国保公費保険者別ファイル出力（前期高齢負担金及び後期高齢支援金等 （05介護関連）
    '　引数：値                              , 参照渡し
    '　戻値：正常終了時True
    '********************************************************************************
    Public Function J05H公FD07(ByVal pPATH As String,
                               ByVal pﾈﾝﾄﾞ As String,
                               ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes table 07 from just two columns, J0132 and J0142, so each line is the key followed
        ' by two comma fields.
        Dim WR_Odr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim WW_LINE As String = ""

        Dim bopened As Boolean = False
        Dim bsuccess As Boolean = False

        '出力SQL(合計行)
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0132 As tb1_J0132"
        strSQL += ",tb1.J0142 As tb1_J0142"
        strSQL += " from JISY06公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        strSQL += "   and   tb1.HCD=999"
        strSQL += "   and   tb1.DIV=01 "
        J05H公FD07 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objStreamWriter As New System.IO.StreamWriter(pPATH, True, enc)
        bopened = True
        bsuccess = True

        Try
            ' OUTCNT starts from zero, so one matching row leaves it at 1, and Finally adds 1 to
            ' JISCNT.
            OUTCNT = 0

            WR_Odr = dbj.ExecuteSql2(strSQL)

            If WR_Odr.HasRows Then
                Do Until Not WR_Odr.Read

                    '年度
                    Dim dtNendo As Date = CDate(WR_Odr("tb1_NENDO"))
                    Dim strNendo As String = DateTime.Parse(WR_Odr("tb1_NENDO")).ToString("yyyy")
                    '統計局別番号２
                    Dim strTCD As String = Val(WR_Odr("tb1_TCD")).ToString("00")
                    '集計区分
                    Dim strKbn1 As String = "9"
                    '表番号
                    Dim strDIV As String = "07"

                    WW_LINE = ""
                    WW_LINE &= strNendo
                    WW_LINE &= strTCD
                    WW_LINE &= strKbn1
                    WW_LINE &= strDIV
                    ' J0132 comes before J0142, as in the SELECT list. An empty result adds no
                    ' line, not a line of zeros.
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0132")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0142")))

                    objStreamWriter.WriteLine(CNM_CUT(WW_LINE))
                    OUTCNT += 1
                Loop
            End If

            objStreamWriter.Close()
            bopened = False

        Catch ex As Exception
            ' The message prefix names table 07, so errors from these otherwise identical
            ' functions can be told apart.
            Throw New Exception("J05H公FD07 " & ex.Message, ex)
        Finally
            If bopened = True Then objStreamWriter.Close()
            If bsuccess = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If WR_Odr IsNot Nothing Then WR_Odr.Dispose()
        End Try

        J05H公FD07 = True

    End Function

    '********************************************************************************
    '　機能：FD作成、国保公費保険者別ファイル出力（前期高齢負担金及び後期高齢支援金等 （06前期分）
    '　引数：値                              , 参照渡し
    '　戻値：正常終了時True
    '********************************************************************************
    Public Function J05H公FD08(ByVal pPATH As String,
                               ByVal pﾈﾝﾄﾞ As String,
                               ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes table 08 from ten columns, J0151 to J0155 and J0161 to J0165, using the same
        ' year, code and total-row filter as the other tables.
        Dim WR_Odr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim WW_LINE As String = ""

        Dim bopened As Boolean = False
        Dim bsuccess As Boolean = False

        '出力SQL(合計行)
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0151 As tb1_J0151"
        strSQL += ",tb1.J0152 As tb1_J0152"
        strSQL += ",tb1.J0153 As tb1_J0153"
        strSQL += ",tb1.J0154 As tb1_J0154"
        strSQL += ",tb1.J0155 As tb1_J0155"
        strSQL += ",tb1.J0161 As tb1_J0161"
        strSQL += ",tb1.J0162 As tb1_J0162"
        strSQL += ",tb1.J0163 As tb1_J0163"
        strSQL += ",tb1.J0164 As tb1_J0164"
        strSQL += ",tb1.J0165 As tb1_J0165"
        strSQL += " from JISY06公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL += "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        strSQL += "   and   tb1.HCD=999"
        strSQL += "   and   tb1.DIV=01 "
        J05H公FD08 = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objStreamWriter As New System.IO.StreamWriter(pPATH, True, enc)
        bopened = True
        bsuccess = True

        Try
            OUTCNT = 0

            ' The reader is assigned inside Try, so Finally disposes it only when ExecuteSql2
            ' returned one.
            WR_Odr = dbj.ExecuteSql2(strSQL)

            If WR_Odr.HasRows Then
                Do Until Not WR_Odr.Read

                    '年度
                    Dim dtNendo As Date = CDate(WR_Odr("tb1_NENDO"))
                    Dim strNendo As String = DateTime.Parse(WR_Odr("tb1_NENDO")).ToString("yyyy")
                    '統計局別番号２
                    Dim strTCD As String = Val(WR_Odr("tb1_TCD")).ToString("00")
                    '集計区分
                    Dim strKbn1 As String = "9"
                    '表番号
                    Dim strDIV As String = "08"

                    WW_LINE = ""
                    WW_LINE &= strNendo
                    WW_LINE &= strTCD
                    WW_LINE &= strKbn1
                    WW_LINE &= strDIV
                    ' The J015x group comes first, then the J016x group; each value goes through
                    ' Val, so a value with no leading digits is written as 0.
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0151")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0152")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0153")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0154")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0155")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0161")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0162")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0163")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0164")))
                    WW_LINE &= "," & CStr(Val(WR_Odr("tb1_J0165")))

                    objStreamWriter.WriteLine(CNM_CUT(WW_LINE))
                    OUTCNT += 1
                Loop
            End If

            objStreamWriter.Close()
            bopened = False

        Catch ex As Exception
            Throw New Exception("J05H公FD08 " & ex.Message, ex)
        Finally
            If bopened = True Then objStreamWriter.Close()
            If bsuccess = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' After a run of tables 04 to 08 into one file with one total row each, JISCNT has
                ' grown by 5.
                JISCNT = JISCNT + OUTCNT
            End If
            If WR_Odr IsNot Nothing Then WR_Odr.Dispose()
        End Try

        ' Reaching this line means the table 08 line, if any, is flushed and the file is closed.
        J05H公FD08 = True

    End Function

End Class
