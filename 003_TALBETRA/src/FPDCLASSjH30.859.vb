' Writes national health insurance rate and limit settings for one fiscal year and one prefecture
' code to a Shift_JIS text file, with one method per data number. Each method builds a SELECT on
' JISY0834公 or JISY10公, limited to HCD=999, and reads the rows through dbj.ExecuteSql2. For each
' row it writes one comma-separated line that starts with a nine-character header: the year, a
' two-digit prefecture code, the digit 9 and the data number. J09001公FD01 opens the file in
' overwrite mode, and every other method here appends, so calling FD01 first starts a fresh file
' that the others then extend. All methods share the OUTCNT and JISCNT fields: OUTCNT is reset and
' counts lines on each call, and JISCNT accumulates those counts across calls.
Imports System.IO 'System.IO.Fileを使用するために必要
Imports System.Text 'System.Text.Encodingを使用するために必要
Imports System.Data.Odbc
Imports System.Math

Partial Public Class FPDCLASSjH30
    '地方税国保 ここから
    Public Function J07046公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader is disposed in Finally, so it must start as Nothing; this lets the cleanup
        ' tell whether ExecuteSql2 ever returned a reader.
        Dim dr9 As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim strout As String = ""
        ' hasTran tracks whether the writer still needs closing: it is True from just before Try
        ' until the normal-path Close succeeds, so an exception at any point in between closes the
        ' file in Finally.
        Dim hasTran As Boolean = False
        ' blnErr is one of three conditions in the Finally check that can delete an empty output
        ' file; setting it True before Try turns that deletion off.
        Dim blnErr As Boolean = False
        'ＳＱＬ（Ｖ−ＲＵＮ）の編集 = "J07046公ＦＤ１８"
        sql = "select "
        ' Each column is aliased with a tb1_ prefix, and the loop below reads the values by these
        ' alias names, so renaming a column means changing both places.
        sql = sql + " tb1.NENDO As tb1_NENDO"
        sql = sql + ",tb1.TCD As tb1_TCD"
        sql = sql + ",tb1.J0171 As tb1_J0171"
        sql = sql + ",tb1.J0172 As tb1_J0172"
        sql = sql + ",tb1.J0173 As tb1_J0173"
        sql = sql + ",tb1.J0175 As tb1_J0175"
        sql = sql + ",tb1.J0176 As tb1_J0176"
        sql = sql + ",tb1.J0177 As tb1_J0177"
        sql = sql + ",tb1.J0178 As tb1_J0178"
        sql = sql + ",tb1.J0179 As tb1_J0179"

        ' The year is embedded as a quoted literal with single quotes doubled, so a year like
        ' 20'22 becomes '20''22'. The prefecture goes through Val and is embedded as a bare
        ' number, so "13" gives 13 and non-numeric text gives 0.
        sql = sql + " from JISY0834公 As tb1 "
        '-------------------2022/04/28　ここから　モデルNo.999のデータ追加
        sql = sql + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        '-------------------2022/04/28　ここまで　モデルNo.999のデータ追加

        J07046公FD18 = False
        'テキストファイルオープン
        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer uses code page 932 (Shift_JIS) and appends (True), so the lines are added
        ' after whatever an earlier call wrote to pPATH. The constructor runs before Try, so if it
        ' fails, the exception propagates without the method-name prefix and no cleanup runs.
        Dim objSw As New StreamWriter(pPATH, True, objEnc)


        ' hasTran is set before Try so the Finally block closes the writer if the query or any
        ' write throws.
        hasTran = True
        blnErr = True
        Try
            ' OUTCNT is a shared field, so it is reset at the start of each call and then counts
            ' only this call's lines.
            OUTCNT = 0
            'ＳＥＬＥＣＴ実行
            dr9 = dbj.ExecuteSql2(sql)
            ' When HasRows is False the loop is skipped; the file stays as it was, OUTCNT stays 0
            ' and the method still returns True.
            If dr9.HasRows Then
                Do While dr9.Read() = True

                    'ＳＥＬＥＣＴデータより編集
                    '年度(1-4)　4
                    Dim pNENDO As Date = dr9("tb1_NENDO")
                    ' The header is built from four parts. For example, NENDO "2022/04/01" gives
                    ' "2022", TCD 13 formatted with "00" gives "13" (TCD 1 would give "01"), then
                    ' "9" and "18" are added, giving "202213918". The limit values then follow,
                    ' each after a comma, in the form Val gives them with no padding: for example,
                    ' Val("0630000") is written as 630000.
                    strout = Date.Parse(dr9("tb1_NENDO")).ToString("yyyy")
                    '都道府県(5-6)　2
                    strout = strout & Val(dr9("tb1_TCD")).ToString("00")
                    '業務名コード(7-7)　1
                    strout = strout & "9"
                    'データ番号(8-9)　2
                    strout = strout & "18"
                    '限度額（負担区分：【ア】）(10-16)　7
                    strout = strout & "," & Val(dr9("tb1_J0171"))
                    '限度額（負担区分：【一ア】）(17-23)　7
                    strout = strout & "," & Val(dr9("tb1_J0172"))
                    '限度額（負担区分：【低ア】）(24-30)　7
                    strout = strout & "," & Val(dr9("tb1_J0173"))
                    '限度額（負担区分：70歳以上）(31-37)　7
                    strout = strout & "," & Val(dr9("tb1_J0175"))
                    '限度額（負担区分：【現ア】）(38-44)　7
                    strout = strout & "," & Val(dr9("tb1_J0176"))
                    '限度額（負担区分：【ウ】）(45-51)　7
                    strout = strout & "," & Val(dr9("tb1_J0177"))
                    '限度額（負担区分：【エ】）(52-58)　7
                    strout = strout & "," & Val(dr9("tb1_J0178"))
                    '限度額（負担区分：【オ】）(59-65)　7
                    strout = strout & "," & Val(dr9("tb1_J0179"))


                    ' The assembled line is passed through CNM_CUT, and whatever it returns is
                    ' written as one line. OUTCNT is incremented only after the write succeeds.
                    objSw.WriteLine(CNM_CUT(strout))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            objSw.Close()
            hasTran = False
        Catch ex As Exception
            ' The new exception's message is prefixed with the method name, and the original
            ' exception is kept as the inner exception. Finally still runs before the exception
            ' leaves the method.
            Throw New Exception("J07046公FD18 " & ex.Message, ex)
        Finally
            ' This runs only when the normal-path Close was not reached, so on the success path
            ' the writer is closed once.
            If hasTran = True Then
                objSw.Close()
            End If
            ' The empty file is deleted only if blnErr is False, no lines were written and the
            ' file exists. Because blnErr is set True above, this method always takes the Else
            ' branch. Otherwise the call's line count is added to JISCNT, which also happens when
            ' an exception is propagating.
            If blnErr = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader stays Nothing if ExecuteSql2 threw, so it is disposed only when it was
            ' actually obtained.
            If Not dr9 Is Nothing Then
                dr9.Dispose()
            End If
        End Try
        ' This is reached only when no exception was thrown; the method never returns False,
        ' because failures surface as exceptions.
        J07046公FD18 = True
    End Function
    ''' <summary>
    ''' Writes data number 19 from JISY0834公: the standard premium rate and the income-based rate
    ''' for general insured persons. It follows the same open, query, write, close and count flow as
    ''' J07046公FD18, appending to pPATH.
    ''' </summary>
    Public Function J07046公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr9 As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim strout As String = ""
        Dim hasTran As Boolean = False
        Dim blnErr As Boolean = False
        'ＳＱＬ（Ｖ−ＲＵＮ）の編集 = "J07046公ＦＤ１９"
        sql = "select "
        sql = sql + " tb1.NENDO As tb1_NENDO"
        sql = sql + ",tb1.TCD As tb1_TCD"
        sql = sql + ",tb1.J0181 As tb1_J0181"
        sql = sql + ",tb1.J0182 As tb1_J0182"

        sql = sql + " from JISY0834公 As tb1 "
        '-------------------2022/04/28　ここから　モデルNo.999のデータ追加
        sql = sql + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        '-------------------2022/04/28　ここまで　モデルNo.999のデータ追加

        J07046公FD19 = False
        'テキストファイルオープン
        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objSw As New StreamWriter(pPATH, True, objEnc)


        ' As in FD18, blnErr is set True here, so the empty-file deletion in Finally does not
        ' apply and OUTCNT is always added to JISCNT.
        hasTran = True
        blnErr = True
        Try
            OUTCNT = 0
            'ＳＥＬＥＣＴ実行
            dr9 = dbj.ExecuteSql2(sql)
            If dr9.HasRows Then
                Do While dr9.Read() = True

                    'ＳＥＬＥＣＴデータより編集
                    '年度(1-4)　4
                    Dim pNENDO As Date = dr9("tb1_NENDO")
                    ' The header comes out as year, two-digit TCD, "9" and "19", for example
                    ' "202201919" for year 2022 and TCD 1. The two rate values follow as Val
                    ' output, so a stored "0950" is written as 950.
                    strout = Date.Parse(dr9("tb1_NENDO")).ToString("yyyy")
                    '都道府県(5-6)　2
                    strout = strout & Val(dr9("tb1_TCD")).ToString("00")
                    '業務名コード(7-7)　1
                    strout = strout & "9"
                    'データ番号(8-9)　2
                    strout = strout & "19"
                    '標準保険料率（一般被保険者に係る保険料率）(10-14)　5
                    strout = strout & "," & Val(dr9("tb1_J0181"))
                    '所得割率（一般被保険者に係る保険料率）(15-19)　5
                    strout = strout & "," & Val(dr9("tb1_J0182"))

                    ' Each row produces exactly one line, so OUTCNT equals the number of rows read
                    ' unless a write throws part-way through.
                    objSw.WriteLine(CNM_CUT(strout))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            objSw.Close()
            hasTran = False
        Catch ex As Exception
            Throw New Exception("J07046公FD19 " & ex.Message, ex)
        Finally
            If hasTran = True Then
                objSw.Close()
            End If
            If blnErr = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr9 Is Nothing Then
                dr9.Dispose()
            End If
        End Try
        J07046公FD19 = True
    End Function
    ''' <summary>
    ''' Writes data number 20 from JISY0834公: the reduction rates for involuntarily unemployed
    ''' persons and the resulting income-based rate. It appends to pPATH with the same cleanup and
    ''' counting as the other appending methods.
    ''' </summary>
    Public Function J07046公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr9 As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim strout As String = ""
        Dim hasTran As Boolean = False
        Dim blnErr As Boolean = False
        'ＳＱＬ（Ｖ−ＲＵＮ）の編集 = "J07046公ＦＤ２０"
        sql = "select "
        sql = sql + " tb1.NENDO As tb1_NENDO"
        sql = sql + ",tb1.TCD As tb1_TCD"
        sql = sql + ",tb1.J0191 As tb1_J0191"
        sql = sql + ",tb1.J0192 As tb1_J0192"
        sql = sql + ",tb1.J0193 As tb1_J0193"

        sql = sql + " from JISY0834公 As tb1 "
        '-------------------2022/04/28　ここから　モデルNo.999のデータ追加
        sql = sql + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        '-------------------2022/04/28　ここまで　モデルNo.999のデータ追加

        J07046公FD20 = False
        'テキストファイルオープン
        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objSw As New StreamWriter(pPATH, True, objEnc)


        hasTran = True
        blnErr = True
        Try
            OUTCNT = 0
            'ＳＥＬＥＣＴ実行
            dr9 = dbj.ExecuteSql2(sql)
            If dr9.HasRows Then
                ' The third value, J0193, is concatenated directly without Val, so it appears in
                ' its stored text form, leading zeros included. The first two values are converted
                ' through Val.
                Do While dr9.Read() = True

                    'ＳＥＬＥＣＴデータより編集
                    '年度(1-4)　4
                    Dim pNENDO As Date = dr9("tb1_NENDO")
                    strout = Date.Parse(dr9("tb1_NENDO")).ToString("yyyy")
                    '都道府県(5-6)　2
                    strout = strout & Val(dr9("tb1_TCD")).ToString("00")
                    '業務名コード(7-7)　1
                    strout = strout & "9"
                    'データ番号(8-9)　2
                    strout = strout & "20"
                    '非自発的失業者保険料軽減率（一般）(10-14)　5
                    strout = strout & "," & Val(dr9("tb1_J0191"))
                    '非自発的失業者保険料軽減率（一般）(15-19)　5
                    strout = strout & "," & Val(dr9("tb1_J0192"))
                    '非自発的失業者保険料軽減後の所得割率（一般）(20-24)	5
                    strout = strout & "," & dr9("tb1_J0193")

                    ' The line is complete here: the nine-character header "…920" followed by
                    ' three comma-separated values.
                    objSw.WriteLine(CNM_CUT(strout))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            objSw.Close()
            hasTran = False
        Catch ex As Exception
            Throw New Exception("J07046公FD20 " & ex.Message, ex)
        Finally
            If hasTran = True Then
                objSw.Close()
            End If
            If blnErr = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr9 Is Nothing Then
                dr9.Dispose()
            End If
        End Try
        J07046公FD20 = True
    End Function
    ''' <summary>
    ''' Writes data number 01 from JISY10公 rows with HCD=999 and DIV=00: the long-term care premium
    ''' rate, the burden limit and income stage thresholds. It opens the file without append, so any
    ''' earlier contents of pPATH are replaced.
    ''' </summary>
    Public Function J09001公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr9 As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim strout As String = ""
        Dim hasTran As Boolean = False
        Dim blnErr As Boolean = False
        'ＳＱＬ（Ｖ−ＲＵＮ）の編集 = "J09001公ＦＤ１"
        sql = "select "
        sql = sql + " tb1.NENDO As tb1_NENDO"
        sql = sql + ",tb1.TCD As tb1_TCD"
        sql = sql + ",tb1.J0111 As tb1_J0111"
        sql = sql + ",tb1.J0121 As tb1_J0121"
        sql = sql + ",tb1.J0131 As tb1_J0131"
        sql = sql + ",tb1.J0132 As tb1_J0132"
        sql = sql + ",tb1.J0133 As tb1_J0133"
        sql = sql + ",tb1.J0161 As tb1_J0161"
        sql = sql + ",tb1.J0162 As tb1_J0162"
        sql = sql + " from JISY10公 As tb1 "
        '-------------------2022/04/28　ここから　モデルNo.999のデータ追加
        sql = sql + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999   and   tb1.DIV=00 "
        '-------------------2022/04/28　ここまで　モデルNo.999のデータ追加

        J09001公FD01 = False
        'テキストファイルオープン
        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False here, unlike every other method in this class, so this call creates or
        ' truncates pPATH. Calling it after the others would discard the lines they wrote.
        Dim objSw As New StreamWriter(pPATH, False, objEnc)


        ' Only hasTran is set before Try. blnErr stays False, so if this call writes no lines, the
        ' Finally block deletes the file it just created.
        hasTran = True
        Try
            OUTCNT = 0
            'ＳＥＬＥＣＴ実行
            dr9 = dbj.ExecuteSql2(sql)
            If dr9.HasRows Then
                Do While dr9.Read() = True

                    'ＳＥＬＥＣＴデータより編集

                    '年度(1-4)　4
                    Dim pNENDO As Date = dr9("tb1_NENDO")
                    ' The header ends in "01", for example "202213901". Of the seven values that
                    ' follow, J0132 is written without Val, in its stored text form, and the
                    ' others are written as Val output.
                    strout = Date.Parse(dr9("tb1_NENDO")).ToString("yyyy")
                    '都道府県(5-6)　2
                    strout = strout & Val(dr9("tb1_TCD")).ToString("00")
                    '業務名コード(7-7)　1
                    strout = strout & "9"
                    'データ番号(8-9)　2
                    strout = strout & "01"
                    '保険料率（介護納付金分）（一般被保険者に係る保険料率）(10-14)　5
                    strout = strout & "," & Val(dr9("tb1_J0111"))
                    '負担限度額（一般）(15-21)　7
                    strout = strout & "," & Val(dr9("tb1_J0121"))
                    '所得段階（負担区分：【イ】）の第二段階(22-28)	7
                    strout = strout & "," & Val(dr9("tb1_J0131"))
                    '所得段階（負担区分：【イ】）の第四段階(29-35)	7
                    strout = strout & "," & dr9("tb1_J0132")
                    '所得段階（負担区分：【ア】)第四段階(36-42)	7
                    strout = strout & "," & Val(dr9("tb1_J0133"))
                    '所得段階（負担区分：【ア】)第４段階(58-62)	5
                    strout = strout & "," & Val(dr9("tb1_J0161"))
                    '所得段階（負担区分：【ア】)第４段階(63-67)	5
                    strout = strout & "," & Val(dr9("tb1_J0162"))

                    ' Each written line raises OUTCNT, and a count above 0 keeps the file from
                    ' being deleted in Finally.
                    objSw.WriteLine(CNM_CUT(strout))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            objSw.Close()
            hasTran = False
        Catch ex As Exception
            Throw New Exception("J09001公FD01 " & ex.Message, ex)
        Finally
            If hasTran = True Then
                objSw.Close()
            End If
            ' With blnErr False, this is the only method in which the deletion can happen: if
            ' OUTCNT is 0 and pPATH exists, the file is removed and JISCNT is left unchanged.
            If blnErr = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr9 Is Nothing Then
                dr9.Dispose()
            End If
        End Try
        ' True is returned even when the file was deleted for having no rows, so a caller has to
        ' use OUTCNT or File.Exists to tell the two outcomes apart.
        J09001公FD01 = True
    End Function
    ''' <summary>
    ''' Writes data number 02 from the same JISY10公 filter as FD01, with the J02xx columns. It
    ''' appends to the file that FD01 started.
    ''' </summary>
    Public Function J09001公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr9 As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim strout As String = ""
        Dim hasTran As Boolean = False
        Dim blnErr As Boolean = False
        'ＳＱＬ（Ｖ−ＲＵＮ）の編集 = "J09001公ＦＤ２"
        sql = "select "
        sql = sql + " tb1.NENDO As tb1_NENDO"
        sql = sql + ",tb1.TCD As tb1_TCD"
        sql = sql + ",tb1.J0211 As tb1_J0211"
        sql = sql + ",tb1.J0221 As tb1_J0221"
        sql = sql + ",tb1.J0231 As tb1_J0231"
        sql = sql + ",tb1.J0232 As tb1_J0232"
        sql = sql + ",tb1.J0233 As tb1_J0233"
        sql = sql + ",tb1.J0261 As tb1_J0261"
        sql = sql + ",tb1.J0262 As tb1_J0262"
        sql = sql + " from JISY10公 As tb1 "
        '-------------------2022/04/28　ここから　モデルNo.999のデータ追加
        sql = sql + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999   and   tb1.DIV=00 "
        '-------------------2022/04/28　ここまで　モデルNo.999のデータ追加

        J09001公FD02 = False
        'テキストファイルオープン
        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is True, so these lines follow the data number 01 lines when FD01 was called
        ' first on the same path.
        Dim objSw As New StreamWriter(pPATH, True, objEnc)


        hasTran = True
        blnErr = True
        Try
            OUTCNT = 0
            'ＳＥＬＥＣＴ実行
            dr9 = dbj.ExecuteSql2(sql)
            If dr9.HasRows Then
                Do While dr9.Read() = True

                    'ＳＥＬＥＣＴデータより編集
                    '年度(1-4)　4
                    Dim pNENDO As Date = dr9("tb1_NENDO")
                    ' The header ends in "02". Of the seven values, J0232 is written as raw text
                    ' without Val, and the rest are written as Val output.
                    strout = Date.Parse(dr9("tb1_NENDO")).ToString("yyyy")
                    '都道府県(5-6)　2
                    strout = strout & Val(dr9("tb1_TCD")).ToString("00")
                    '業務名コード(7-7)　1
                    strout = strout & "9"
                    'データ番号(8-9)　2
                    strout = strout & "02"
                    '	保険料率（介護納付金分）（一般被保険者に係る保険料率）(10-14)　5
                    strout = strout & "," & Val(dr9("tb1_J0211"))
                    '保険料率（介護分）（一般被保険者に係る保険料率）(15-19)　5
                    strout = strout & "," & Val(dr9("tb1_J0221"))
                    '負担限度額（一般）(20-26)	7
                    strout = strout & "," & Val(dr9("tb1_J0231"))
                    '所得段階（負担区分：【イ】）の第2段階）(27-33)	7
                    strout = strout & "," & dr9("tb1_J0232")
                    '所得段階（負担区分：【イ】）の第4段階）(34-40)	7
                    strout = strout & "," & Val(dr9("tb1_J0233"))
                    '所得段階（負担区分：【イ】）の第4段階(56-60)	5
                    strout = strout & "," & Val(dr9("tb1_J0261"))
                    '所得段階（負担区分：【イ】）の第4段階(61-65)	5
                    strout = strout & "," & Val(dr9("tb1_J0262"))

                    objSw.WriteLine(CNM_CUT(strout))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            objSw.Close()
            hasTran = False
        Catch ex As Exception
            Throw New Exception("J09001公FD02 " & ex.Message, ex)
        Finally
            If hasTran = True Then
                objSw.Close()
            End If
            If blnErr = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr9 Is Nothing Then
                dr9.Dispose()
            End If
        End Try
        J09001公FD02 = True
    End Function
    ''' <summary>
    ''' Writes data number 03 from JISY10公 using the J03xx columns, in the same shape as FD01 and
    ''' FD02, and appends to pPATH.
    ''' </summary>
    Public Function J09001公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr9 As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim strout As String = ""
        Dim hasTran As Boolean = False
        Dim blnErr As Boolean = False
        'ＳＱＬ（Ｖ−ＲＵＮ）の編集 = "J09001公ＦＤ３"
        sql = "select "
        sql = sql + " tb1.NENDO As tb1_NENDO"
        sql = sql + ",tb1.TCD As tb1_TCD"
        sql = sql + ",tb1.J0311 As tb1_J0311"
        sql = sql + ",tb1.J0321 As tb1_J0321"
        sql = sql + ",tb1.J0331 As tb1_J0331"
        sql = sql + ",tb1.J0332 As tb1_J0332"
        sql = sql + ",tb1.J0333 As tb1_J0333"
        sql = sql + ",tb1.J0361 As tb1_J0361"
        sql = sql + ",tb1.J0362 As tb1_J0362"
        sql = sql + " from JISY10公 As tb1 "
        '-------------------2022/04/28　ここから　モデルNo.999のデータ追加
        sql = sql + "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999   and   tb1.DIV=00 "
        '-------------------2022/04/28　ここまで　モデルNo.999のデータ追加

        J09001公FD03 = False
        'テキストファイルオープン
        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objSw As New StreamWriter(pPATH, True, objEnc)


        hasTran = True
        blnErr = True
        Try
            OUTCNT = 0
            'ＳＥＬＥＣＴ実行
            dr9 = dbj.ExecuteSql2(sql)
            If dr9.HasRows Then
                Do While dr9.Read() = True

                    'ＳＥＬＥＣＴデータより編集
                    '年度(1-4)　4
                    Dim pNENDO As Date = dr9("tb1_NENDO")
                    strout = Date.Parse(dr9("tb1_NENDO")).ToString("yyyy")
                    '都道府県(5-6)　2
                    strout = strout & Val(dr9("tb1_TCD")).ToString("00")
                    '業務名コード(7-7)　1
                    strout = strout & "9"
                    'データ番号(8-9)　2
                    strout = strout & "03"
                    ' The column order J0311, J0321, J0331, J0332, J0333, J0361, J0362 sets the
                    ' field order after the header "…903" and matches the order used for data
                    ' numbers 01 and 02.
                    strout = strout & "," & Val(dr9("tb1_J0311"))
                    strout = strout & "," & Val(dr9("tb1_J0321"))
                    strout = strout & "," & Val(dr9("tb1_J0331"))
                    ' As in FD01 and FD02, the fourth value is written from the reader without
                    ' Val, so it keeps its stored text form.
                    strout = strout & "," & dr9("tb1_J0332")
                    strout = strout & "," & Val(dr9("tb1_J0333"))
                    strout = strout & "," & Val(dr9("tb1_J0361"))
                    strout = strout & "," & Val(dr9("tb1_J0362"))

                    ' The line written here has the header and seven comma-separated values, and
                    ' OUTCNT counts it toward the JISCNT total added in Finally.
                    objSw.WriteLine(CNM_CUT(strout))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            objSw.Close()
            hasTran = False
        Catch ex As Exception
            Throw New Exception("J09001公FD03 " & ex.Message, ex)
        Finally
            If hasTran = True Then
                objSw.Close()
            End If
            If blnErr = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not dr9 Is Nothing Then
                dr9.Dispose()
            End If
        End Try
        ' As in the other methods, True is returned only after a run without exceptions, including
        ' a run in which the query found no rows.
        J09001公FD03 = True
    End Function

End Class
