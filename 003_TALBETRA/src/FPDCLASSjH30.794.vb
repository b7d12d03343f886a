' Writes comma-separated text lines in code page 932 (Shift_JIS) from rows read over ODBC, with
' one public method per output block. Each method builds a SELECT filtered by a year string, a
' numeric TCD and HCD=999, and runs it through dbj.ExecuteSql2. It then writes one line per row: a
' key made of the four-digit year, the two-digit TCD, a fixed "9" and the block number, followed
' by that row's amounts. Every method resets the shared OUTCNT, counts its own lines in it, then
' adds that count to JISCNT, so JISCNT totals the lines written across calls. J0600B公FD01
' overwrites its target and deletes it when it wrote nothing, while the other methods append;
' calling it first on a path therefore starts a fresh file that the later calls extend. Errors
' come back to the caller wrapped, with the method name prefixed.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes block 09 for one year and TCD: the ten J017x and J018x amounts of matching JISY06公
    ''' rows, appended to pPATH. The False assigned at the start is replaced by True only on the
    ''' normal path, so a failure reaches the caller as the wrapped exception rather than as a False
    ''' result.
    ''' </summary>
    Public Function J05公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim drj As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim dbWrite_DATA As String = ""
        Dim myEx As Boolean = False
        Dim omsg As Boolean = False

        Dim sw As System.IO.StreamWriter

        '>>>sqlcamd作成
        sqlstr = "select "
        sqlstr = sqlstr & " tb1.NENDO As tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD As tb1_TCD"
        sqlstr = sqlstr & ",tb1.J0171 As tb1_J0171"
        sqlstr = sqlstr & ",tb1.J0172 As tb1_J0172"
        sqlstr = sqlstr & ",tb1.J0173 As tb1_J0173"
        sqlstr = sqlstr & ",tb1.J0174 As tb1_J0174"
        sqlstr = sqlstr & ",tb1.J0175 As tb1_J0175"
        sqlstr = sqlstr & ",tb1.J0181 As tb1_J0181"
        sqlstr = sqlstr & ",tb1.J0182 As tb1_J0182"
        sqlstr = sqlstr & ",tb1.J0183 As tb1_J0183"
        sqlstr = sqlstr & ",tb1.J0184 As tb1_J0184"
        sqlstr = sqlstr & ",tb1.J0185 As tb1_J0185"
        sqlstr = sqlstr & " from JISY06公 As tb1 "
        ' The year text is quoted, with any single quotes doubled. The code goes through Val and
        ' is inserted unquoted, so "13" gives TCD=13, and text that does not start with a digit
        ' becomes 0 and matches TCD=0.
        sqlstr = sqlstr & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999   and   tb1.DIV=00 "

        J05公FD09 = False

        Dim enc As System.Text.Encoding
        ' Every method opens its own writer with this same code page, so all blocks in a shared
        ' file use one encoding.
        enc = System.Text.Encoding.GetEncoding(932)

        ' In append mode, new lines go after whatever pPATH already holds, and a missing file is
        ' created. The writer is opened before the Try, so an error here is not wrapped and the
        ' Finally cleanup does not run.
        sw = New System.IO.StreamWriter(pPATH, True, enc)
        ' myEx stays True until the normal Close below succeeds. The Finally block uses it to tell
        ' whether the writer still needs closing.
        myEx = True
        ' Setting omsg True keeps the Finally block from deleting the file, so an appended file
        ' survives even when this call writes no lines.
        omsg = True
        Try
            ' OUTCNT is shared with the other methods and is reset here, so it counts only this
            ' call's lines before being added to JISCNT.
            OUTCNT = 0

            '>>>SQL実行
            drj = dbj.ExecuteSql2(sqlstr)

            ' When no row matches, nothing is written, OUTCNT stays 0 and the file keeps its
            ' earlier contents.
            If drj.HasRows = True Then
                Do While drj.Read()
                    Dim dtwrk As Date = drj("tb1_NENDO")
                    ' Only the year of the parsed NENDO is kept. A value that does not parse as a
                    ' date throws, and the Catch below wraps that error.
                    Dim pNENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")                '年度
                    ' Val turns the field into a number, which is padded to at least two digits:
                    ' TCD 5 becomes "05" and 13 stays "13".
                    Dim pTCD As String = Val(drj("tb1_TCD")).ToString("00")                         '都道府県番号
                    Dim pSC As String = "9"                                                    '集計区分
                    Dim pKBN As String = "09"
                    '>>>データ作成
                    dbWrite_DATA = ""
                    ' The key parts are joined without separators. For example, year 2023, TCD
                    ' "05", "9" and "09" give "202305909", and the amounts follow, each after a
                    ' comma.
                    dbWrite_DATA = dbWrite_DATA & pNENDO & pTCD & pSC & pKBN
                    ' Each amount is written as Val of the field, so the number Val reads from the
                    ' field's text form is what lands in the line.
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0171"))                                '総額_現計
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0172"))                                '総額_拠出制
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0173"))                                '総額_賦課制
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0174"))                                '総額_その他
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0175"))                                '総額_県補助
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0181"))                                '決定額_現計
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0182"))                                '決定額_拠出制
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0183"))                                '決定額_賦課制
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0184"))                                '決定額_その他
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0185"))                                '決定額_県補助
                    ' The finished line passes through CNM_CUT before being written, and only then
                    ' is it counted in OUTCNT.
                    sw.WriteLine(CNM_CUT(dbWrite_DATA))
                    OUTCNT = OUTCNT + 1
                    '<<<データ作成
                Loop
            End If
            ' Closing here flushes the buffered lines. Clearing myEx afterwards stops the Finally
            ' block from closing the writer a second time.
            sw.Close()
            myEx = False
        Catch ex As Exception
            ' The original exception is kept as the InnerException, and the method name is put
            ' before its message, so the caller can tell which block failed.
            Throw New Exception("J05公FD09 " & ex.Message, ex)
        Finally
            If myEx = True Then
                sw.Close()
            End If
            ' Because omsg was set True above, the delete branch is never taken in this method.
            ' JISCNT always gains OUTCNT, which after an error holds the lines written before the
            ' failure.
            If omsg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' drj is still Nothing when ExecuteSql2 itself failed, so it is disposed only if a
            ' reader was returned.
            If Not (drj Is Nothing) Then
                drj.Dispose()
            End If
        End Try
        J05公FD09 = True
    End Function
    ''' <summary>
    ''' Same flow and the same JISY06公 row filter as J05公FD09, but this method writes block 10 from
    ''' the J019x and J020x amounts, also appending to pPATH.
    ''' </summary>
    Public Function J05公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim drj As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim dbWrite_DATA As String = ""
        Dim myEx As Boolean = False
        Dim omsg As Boolean = False

        Dim sw As System.IO.StreamWriter

        '>>>sqlcamd作成
        sqlstr = "select "
        sqlstr = sqlstr & " tb1.NENDO As tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD As tb1_TCD"
        sqlstr = sqlstr & ",tb1.J0191 As tb1_J0191"
        sqlstr = sqlstr & ",tb1.J0192 As tb1_J0192"
        sqlstr = sqlstr & ",tb1.J0193 As tb1_J0193"
        sqlstr = sqlstr & ",tb1.J0194 As tb1_J0194"
        sqlstr = sqlstr & ",tb1.J0195 As tb1_J0195"
        sqlstr = sqlstr & ",tb1.J0201 As tb1_J0201"
        sqlstr = sqlstr & ",tb1.J0202 As tb1_J0202"
        sqlstr = sqlstr & ",tb1.J0203 As tb1_J0203"
        sqlstr = sqlstr & ",tb1.J0204 As tb1_J0204"
        sqlstr = sqlstr & ",tb1.J0205 As tb1_J0205"
        sqlstr = sqlstr & " from JISY06公 As tb1 "
        ' This is the same filter as J05公FD09, including DIV=00, so blocks 09 and 10 are drawn
        ' from the same rows and differ only in their columns.
        sqlstr = sqlstr & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999   and   tb1.DIV=00 "

        J05公FD10 = False

        Dim enc As System.Text.Encoding
        enc = System.Text.Encoding.GetEncoding(932)

        sw = New System.IO.StreamWriter(pPATH, True, enc)
        myEx = True
        omsg = True
        Try
            OUTCNT = 0

            '>>>SQL実行
            drj = dbj.ExecuteSql2(sqlstr)

            If drj.HasRows = True Then
                Do While drj.Read()
                    Dim dtwrk As Date = drj("tb1_NENDO")
                    Dim pNENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")                '年度
                    Dim pTCD As String = Val(drj("tb1_TCD")).ToString("00")                         '都道府県番号
                    Dim pSC As String = "9"                                                    '集計区分
                    ' The block number is the only key part that differs from J05公FD09 for the
                    ' same row. For example, year 2023 and TCD 13 give "202313910".
                    Dim pKBN As String = "10"
                    '>>>データ作成
                    dbWrite_DATA = ""
                    dbWrite_DATA = dbWrite_DATA & pNENDO & pTCD & pSC & pKBN
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0191"))                                '決定額_県負担金
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0192"))                                '決定額_配賦員計_所得税
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0193"))                                '決定額_配賦員計_給与所得
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0194"))                                '決定額_配賦員計_有価証券
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0195"))                                '決定額_配賦員計_その他所得
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0201"))                                '決定額_積立金戻入
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0202"))                                '決定額_運用利息
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0203"))                                '決定額_浜松市選択分
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0204"))                                '決定額_改正調整額
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J0205"))                                '決定額_その他控除額
                    sw.WriteLine(CNM_CUT(dbWrite_DATA))
                    OUTCNT = OUTCNT + 1
                    '<<<データ作成
                Loop
            End If
            sw.Close()
            myEx = False
        Catch ex As Exception
            Throw New Exception("J05公FD10 " & ex.Message, ex)
        Finally
            If myEx = True Then
                sw.Close()
            End If
            ' As in J05公FD09, omsg is True, so an empty result leaves the file in place and adds 0
            ' to JISCNT.
            If omsg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (drj Is Nothing) Then
                drj.Dispose()
            End If
        End Try
        J05公FD10 = True
    End Function
    ''' <summary>
    ''' Writes block 01 from J5222, J5223 and J5225 of JISY07001C公. Unlike the other methods, it
    ''' overwrites pPATH instead of appending, and it removes the file when it wrote no line.
    ''' </summary>
    Public Function J0600B公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim drj As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim dbWrite_DATA As String = ""
        Dim myEx As Boolean = False
        Dim omsg As Boolean = False

        Dim sw As System.IO.StreamWriter

        '>>>sqlcamd作成
        sqlstr = "select "
        sqlstr = sqlstr & " tb1.NENDO As tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD As tb1_TCD"
        sqlstr = sqlstr & ",tb1.J5222 As tb1_J5222"
        sqlstr = sqlstr & ",tb1.J5223 As tb1_J5223"
        sqlstr = sqlstr & ",tb1.J5225 As tb1_J5225"
        sqlstr = sqlstr & " from JISY07001C公 As tb1 "
        ' This uses the year, TCD and HCD=999 conditions but no DIV condition, the same filter as
        ' the other three JISY07001C公 methods.
        sqlstr = sqlstr & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J0600B公FD01 = False

        Dim enc As System.Text.Encoding
        enc = System.Text.Encoding.GetEncoding(932)

        ' Opening with append False truncates an existing file, so anything already at pPATH is
        ' discarded before this block is written.
        sw = New System.IO.StreamWriter(pPATH, False, enc)
        ' omsg is not set in this method and stays False, which lets the Finally block delete the
        ' file when it ends up empty.
        myEx = True
        Try
            OUTCNT = 0

            '>>>SQL実行
            drj = dbj.ExecuteSql2(sqlstr)

            If drj.HasRows = True Then
                Do While drj.Read()
                    Dim dtwrk As Date = drj("tb1_NENDO")
                    Dim pNENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")                '年度
                    Dim pTCD As String = Val(drj("tb1_TCD")).ToString("00")                         '都道府県番号
                    Dim pSC As String = "9"                                                    '集計区分
                    Dim pKBN As String = "01"
                    '>>>データ作成
                    dbWrite_DATA = ""
                    ' For example, year 2023 and TCD 22 give the key "202322901", followed by the
                    ' three comma-separated amounts.
                    dbWrite_DATA = dbWrite_DATA & pNENDO & pTCD & pSC & pKBN
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J5222"))                                '需要額計計算_費用額_人口按分
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J5223"))                                '需要額計計算_費用額_基礎按分
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J5225"))                                '需要額計計算_費用額_合計
                    sw.WriteLine(CNM_CUT(dbWrite_DATA))
                    OUTCNT = OUTCNT + 1
                    '<<<データ作成
                Loop
            End If
            sw.Close()
            myEx = False
        Catch ex As Exception
            Throw New Exception("J0600B公FD01 " & ex.Message, ex)
        Finally
            If myEx = True Then
                sw.Close()
            End If
            ' With omsg False, zero lines means the truncated file is deleted and JISCNT is
            ' unchanged. This also happens when the query fails before any line is written,
            ' because OUTCNT was already reset to 0. The writer has been closed just above, so the
            ' file is no longer held open when it is deleted.
            If omsg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' When at least one line was written, the file is kept and its line count is added
                ' to JISCNT.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (drj Is Nothing) Then
                drj.Dispose()
            End If
        End Try
        J0600B公FD01 = True
    End Function
    ''' <summary>
    ''' Appends block 02 from J5241, J5252 and J5264 of the same JISY07001C公 rows. Because omsg is
    ''' True, it never deletes pPATH.
    ''' </summary>
    Public Function J0600B公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim drj As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim dbWrite_DATA As String = ""
        Dim myEx As Boolean = False
        Dim omsg As Boolean = False

        Dim sw As System.IO.StreamWriter

        '>>>sqlcamd作成
        sqlstr = "select "
        sqlstr = sqlstr & " tb1.NENDO As tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD As tb1_TCD"
        sqlstr = sqlstr & ",tb1.J5241 As tb1_J5241"
        sqlstr = sqlstr & ",tb1.J5252 As tb1_J5252"
        sqlstr = sqlstr & ",tb1.J5264 As tb1_J5264"
        sqlstr = sqlstr & " from JISY07001C公 As tb1 "
        sqlstr = sqlstr & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J0600B公FD02 = False

        Dim enc As System.Text.Encoding
        enc = System.Text.Encoding.GetEncoding(932)

        ' Since this method appends, its lines follow those written by J0600B公FD01 when both
        ' target the same path and FD01 ran first.
        sw = New System.IO.StreamWriter(pPATH, True, enc)
        myEx = True
        omsg = True
        Try
            OUTCNT = 0

            '>>>SQL実行
            drj = dbj.ExecuteSql2(sqlstr)

            If drj.HasRows = True Then
                Do While drj.Read()
                    Dim dtwrk As Date = drj("tb1_NENDO")
                    Dim pNENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")                '年度
                    Dim pTCD As String = Val(drj("tb1_TCD")).ToString("00")                         '都道府県番号
                    Dim pSC As String = "9"                                                    '集計区分
                    ' For example, year 2023 and TCD 1 give the key "202301902", because Val(1) is
                    ' padded to "01".
                    Dim pKBN As String = "02"
                    '>>>データ作成
                    dbWrite_DATA = ""
                    dbWrite_DATA = dbWrite_DATA & pNENDO & pTCD & pSC & pKBN
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J5241"))                                '決定額為差引額_費用額_人口按分
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J5252"))                                '決定額為差引額_費用額_基礎按分
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J5264"))                                '決定額為差引額_費用額_合計
                    sw.WriteLine(CNM_CUT(dbWrite_DATA))
                    OUTCNT = OUTCNT + 1
                    '<<<データ作成
                Loop
            End If
            sw.Close()
            myEx = False
        Catch ex As Exception
            Throw New Exception("J0600B公FD02 " & ex.Message, ex)
        Finally
            If myEx = True Then
                sw.Close()
            End If
            ' Unlike J0600B公FD01, omsg is True here, so an empty result keeps the file and simply
            ' adds 0 to JISCNT.
            If omsg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (drj Is Nothing) Then
                drj.Dispose()
            End If
        End Try
        J0600B公FD02 = True
    End Function
    ''' <summary>
    ''' Appends block 03, built from J5211, J5212 and J5214 of JISY07001C公, following the same steps
    ''' as J0600B公FD02.
    ''' </summary>
    Public Function J0600B公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim drj As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim dbWrite_DATA As String = ""
        Dim myEx As Boolean = False
        Dim omsg As Boolean = False

        Dim sw As System.IO.StreamWriter

        '>>>sqlcamd作成
        sqlstr = "select "
        sqlstr = sqlstr & " tb1.NENDO As tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD As tb1_TCD"
        sqlstr = sqlstr & ",tb1.J5211 As tb1_J5211"
        sqlstr = sqlstr & ",tb1.J5212 As tb1_J5212"
        sqlstr = sqlstr & ",tb1.J5214 As tb1_J5214"
        sqlstr = sqlstr & " from JISY07001C公 As tb1 "
        ' The filter matches the other JISY07001C公 methods, so each of those blocks reads the same
        ' rows but takes different columns.
        sqlstr = sqlstr & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J0600B公FD03 = False

        Dim enc As System.Text.Encoding
        enc = System.Text.Encoding.GetEncoding(932)

        sw = New System.IO.StreamWriter(pPATH, True, enc)
        myEx = True
        omsg = True
        Try
            OUTCNT = 0

            '>>>SQL実行
            drj = dbj.ExecuteSql2(sqlstr)

            If drj.HasRows = True Then
                Do While drj.Read()
                    Dim dtwrk As Date = drj("tb1_NENDO")
                    Dim pNENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")                '年度
                    Dim pTCD As String = Val(drj("tb1_TCD")).ToString("00")                         '都道府県番号
                    Dim pSC As String = "9"                                                    '集計区分
                    ' For example, year 2023 and TCD 40 give the key "202340903".
                    Dim pKBN As String = "03"
                    '>>>データ作成
                    dbWrite_DATA = ""
                    dbWrite_DATA = dbWrite_DATA & pNENDO & pTCD & pSC & pKBN
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J5211"))                                '実質需要額計計算_費用額_人口按分
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J5212"))                                '実質需要額計計算_費用額_基礎按分
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J5214"))                                '実質需要額計計算_費用額_合計
                    sw.WriteLine(CNM_CUT(dbWrite_DATA))
                    OUTCNT = OUTCNT + 1
                    '<<<データ作成
                Loop
            End If
            ' If Read or CNM_CUT throws, this Close is skipped and myEx stays True. The Finally
            ' block then closes the writer, which flushes the lines already written.
            sw.Close()
            myEx = False
        Catch ex As Exception
            Throw New Exception("J0600B公FD03 " & ex.Message, ex)
        Finally
            If myEx = True Then
                sw.Close()
            End If
            If omsg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (drj Is Nothing) Then
                drj.Dispose()
            End If
        End Try
        J0600B公FD03 = True
    End Function
    ''' <summary>
    ''' Appends block 04 with the J5301, J5302 and J5303 amounts of JISY07001C公, in the same way as
    ''' blocks 02 and 03.
    ''' </summary>
    Public Function J0600B公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim drj As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim dbWrite_DATA As String = ""
        Dim myEx As Boolean = False
        Dim omsg As Boolean = False

        Dim sw As System.IO.StreamWriter

        '>>>sqlcamd作成
        sqlstr = "select "
        sqlstr = sqlstr & " tb1.NENDO As tb1_NENDO"
        sqlstr = sqlstr & ",tb1.TCD As tb1_TCD"
        sqlstr = sqlstr & ",tb1.J5301 As tb1_J5301"
        sqlstr = sqlstr & ",tb1.J5302 As tb1_J5302"
        sqlstr = sqlstr & ",tb1.J5303 As tb1_J5303"
        sqlstr = sqlstr & " from JISY07001C公 As tb1 "
        ' TCD passes through Val before it reaches the SQL, so "08" and "8" select the same rows.
        sqlstr = sqlstr & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J0600B公FD04 = False

        Dim enc As System.Text.Encoding
        enc = System.Text.Encoding.GetEncoding(932)

        sw = New System.IO.StreamWriter(pPATH, True, enc)
        myEx = True
        omsg = True
        Try
            OUTCNT = 0

            '>>>SQL実行
            drj = dbj.ExecuteSql2(sqlstr)

            If drj.HasRows = True Then
                Do While drj.Read()
                    Dim dtwrk As Date = drj("tb1_NENDO")
                    Dim pNENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")                '年度
                    Dim pTCD As String = Val(drj("tb1_TCD")).ToString("00")                         '都道府県番号
                    Dim pSC As String = "9"                                                    '集計区分
                    ' For example, year 2023 and TCD 8 give the key "202308904".
                    Dim pKBN As String = "04"
                    '>>>データ作成
                    dbWrite_DATA = ""
                    dbWrite_DATA = dbWrite_DATA & pNENDO & pTCD & pSC & pKBN
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J5301"))                                '基準財政需要額_人口按分
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J5302"))                                '基準財政需要額_基礎按分
                    dbWrite_DATA = dbWrite_DATA & "," & Val(drj("tb1_J5303"))                                '基準財政需要額_合計
                    sw.WriteLine(CNM_CUT(dbWrite_DATA))
                    OUTCNT = OUTCNT + 1
                    '<<<データ作成
                Loop
            End If
            sw.Close()
            myEx = False
        Catch ex As Exception
            Throw New Exception("J0600B公FD04 " & ex.Message, ex)
        Finally
            If myEx = True Then
                sw.Close()
            End If
            ' JISCNT grows by this call's count only, because OUTCNT was reset at the start of the
            ' Try.
            If omsg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (drj Is Nothing) Then
                drj.Dispose()
            End If
        End Try
        ' True is reached only when no exception escaped. Any failure reaches the caller as the
        ' wrapped exception thrown in the Catch.
        J0600B公FD04 = True
    End Function

End Class
