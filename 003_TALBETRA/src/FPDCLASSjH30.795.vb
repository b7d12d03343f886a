' Exports one set of statistics for a fiscal year and prefecture number to a Shift_JIS text file.
' Each public function builds an ODBC select against JISY07001C公 or JISY081公, limited to HCD 999,
' and reads the rows through dbj.ExecuteSql2. It writes one comma-separated line per row, starting
' with a key made of the year, a two-digit TCD, "9" and a two-digit record number. J07011公FD01
' opens the file for overwrite and all the others open it for append, so calling FD01 after the
' others on the same path discards their lines. Every function resets the shared OUTCNT to its own
' line count and, in Finally, adds it to the running JISCNT unless the empty file is deleted
' instead.
Partial Public Class FPDCLASSjH30

    '****************************************************************************
    'v①　会計検査院様公表資料コード
    '****************************************************************************
    '耐用年数省令別表_総則5号・6号（口）の耐用年数の短縮－建物（別表第１）
    Public Function J0600B公FD05(ByVal pPATH As String, _
                                 ByVal pﾈﾝﾄﾞ As String, _
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reads the JISY07001C公 rows for the given year and prefecture number and appends one
        ' record-05 line per row, carrying three values, to pPATH. It returns True when it
        ' completes; any failure inside the Try surfaces as an exception rather than a False
        ' result.
        Dim DRa As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim JISDATA As String = ""
        ' FileCreateFlg stays True while the writer is open, so Finally closes it only when an
        ' exception skipped the normal Close.
        Dim FileCreateFlg As Boolean = False
        ' FileAppendFlg guards the empty-file deletion in Finally: when True, as here, pPATH may
        ' hold lines from earlier calls and is never deleted.
        Dim FileAppendFlg As Boolean = False

        SQL = "select "

        ' The tb1_ aliases are the names the loop reads back from the reader.
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"
        SQL &= ",tb1.J5311 As tb1_J5311"
        SQL &= ",tb1.J5312 As tb1_J5312"
        SQL &= ",tb1.J5313 As tb1_J5313"

        SQL &= " from JISY07001C公 As tb1 "
        ' Single quotes in the year are doubled so it stays one SQL string literal. The prefecture
        ' number goes through Val, which keeps only a leading number ("13" gives 13, text without
        ' digits gives 0), so it is inserted unquoted as a numeric literal.
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                   & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                   & "   and   tb1.HCD=999 "

        J0600B公FD05 = False
        '出力処理
        Dim SR As System.IO.StreamWriter
        ' Code page 932 is Shift_JIS. The writer opens with append set to True, so existing
        ' content of pPATH is kept and new lines go to the end. It is created before the Try, so a
        ' failure to open the file leaves the method without the name prefix and without the
        ' Finally cleanup.
        Dim encA As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        SR = New System.IO.StreamWriter(pPATH, True, encA)
        FileCreateFlg = True
        FileAppendFlg = True

        Try
            ' OUTCNT is not local: it is reset here, counts the lines this call writes, and
            ' Finally adds it to JISCNT.
            OUTCNT = 0

            ' The reader is kept in DRa so Finally can dispose it even after an error.
            DRa = dbj.ExecuteSql2(SQL)

            If DRa.HasRows Then
                While DRa.Read
                    ' Only the four-digit year of NENDO is kept. The value is converted to text
                    ' and parsed as a date, so a NENDO that does not parse as a date throws and
                    ' aborts the export.
                    Dim WW_NENDO As String = CDate(DRa("tb1_NENDO")).Parse(DRa("tb1_NENDO")).ToString("yyyy")
                    ' TCD is padded to at least two digits: 1 becomes "01", 13 stays "13".
                    Dim WW_TCD As String = Val(DRa("tb1_TCD")).ToString("00")
                    Dim WW_HCD As String = "9"
                    Dim WW_NO As String = "05"
                    JISDATA = ""
                    ' The key is the year, TCD, "9" and "05" run together with no separators; for
                    ' TCD 13 it is the four year digits followed by "13905", and the data columns
                    ' follow after commas.
                    JISDATA = JISDATA & WW_NENDO & WW_TCD & WW_HCD & WW_NO
                    ' Val turns each column into a Double, whose default text has no trailing
                    ' zeros; for example, 25 is written as "25" and 0.5 as "0.5".
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J5311"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J5312"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J5313"))
                    SR.WriteLine(CNM_CUT(JISDATA))
                    ' The count rises only after a line is written, so after a failure it equals
                    ' the number of complete lines.
                    OUTCNT = OUTCNT + 1
                End While
            End If

            ' Closing here flushes the buffered lines, and clearing the flag afterwards keeps
            ' Finally from closing the writer a second time.
            SR.Close()
            FileCreateFlg = False

        Catch ex As Exception
            ' Prefixes the function name so the caller can tell which export failed; the original
            ' error is kept as the inner exception.
            Throw New Exception("J0600B公FD05 " & ex.Message, ex)
        Finally
            If FileCreateFlg = True Then
                SR.Close()
            End If
            ' FileAppendFlg is True here, so this condition is never met: JISCNT always grows by
            ' OUTCNT, including the partial count when a row failed.
            If FileAppendFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, whether or not the loop finished.
            If DRa IsNot Nothing Then DRa.Dispose()
        End Try

        J0600B公FD05 = True

    End Function
    '****************************************************************************
    'v①　会計検査院様公表資料コード
    '****************************************************************************
    '耐用年数省令別表_総則5号・6号（口）の耐用年数の短縮－建物（別表第４）
    Public Function J0600B公FD06(ByVal pPATH As String, _
                                 ByVal pﾈﾝﾄﾞ As String, _
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Same flow as J0600B公FD05 on JISY07001C公, but each row yields a record-06 line carrying
        ' only column J5341.
        Dim DRa As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim JISDATA As String = ""
        Dim FileCreateFlg As Boolean = False
        Dim FileAppendFlg As Boolean = False

        SQL = "select "

        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"
        SQL &= ",tb1.J5341 As tb1_J5341"

        SQL &= " from JISY07001C公 As tb1 "
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                   & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                   & "   and   tb1.HCD=999 "

        J0600B公FD06 = False
        '出力処理
        Dim SR As System.IO.StreamWriter
        Dim encA As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode again, so these lines follow whatever earlier exports left in pPATH.
        SR = New System.IO.StreamWriter(pPATH, True, encA)
        FileCreateFlg = True
        FileAppendFlg = True

        Try
            OUTCNT = 0

            DRa = dbj.ExecuteSql2(SQL)

            If DRa.HasRows Then
                While DRa.Read
                    Dim WW_NENDO As String = CDate(DRa("tb1_NENDO")).Parse(DRa("tb1_NENDO")).ToString("yyyy")
                    Dim WW_TCD As String = Val(DRa("tb1_TCD")).ToString("00")
                    Dim WW_HCD As String = "9"
                    Dim WW_NO As String = "06"
                    JISDATA = ""
                    JISDATA = JISDATA & WW_NENDO & WW_TCD & WW_HCD & WW_NO
                    ' With a single value, the line is the key plus one field: TCD 1 and J5341 of
                    ' 3 give the year digits followed by "01906,3".
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J5341"))
                    SR.WriteLine(CNM_CUT(JISDATA))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            SR.Close()
            FileCreateFlg = False

        Catch ex As Exception
            Throw New Exception("J0600B公FD06 " & ex.Message, ex)
        Finally
            If FileCreateFlg = True Then
                SR.Close()
            End If
            ' Never true here, since FileAppendFlg is True.
            If FileAppendFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If DRa IsNot Nothing Then DRa.Dispose()
        End Try

        J0600B公FD06 = True

    End Function
    '****************************************************************************
    'v①　会計検査院様公表資料コード
    '****************************************************************************
    '耐用年数省令第 1 条に掲げる減価償却資産別表総則 5 号・6 号については、当該減価償却資産に通常の修繕を加えた場合に、その使用可能期間が法定耐用年数に比して 25%・35%・45％・55％の耐用年数の短縮をしている場合
    Public Function J07011公FD01(ByVal pPATH As String, _
                                 ByVal pﾈﾝﾄﾞ As String, _
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reads JISY081公 and writes record 01 with J0001. Unlike the other methods, it starts
        ' pPATH afresh and removes it again when no row was written.
        Dim DRa As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim JISDATA As String = ""
        Dim FileCreateFlg As Boolean = False
        ' FileAppendFlg is left False here, which is what enables the deletion in Finally.
        Dim FileAppendFlg As Boolean = False

        SQL = "select "

        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"
        SQL &= ",tb1.J0001 As tb1_J0001"

        SQL &= " from JISY081公 As tb1 "
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                   & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                   & "   and   tb1.HCD=999 "

        J07011公FD01 = False
        '出力処理
        Dim SR As System.IO.StreamWriter
        Dim encA As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so any existing pPATH is overwritten. This method therefore has to run
        ' before the other exports when they share one file, or it discards their lines.
        SR = New System.IO.StreamWriter(pPATH, False, encA)
        FileCreateFlg = True

        Try
            OUTCNT = 0

            DRa = dbj.ExecuteSql2(SQL)

            If DRa.HasRows Then
                While DRa.Read
                    Dim WW_NENDO As String = CDate(DRa("tb1_NENDO")).Parse(DRa("tb1_NENDO")).ToString("yyyy")
                    Dim WW_TCD As String = Val(DRa("tb1_TCD")).ToString("00")
                    Dim WW_HCD As String = "9"
                    Dim WW_NO As String = "01"

                    JISDATA = ""
                    JISDATA = JISDATA & WW_NENDO & WW_TCD & WW_HCD & WW_NO
                    ' Unlike the Val columns, J0001 is parsed as a Decimal and written with
                    ' exactly eight decimals (0.125 becomes "0.12500000"); text that is not a
                    ' number throws.
                    JISDATA = JISDATA & "," & Decimal.Parse(DRa("tb1_J0001")).ToString("0.00000000")
                    SR.WriteLine(CNM_CUT(JISDATA))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            SR.Close()
            FileCreateFlg = False

        Catch ex As Exception
            Throw New Exception("J07011公FD01 " & ex.Message, ex)
        Finally
            If FileCreateFlg = True Then
                SR.Close()
            End If
            ' An empty result, or a failure before the first line, deletes the file so no empty
            ' file remains. Once any line was written, the count goes to JISCNT instead.
            If FileAppendFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If DRa IsNot Nothing Then DRa.Dispose()
        End Try

        J07011公FD01 = True

    End Function
    '****************************************************************************
    'v①　会計検査院様公表資料コード
    '****************************************************************************
    '【旧定額法】
    Public Function J07011公FD02(ByVal pPATH As String, _
                                 ByVal pﾈﾝﾄﾞ As String, _
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Writes record 02 from JISY081公, with the nine columns J0011 to J0019 after the key,
        ' appended to pPATH.
        Dim DRa As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim JISDATA As String = ""
        Dim FileCreateFlg As Boolean = False
        Dim FileAppendFlg As Boolean = False

        SQL = "select "

        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"
        SQL &= ",tb1.J0011 As tb1_J0011"
        SQL &= ",tb1.J0012 As tb1_J0012"
        SQL &= ",tb1.J0013 As tb1_J0013"
        SQL &= ",tb1.J0014 As tb1_J0014"
        SQL &= ",tb1.J0015 As tb1_J0015"
        SQL &= ",tb1.J0016 As tb1_J0016"
        SQL &= ",tb1.J0017 As tb1_J0017"
        SQL &= ",tb1.J0018 As tb1_J0018"
        SQL &= ",tb1.J0019 As tb1_J0019"

        SQL &= " from JISY081公 As tb1 "
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                   & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                   & "   and   tb1.HCD=999 "

        J07011公FD02 = False
        '出力処理
        Dim SR As System.IO.StreamWriter
        Dim encA As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        SR = New System.IO.StreamWriter(pPATH, True, encA)
        FileCreateFlg = True
        FileAppendFlg = True

        Try
            OUTCNT = 0

            DRa = dbj.ExecuteSql2(SQL)

            If DRa.HasRows Then
                While DRa.Read
                    Dim WW_NENDO As String = CDate(DRa("tb1_NENDO")).Parse(DRa("tb1_NENDO")).ToString("yyyy")
                    Dim WW_TCD As String = Val(DRa("tb1_TCD")).ToString("00")
                    Dim WW_HCD As String = "9"
                    Dim WW_NO As String = "02"
                    JISDATA = ""
                    JISDATA = JISDATA & WW_NENDO & WW_TCD & WW_HCD & WW_NO
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0011"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0012"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0013"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0014"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0015"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0016"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0017"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0018"))
                    ' Each line therefore has ten comma-separated fields: the key, then the nine
                    ' Val results in column order.
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0019"))
                    SR.WriteLine(CNM_CUT(JISDATA))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            SR.Close()
            FileCreateFlg = False

        Catch ex As Exception
            Throw New Exception("J07011公FD02 " & ex.Message, ex)
        Finally
            If FileCreateFlg = True Then
                SR.Close()
            End If
            If FileAppendFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If DRa IsNot Nothing Then DRa.Dispose()
        End Try

        J07011公FD02 = True

    End Function
    '****************************************************************************
    'v①　会計検査院様公表資料コード
    '****************************************************************************
    '【旧定額法（450％）】
    Public Function J07011公FD03(ByVal pPATH As String, _
                                 ByVal pﾈﾝﾄﾞ As String, _
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Record-03 variant with the same query shape and append behaviour as J07011公FD02, reading
        ' J0021 to J0029.
        Dim DRa As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim JISDATA As String = ""
        Dim FileCreateFlg As Boolean = False
        Dim FileAppendFlg As Boolean = False

        SQL = "select "

        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"
        SQL &= ",tb1.J0021 As tb1_J0021"
        SQL &= ",tb1.J0022 As tb1_J0022"
        SQL &= ",tb1.J0023 As tb1_J0023"
        SQL &= ",tb1.J0024 As tb1_J0024"
        SQL &= ",tb1.J0025 As tb1_J0025"
        SQL &= ",tb1.J0026 As tb1_J0026"
        SQL &= ",tb1.J0027 As tb1_J0027"
        SQL &= ",tb1.J0028 As tb1_J0028"
        SQL &= ",tb1.J0029 As tb1_J0029"

        SQL &= " from JISY081公 As tb1 "
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                   & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                   & "   and   tb1.HCD=999 "

        J07011公FD03 = False
        '出力処理
        Dim SR As System.IO.StreamWriter
        Dim encA As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        SR = New System.IO.StreamWriter(pPATH, True, encA)
        FileCreateFlg = True
        FileAppendFlg = True

        Try
            OUTCNT = 0

            DRa = dbj.ExecuteSql2(SQL)

            If DRa.HasRows Then
                While DRa.Read
                    Dim WW_NENDO As String = CDate(DRa("tb1_NENDO")).Parse(DRa("tb1_NENDO")).ToString("yyyy")
                    Dim WW_TCD As String = Val(DRa("tb1_TCD")).ToString("00")
                    Dim WW_HCD As String = "9"
                    ' Only the record number separates these lines from the J07011公FD02 lines,
                    ' since both use the same year, TCD and "9" prefix.
                    Dim WW_NO As String = "03"
                    JISDATA = ""
                    JISDATA = JISDATA & WW_NENDO & WW_TCD & WW_HCD & WW_NO
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0021"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0022"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0023"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0024"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0025"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0026"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0027"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0028"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0029"))
                    SR.WriteLine(CNM_CUT(JISDATA))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            SR.Close()
            FileCreateFlg = False

        Catch ex As Exception
            Throw New Exception("J07011公FD03 " & ex.Message, ex)
        Finally
            If FileCreateFlg = True Then
                SR.Close()
            End If
            If FileAppendFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If DRa IsNot Nothing Then DRa.Dispose()
        End Try

        J07011公FD03 = True

    End Function
    '****************************************************************************
    'v①　会計検査院様公表資料コード
    '****************************************************************************
    '【定額法】
    Public Function J07011公FD04(ByVal pPATH As String, _
                                 ByVal pﾈﾝﾄﾞ As String, _
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Record-04 variant reading J0031 to J0039, otherwise matching J07011公FD02.
        Dim DRa As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim JISDATA As String = ""
        Dim FileCreateFlg As Boolean = False
        Dim FileAppendFlg As Boolean = False

        SQL = "select "

        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"
        SQL &= ",tb1.J0031 As tb1_J0031"
        SQL &= ",tb1.J0032 As tb1_J0032"
        SQL &= ",tb1.J0033 As tb1_J0033"
        SQL &= ",tb1.J0034 As tb1_J0034"
        SQL &= ",tb1.J0035 As tb1_J0035"
        SQL &= ",tb1.J0036 As tb1_J0036"
        SQL &= ",tb1.J0037 As tb1_J0037"
        SQL &= ",tb1.J0038 As tb1_J0038"
        SQL &= ",tb1.J0039 As tb1_J0039"

        SQL &= " from JISY081公 As tb1 "
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                   & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                   & "   and   tb1.HCD=999 "

        J07011公FD04 = False
        '出力処理
        Dim SR As System.IO.StreamWriter
        Dim encA As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        SR = New System.IO.StreamWriter(pPATH, True, encA)
        FileCreateFlg = True
        FileAppendFlg = True

        Try
            OUTCNT = 0

            DRa = dbj.ExecuteSql2(SQL)

            If DRa.HasRows Then
                While DRa.Read
                    Dim WW_NENDO As String = CDate(DRa("tb1_NENDO")).Parse(DRa("tb1_NENDO")).ToString("yyyy")
                    Dim WW_TCD As String = Val(DRa("tb1_TCD")).ToString("00")
                    Dim WW_HCD As String = "9"
                    Dim WW_NO As String = "04"
                    JISDATA = ""
                    JISDATA = JISDATA & WW_NENDO & WW_TCD & WW_HCD & WW_NO
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0031"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0032"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0033"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0034"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0035"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0036"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0037"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0038"))
                    JISDATA = JISDATA & "," & Val(DRa("tb1_J0039"))
                    SR.WriteLine(CNM_CUT(JISDATA))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            SR.Close()
            FileCreateFlg = False

        Catch ex As Exception
            Throw New Exception("J07011公FD04 " & ex.Message, ex)
        Finally
            If FileCreateFlg = True Then
                SR.Close()
            End If
            ' As in the other appending methods, this branch never deletes, so an empty result
            ' adds nothing to pPATH and zero to JISCNT.
            If FileAppendFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If DRa IsNot Nothing Then DRa.Dispose()
        End Try

        J07011公FD04 = True

    End Function
End Class
