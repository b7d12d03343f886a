' Exports summary rows from the JISY0833公 and JISY0814公 tables to a Shift_JIS comma-separated text
' file, with one function for each output line number. Each function selects the rows for one
' fiscal year and one prefecture code where HCD is 999. It writes each row as a key followed by
' the selected column values. The key is the four-digit year, the two-digit prefecture code, a
' fixed 9 and the line number. The shared fields OUTCNT and JISCNT carry counts across calls:
' OUTCNT is reset and counted per call, then added into JISCNT. J07041公FD01 truncates the file and
' the other functions append to it, so calling FD01 first on a path starts a fresh file that later
' calls extend.
Imports System.IO
Imports System.Text
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '都道府県毎の医療保健事業に係る加入者3==================================================================
    Public Function J07036公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jdr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim sqlstr2 As String = ""
        ' bfa stays True from the moment the writer is opened until the normal Close in the Try
        ' succeeds, so the Finally block closes the writer only when the Try ended early.
        Dim bfa As Boolean = False
        ' breadflg is set True before the Try, so the delete branch in the Finally block can never
        ' run here and OUTCNT is always added to JISCNT.
        Dim breadflg As Boolean = False

        sqlstr = "select "

        sqlstr &= " tb1.NENDO As tb1_NENDO"             '年度
        sqlstr &= ",tb1.TCD As tb1_TCD"             '都道府県番号
        sqlstr &= ",tb1.J0171 As tb1_J0171"
        sqlstr &= ",tb1.J0172 As tb1_J0172"
        sqlstr &= ",tb1.J0173 As tb1_J0173"
        sqlstr &= ",tb1.J0175 As tb1_J0175"
        sqlstr &= ",tb1.J0176 As tb1_J0176"
        sqlstr &= ",tb1.J0177 As tb1_J0177"
        sqlstr &= ",tb1.J0178 As tb1_J0178"
        sqlstr &= ",tb1.J0179 As tb1_J0179"
        sqlstr &= " from JISY0833公 As tb1 "
        ' The year is compared as a quoted string with single quotes doubled, while the prefecture
        ' code goes through Val and is compared as a number. For example "13" gives 13, "13abc"
        ' gives 13, and "abc" gives 0, which matches no prefecture row unless one is stored with
        ' code 0.
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                "  and   tb1.HCD=" & "999" & " "
        ' False is never seen by a caller: every failure inside the Try is rethrown, so a normal
        ' return is always True.
        J07036公FD18 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)     ''932はShift_JISコードページ

        ' The writer is opened before the Try in append mode, creating the file if it is absent.
        ' If opening fails, the exception propagates without the function-name prefix, and OUTCNT
        ' and JISCNT are left untouched.
        Dim writer_o As New StreamWriter(pPATH, True, enc)

        bfa = True
        breadflg = True

        Try
            ' OUTCNT is a shared field, reset here so that it counts only this call's lines before
            ' the Finally block adds them to JISCNT.
            OUTCNT = 0
            'SQL実行 Reader 取得
            jdr = dbj.ExecuteSql2(sqlstr)

            If jdr.HasRows = True Then

                Do While jdr.Read()
                    '出力ファイル編集
                    Dim jdrNENDO As Date = jdr("tb1_NENDO")
                    ' NENDO must hold a value that Date.Parse accepts. Only its year is kept, so a
                    ' stored 2018-04-01 becomes "2018".
                    Dim NENDO As String = Date.Parse(jdr("tb1_NENDO")).ToString("yyyy")  '年度
                    ' Pads the prefecture code to two digits, so 7 becomes "07" and 13 stays "13".
                    Dim TCD As String = Val(jdr("tb1_TCD")).ToString("00")                  '都道府県番号
                    Dim HCD As String = "9"                         '表章番号
                    Dim LNO As String = "18"                         '行番号
                    sqlstr2 = ""
                    sqlstr2 = sqlstr2 & NENDO & TCD & HCD & LNO

                    ' Val turns each column into a number before concatenation, so values appear
                    ' in the file as plain numbers without grouping separators.
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0171"))
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0172"))
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0173"))
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0175"))
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0176"))
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0177"))
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0178"))
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0179"))

                    writer_o.WriteLine(CNM_CUT(sqlstr2))
                    OUTCNT += 1
                Loop
            End If
            ' Closing here flushes the buffered Shift_JIS output before bfa is cleared. Clearing
            ' bfa afterwards keeps the Finally block from closing the writer a second time.
            writer_o.Close()
            bfa = False

        Catch ex As Exception
            Throw New Exception("J07036公FD18 " & ex.Message, ex)
        Finally
            If bfa = True Then
                writer_o.Close()
            End If
            ' The writer is closed before this check, because the file could not be deleted while
            ' the stream still held it open.
            If breadflg = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)          'ファイルを削除する
            Else
                ' This also runs when the Try failed partway, so JISCNT includes any lines written
                ' before the exception.
                JISCNT += OUTCNT
            End If
            If jdr Is Nothing = False Then
                jdr.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, because the Catch always rethrows with the
        ' function name prefixed to the message.
        J07036公FD18 = True
    End Function

    '都道府県毎の医療保健事業に係る加入者4==================================================================
    Public Function J07036公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jdr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim sqlstr2 As String = ""
        Dim bfa As Boolean = False
        Dim breadflg As Boolean = False

        sqlstr = "select "

        sqlstr &= " tb1.NENDO As tb1_NENDO"             '年度
        sqlstr &= ",tb1.TCD As tb1_TCD"             '都道府県番号
        sqlstr &= ",tb1.J0181 As tb1_J0181"
        sqlstr &= ",tb1.J0182 As tb1_J0182"
        sqlstr &= " from JISY0833公 As tb1 "
        ' Same filter as J07036公FD18, so the same year and prefecture row of JISY0833公 is read
        ' again, this time for columns J0181 and J0182.
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                "  and   tb1.HCD=" & "999" & " "
        J07036公FD19 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)     ''932はShift_JISコードページ

        Dim writer_o As New StreamWriter(pPATH, True, enc)

        bfa = True
        breadflg = True

        Try
            OUTCNT = 0
            'SQL実行 Reader 取得
            jdr = dbj.ExecuteSql2(sqlstr)

            If jdr.HasRows = True Then

                Do While jdr.Read()
                    '出力ファイル編集
                    Dim jdrNENDO As Date = jdr("tb1_NENDO")
                    Dim NENDO As String = Date.Parse(jdr("tb1_NENDO")).ToString("yyyy")  '年度
                    Dim TCD As String = Val(jdr("tb1_TCD")).ToString("00")                  '都道府県番号
                    Dim HCD As String = "9"                         '表章番号
                    ' Only this line number and the two value columns distinguish the record from
                    ' the other JISY0833公 lines; the key layout is shared.
                    Dim LNO As String = "19"                         '行番号
                    sqlstr2 = ""
                    sqlstr2 = sqlstr2 & NENDO & TCD & HCD & LNO

                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0181"))
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0182"))

                    writer_o.WriteLine(CNM_CUT(sqlstr2))
                    OUTCNT += 1
                Loop
            End If
            writer_o.Close()
            bfa = False

        Catch ex As Exception
            Throw New Exception("J07036公FD19 " & ex.Message, ex)
        Finally
            If bfa = True Then
                writer_o.Close()
            End If
            ' Because breadflg was set True above, a query with no rows leaves the file in place
            ' and adds 0 to JISCNT.
            If breadflg = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)          'ファイルを削除する
            Else
                JISCNT += OUTCNT
            End If
            If jdr Is Nothing = False Then
                jdr.Dispose()
            End If
        End Try

        J07036公FD19 = True
    End Function

    '都道府県毎の医療保健事業に係る加入者5==================================================================
    Public Function J07036公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jdr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim sqlstr2 As String = ""
        Dim bfa As Boolean = False
        Dim breadflg As Boolean = False

        sqlstr = "select "

        sqlstr &= " tb1.NENDO As tb1_NENDO"             '年度
        sqlstr &= ",tb1.TCD As tb1_TCD"             '都道府県番号
        sqlstr &= ",tb1.J0191 As tb1_J0191"             '加入者数（決算）被保険者の概要　総数
        sqlstr &= ",tb1.J0192 As tb1_J0192"             '加入者数（決算）被保険者の概要　平均被保険者数（延べ数）
        sqlstr &= ",tb1.J0193 As tb1_J0193"             '加入者数（決算）被保険者の概要　平均年齢（才）
        sqlstr &= " from JISY0833公 As tb1 "
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                "  and   tb1.HCD=" & "999" & " "
        J07036公FD20 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)     ''932はShift_JISコードページ

        Dim writer_o As New StreamWriter(pPATH, True, enc)

        bfa = True
        breadflg = True

        Try
            OUTCNT = 0
            'SQL実行 Reader 取得
            jdr = dbj.ExecuteSql2(sqlstr)

            If jdr.HasRows = True Then

                Do While jdr.Read()
                    '出力ファイル編集
                    Dim jdrNENDO As Date = jdr("tb1_NENDO")
                    Dim NENDO As String = Date.Parse(jdr("tb1_NENDO")).ToString("yyyy")  '年度
                    Dim TCD As String = Val(jdr("tb1_TCD")).ToString("00")                  '都道府県番号
                    Dim HCD As String = "9"                         '表章番号
                    Dim LNO As String = "20"                         '行番号
                    sqlstr2 = ""
                    sqlstr2 = sqlstr2 & NENDO & TCD & HCD & LNO

                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0191"))  '加入者数（決算）被保険者の概要　総数
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0192"))  '加入者数（決算）被保険者の概要　平均被保険者数（延べ数）
                    ' Unlike the other columns, J0193 is concatenated as returned by the reader
                    ' rather than through Val, so its text is the reader value's own string form,
                    ' including any decimal places it carries.
                    sqlstr2 = sqlstr2 & "," & jdr("tb1_J0193")  '加入者数（決算）被保険者の概要　平均年齢（才）

                    writer_o.WriteLine(CNM_CUT(sqlstr2))
                    OUTCNT += 1
                Loop
            End If
            writer_o.Close()
            bfa = False

        Catch ex As Exception
            Throw New Exception("J07036公FD20 " & ex.Message, ex)
        Finally
            If bfa = True Then
                writer_o.Close()
            End If
            ' With breadflg True, an empty result still keeps the appended file, so lines written
            ' by earlier calls are never removed here.
            If breadflg = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)          'ファイルを削除する
            Else
                JISCNT += OUTCNT
            End If
            If jdr Is Nothing = False Then
                jdr.Dispose()
            End If
        End Try

        J07036公FD20 = True
    End Function

    '医療保健事業に係る保険料等の徴収状況１==================================================================
    Public Function J07041公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jdr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim sqlstr2 As String = ""
        Dim bfa As Boolean = False
        Dim breadflg As Boolean = False

        sqlstr = "select "

        sqlstr &= " tb1.NENDO As tb1_NENDO"             '年度
        sqlstr &= ",tb1.TCD As tb1_TCD"             '都道府県番号
        sqlstr &= ",tb1.J0001 As tb1_J0001"             '調定額
        ' Reads from JISY0814公 instead of JISY0833公, but uses the same year, prefecture and HCD
        ' 999 filter.
        sqlstr &= " from JISY0814公 As tb1 "
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                "  and   tb1.HCD=" & "999" & " "
        J07041公FD01 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)     ''932はShift_JISコードページ

        ' Append is False here, so any existing file at pPATH is truncated, and a run that begins
        ' with this function starts a new file.
        Dim writer_o As New StreamWriter(pPATH, False, enc)

        ' breadflg is left False in this function only, which lets the Finally block delete the
        ' file when no line was written.
        bfa = True

        Try
            OUTCNT = 0
            'SQL実行 Reader 取得
            jdr = dbj.ExecuteSql2(sqlstr)

            If jdr.HasRows = True Then

                Do While jdr.Read()
                    '出力ファイル編集
                    Dim jdrNENDO As Date = jdr("tb1_NENDO")
                    Dim NENDO As String = Date.Parse(jdr("tb1_NENDO")).ToString("yyyy")  '年度
                    Dim TCD As String = Val(jdr("tb1_TCD")).ToString("00")                  '都道府県番号
                    Dim HCD As String = "9"                         '表章番号
                    Dim LNO As String = "01"                         '行番号
                    sqlstr2 = ""
                    sqlstr2 = sqlstr2 & NENDO & TCD & HCD & LNO

                    ' Decimal.Parse with the "0.00000000" format always writes eight decimal
                    ' places, so 1234.5 becomes "1234.50000000", unlike the Val output used for
                    ' the other columns.
                    sqlstr2 = sqlstr2 & "," & Decimal.Parse(jdr("tb1_J0001")).ToString("0.00000000") '調定額

                    writer_o.WriteLine(CNM_CUT(sqlstr2))
                    OUTCNT += 1
                Loop
            End If
            writer_o.Close()
            bfa = False

        Catch ex As Exception
            Throw New Exception("J07041公FD01 " & ex.Message, ex)
        Finally
            If bfa = True Then
                writer_o.Close()
            End If
            ' For this function, a query with no rows, or a failure before the first line, leaves
            ' OUTCNT at 0. The file this call just truncated is then deleted rather than left
            ' empty.
            If breadflg = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)          'ファイルを削除する
            Else
                JISCNT += OUTCNT
            End If
            If jdr Is Nothing = False Then
                jdr.Dispose()
            End If
        End Try

        J07041公FD01 = True
    End Function

    '医療保健事業に係る保険料等の徴収状況２==================================================================
    Public Function J07041公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jdr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim sqlstr2 As String = ""
        Dim bfa As Boolean = False
        Dim breadflg As Boolean = False

        sqlstr = "select "

        sqlstr &= " tb1.NENDO As tb1_NENDO"             '年度
        sqlstr &= ",tb1.TCD As tb1_TCD"             '都道府県番号
        sqlstr &= ",tb1.J0011 As tb1_J0011"             '収入済額（掛金・国庫負担金）現年度分（A）
        sqlstr &= ",tb1.J0012 As tb1_J0012"             '収入済額（掛金・国庫負担金）過年度分（B）
        sqlstr &= ",tb1.J0013 As tb1_J0013"             '収入済額（掛金・国庫負担金）計（A+B）
        sqlstr &= ",tb1.J0015 As tb1_J0015"             '収入未済額（掛金・国庫負担金）現年度分（C）
        sqlstr &= ",tb1.J0016 As tb1_J0016"             '収入未済額（掛金・国庫負担金）過年度分（D）
        sqlstr &= ",tb1.J0017 As tb1_J0017"             '収入未済額（掛金・国庫負担金）計（C+D）
        sqlstr &= ",tb1.J0018 As tb1_J0018"             '収入率　現年度分（％）
        sqlstr &= ",tb1.J0019 As tb1_J0019"             '収入率　全体（％）
        sqlstr &= " from JISY0814公 As tb1 "
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                "  and   tb1.HCD=" & "999" & " "
        J07041公FD02 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)     ''932はShift_JISコードページ

        ' Appends, so this line follows the line written by J07041公FD01 when both are given the
        ' same path.
        Dim writer_o As New StreamWriter(pPATH, True, enc)

        bfa = True
        breadflg = True

        Try
            OUTCNT = 0
            'SQL実行 Reader 取得
            jdr = dbj.ExecuteSql2(sqlstr)

            If jdr.HasRows = True Then

                Do While jdr.Read()
                    '出力ファイル編集
                    Dim jdrNENDO As Date = jdr("tb1_NENDO")
                    Dim NENDO As String = Date.Parse(jdr("tb1_NENDO")).ToString("yyyy")  '年度
                    Dim TCD As String = Val(jdr("tb1_TCD")).ToString("00")                  '都道府県番号
                    Dim HCD As String = "9"                         '表章番号
                    ' Line numbers are fixed two-digit strings, so the key keeps a constant width
                    ' of nine characters.
                    Dim LNO As String = "02"                         '行番号
                    sqlstr2 = ""
                    sqlstr2 = sqlstr2 & NENDO & TCD & HCD & LNO

                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0011"))  '収入済額（掛金・国庫負担金）現年度分（A）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0012"))  '収入済額（掛金・国庫負担金）過年度分（B）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0013"))  '収入済額（掛金・国庫負担金）計（A+B）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0015"))  '収入未済額（掛金・国庫負担金）現年度分（C）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0016"))  '収入未済額（掛金・国庫負担金）過年度分（D）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0017"))  '収入未済額（掛金・国庫負担金）計（C+D）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0018"))  '収入率　現年度分（％）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0019"))  '収入率　全体（％）

                    writer_o.WriteLine(CNM_CUT(sqlstr2))
                    OUTCNT += 1
                Loop
            End If
            writer_o.Close()
            bfa = False

        Catch ex As Exception
            Throw New Exception("J07041公FD02 " & ex.Message, ex)
        Finally
            If bfa = True Then
                writer_o.Close()
            End If
            If breadflg = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)          'ファイルを削除する
            Else
                JISCNT += OUTCNT
            End If
            If jdr Is Nothing = False Then
                jdr.Dispose()
            End If
        End Try

        J07041公FD02 = True
    End Function

    '医療保健事業に係る保険料等の徴収状況３==================================================================
    Public Function J07041公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jdr As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim sqlstr2 As String = ""
        Dim bfa As Boolean = False
        Dim breadflg As Boolean = False

        sqlstr = "select "

        sqlstr &= " tb1.NENDO As tb1_NENDO"             '年度
        sqlstr &= ",tb1.TCD As tb1_TCD"             '都道府県番号
        sqlstr &= ",tb1.J0021 As tb1_J0021"             '収入済額（納付金）現年度分（A）
        sqlstr &= ",tb1.J0022 As tb1_J0022"             '収入済額（納付金）過年度分（B）
        sqlstr &= ",tb1.J0023 As tb1_J0023"             '収入済額（納付金）計（A+B）
        sqlstr &= ",tb1.J0025 As tb1_J0025"             '収入未済額（納付金）現年度分（C）
        sqlstr &= ",tb1.J0026 As tb1_J0026"             '収入未済額（納付金）過年度分（D）
        sqlstr &= ",tb1.J0027 As tb1_J0027"             '収入未済額（納付金）計（C+D）
        sqlstr &= ",tb1.J0028 As tb1_J0028"             '収入率　現年度分（％）
        sqlstr &= ",tb1.J0029 As tb1_J0029"             '収入率　全体（％）
        sqlstr &= " from JISY0814公 As tb1 "
        sqlstr &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                "  and   tb1.HCD=" & "999" & " "
        J07041公FD03 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)     ''932はShift_JISコードページ

        Dim writer_o As New StreamWriter(pPATH, True, enc)

        bfa = True
        breadflg = True

        Try
            OUTCNT = 0
            'SQL実行 Reader 取得
            jdr = dbj.ExecuteSql2(sqlstr)

            If jdr.HasRows = True Then

                Do While jdr.Read()
                    '出力ファイル編集
                    Dim jdrNENDO As Date = jdr("tb1_NENDO")
                    Dim NENDO As String = Date.Parse(jdr("tb1_NENDO")).ToString("yyyy")  '年度
                    Dim TCD As String = Val(jdr("tb1_TCD")).ToString("00")                  '都道府県番号
                    Dim HCD As String = "9"                         '表章番号
                    Dim LNO As String = "03"                         '行番号
                    sqlstr2 = ""
                    sqlstr2 = sqlstr2 & NENDO & TCD & HCD & LNO

                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0021"))  '収入済額（納付金）現年度分（A）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0022"))  '収入済額（納付金）過年度分（B）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0023"))  '収入済額（納付金）計（A+B）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0025"))  '収入未済額（納付金）現年度分（C）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0026"))  '収入未済額（納付金）過年度分（D）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0027"))  '収入未済額（納付金）計（C+D）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0028"))  '収入率　現年度分（％）
                    sqlstr2 = sqlstr2 & "," & Val(jdr("tb1_J0029"))  '収入率　全体（％）

                    writer_o.WriteLine(CNM_CUT(sqlstr2))
                    OUTCNT += 1
                Loop
            End If
            writer_o.Close()
            bfa = False

        Catch ex As Exception
            Throw New Exception("J07041公FD03 " & ex.Message, ex)
        Finally
            If bfa = True Then
                writer_o.Close()
            End If
            ' As in J07041公FD02, breadflg is True, so an empty result keeps the file and adds 0 to
            ' JISCNT.
            If breadflg = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)          'ファイルを削除する
            Else
                JISCNT += OUTCNT
            End If
            If jdr Is Nothing = False Then
                jdr.Dispose()
            End If
        End Try

        J07041公FD03 = True
    End Function

End Class
