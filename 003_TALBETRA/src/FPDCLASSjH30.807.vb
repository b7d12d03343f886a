' Writes CSV rows from table JISY083公 for one fiscal year and one prefecture, limited to rows with
' HCD=999, with each of the six functions selecting a different block of J01xx columns. Every
' function builds its SELECT by string concatenation and opens pPATH for appending in Shift_JIS
' (code page 932). It then reads rows through dbj.ExecuteSql2 and writes one line per row. Each
' line starts with a key made of the four-digit year, the two-digit prefecture code, the digit 9
' and a record number from 12 to 17. Because the file is opened in append mode, calling several of
' these functions with the same path gathers all record types in one file. Each call resets OUTCNT
' and, in its Finally block, adds the rows it wrote to JISCNT, so JISCNT accumulates across calls.
Partial Public Class FPDCLASSjH30

    '----------------------------------------------------------------------------------
    '　機能：ＦＤデータ作成クラス(ＦＤケース)
    '
    '　戻値：True=正常、False=エラー
    '----------------------------------------------------------------------------------
    Public Function J07016公FD12(ByVal pPATH As String, _
                     ByVal pﾈﾝﾄﾞ As String, _
                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Record type 12 exports the receipts, premium and co-payment figures for parts ア and イ,
        ' plus the involuntary-unemployment column. J0114 and J0117 are not selected. The function
        ' returns True when the export finishes. Any failure in the query, reading or writing is
        ' rethrown with the method name added in front of the message.
        Dim RS1 As Odbc.OdbcDataReader = Nothing
        Dim SQLtxt1 As String = ""
        Dim wW As String = ""
        Dim SR As IO.StreamWriter
        Dim ENC As System.Text.Encoding
        Dim flgOpen As Boolean = False
        Dim flgMsg As Boolean = False

        '### 2015/04/09 下４桁（0014436）対応 -------------------
        Dim jnen As String
        Dim jcode As String
        Dim shikuchouson As String
        '### 2015/04/09 -------------------
        SQLtxt1 = "select "
        SQLtxt1 = SQLtxt1 & " tb1.NENDO As tb1_NENDO"                   '年度
        SQLtxt1 = SQLtxt1 & ",tb1.TCD As tb1_TCD"                       '都道府県番号
        SQLtxt1 = SQLtxt1 & ",tb1.J0111 As tb1_J0111"                   '受取計－ア
        SQLtxt1 = SQLtxt1 & ",tb1.J0112 As tb1_J0112"                   '保険料（税）－ア
        SQLtxt1 = SQLtxt1 & ",tb1.J0113 As tb1_J0113"                   '一部負担金等－ア
        SQLtxt1 = SQLtxt1 & ",tb1.J0115 As tb1_J0115"                   '受取計－イ
        SQLtxt1 = SQLtxt1 & ",tb1.J0116 As tb1_J0116"                   '保険料（税）－イ
        SQLtxt1 = SQLtxt1 & ",tb1.J0118 As tb1_J0118"                   '一部負担金等－イ
        SQLtxt1 = SQLtxt1 & ",tb1.J0119 As tb1_J0119"                   '非自発的失業者
        SQLtxt1 = SQLtxt1 & " from JISY083公 As tb1 "
        ' The year goes in as a quoted literal, and each single quote is doubled so that a quote
        ' inside pﾈﾝﾄﾞ cannot end the literal early.
        SQLtxt1 = SQLtxt1 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the prefecture code into a number, so "13" becomes 13 and a non-numeric string
        ' becomes 0. This also means the value is never quoted in the SQL.
        SQLtxt1 = SQLtxt1 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' Only the HCD=999 row for the given year and prefecture is exported, so normally each
        ' call writes at most the rows that match this one code.
        SQLtxt1 = SQLtxt1 & "   and   tb1.HCD=999 "
        '---------- COMMAND(SELECT)オブジェクト生成 ----------
        J07016公FD12 = False
        ' Code page 932 is Shift_JIS. The writer is created before the Try, so if pPATH cannot be
        ' opened, the error propagates unwrapped and the Finally below does not run.
        ENC = System.Text.Encoding.GetEncoding(932)
        SR = New IO.StreamWriter(pPATH, True, ENC)
        ' flgOpen records that SR still needs closing, so the Finally closes it only when the
        ' normal path has not already done so.
        flgOpen = True
        '---------- エラー・メッセージROUTINE用フラグ ----------
        flgMsg = True

        Try
            ' OUTCNT counts only the rows written by this call. It is reset here and added to
            ' JISCNT in the Finally.
            OUTCNT = 0
            RS1 = dbj.ExecuteSql2(SQLtxt1)
            ' When no row matches, nothing is written, but the file already exists because the
            ' append-mode writer creates it on open.
            If RS1.HasRows Then
                ' The loop runs once per result row and stops when Read returns False.
                Do Until RS1.Read <> True
                    Dim wdate As Date = RS1("tb1_NENDO")
                    '### 2015/04/09 下４桁（0014436）対応 -------------------
                    jnen = DateTime.Parse(RS1("tb1_NENDO")).ToString("yyyy")
                    ' Val returns a Double, and the 00 format pads it to two digits, so TCD 1
                    ' gives 01 and 13 stays 13. A code of 100 or more would widen the key.
                    jcode = Val(RS1("tb1_TCD")).ToString("00")
                    shikuchouson = "9"
                    ' This builds the key for record 12. With year 2014 and prefecture 01 it is
                    ' 2014 + 01 + 9 + 12 = 201401912. The data columns follow as comma-separated
                    ' values.
                    wW = (jnen & jcode & shikuchouson & "12")
                    '### 2015/04/09 -------------------
                    wW = wW & "," & Val(RS1("tb1_J0111"))     '受取計－ア
                    wW = wW & "," & Val(RS1("tb1_J0112"))     '保険料（税）－ア
                    wW = wW & "," & Val(RS1("tb1_J0113"))     '一部負担金等－ア
                    wW = wW & "," & Val(RS1("tb1_J0115"))     '受取計－イ
                    wW = wW & "," & Val(RS1("tb1_J0116"))     '保険料（税）－イ
                    wW = wW & "," & Val(RS1("tb1_J0118"))     '一部負担金等－イ
                    wW = wW & "," & Val(RS1("tb1_J0119"))     '非自発的失業者

                    ' The finished line passes through CNM_CUT before it is written, and WriteLine
                    ' appends the line terminator.
                    SR.WriteLine(CNM_CUT(wW))        'CSV行書込み

                    OUTCNT = OUTCNT + 1     '件数ｶｳﾝﾄ
                Loop
            End If
            ' Closing here on the normal path flushes the buffered rows to disk. flgOpen is
            ' cleared next so that the Finally does not close the writer a second time.
            SR.Close()
            flgOpen = False

            ' This leaves the Try for EndRoutine, where True is set. The Finally still runs before
            ' control reaches the label.
            GoTo EndRoutine

        Catch OTHERS As Exception
            ' Any error is wrapped with the method name in front of its message, and the original
            ' is kept as the inner exception, so callers can tell which record type failed.
            Throw New Exception("J07016公FD12 " & OTHERS.Message, OTHERS)
        Finally
            ' This closes the writer only if the Try exited before the normal close, for example
            ' when converting a row threw.
            If flgOpen = True Then SR.Close()
            If flgMsg = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates across record-type calls. It also counts rows that were
                ' written before an exception interrupted the loop.
                JISCNT = JISCNT + OUTCNT
            End If
            ' RS1 stays Nothing if ExecuteSql2 threw, so it is checked before Dispose.
            If Not RS1 Is Nothing Then
                RS1.Dispose()
            End If
        End Try

EndRoutine:
        ' This is reached only through the GoTo after a completed export. An exception never gets
        ' here, because the Catch rethrows it.
        J07016公FD12 = True
        Exit Function

    End Function
    '----------------------------------------------------------------------------------
    '　機能：ＦＤデータ作成クラス(ＦＤケース)
    '
    '　戻値：True=正常、False=エラー
    '----------------------------------------------------------------------------------
    Public Function J07016公FD13(ByVal pPATH As String, _
                     ByVal pﾈﾝﾄﾞ As String, _
                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Record type 13 follows the same steps as J07016公FD12, but exports only the two totals
        ' J0121 and J0122 after the key.
        Dim RS1 As Odbc.OdbcDataReader = Nothing
        Dim SQLtxt1 As String = ""
        Dim wW As String = ""
        Dim SR As IO.StreamWriter
        Dim ENC As System.Text.Encoding
        Dim flgOpen As Boolean = False
        Dim flgMsg As Boolean = False

        '### 2015/04/09 下４桁（0014436）対応 -------------------
        Dim jnen As String
        Dim jcode As String
        Dim shikuchouson As String
        '### 2015/04/09 -------------------
        SQLtxt1 = "select "
        SQLtxt1 = SQLtxt1 & " tb1.NENDO As tb1_NENDO"                   '年度
        SQLtxt1 = SQLtxt1 & ",tb1.TCD As tb1_TCD"                       '都道府県番号
        SQLtxt1 = SQLtxt1 & ",tb1.J0121 As tb1_J0121"                   '計－ア
        SQLtxt1 = SQLtxt1 & ",tb1.J0122 As tb1_J0122"                   '計－イ
        SQLtxt1 = SQLtxt1 & " from JISY083公 As tb1 "
        SQLtxt1 = SQLtxt1 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' As in the other functions, the prefecture code goes through Val, so leading zeros such
        ' as "01" still match TCD 1.
        SQLtxt1 = SQLtxt1 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLtxt1 = SQLtxt1 & "   and   tb1.HCD=999 "
        '---------- COMMAND(SELECT)オブジェクト生成 ----------
        J07016公FD13 = False
        ENC = System.Text.Encoding.GetEncoding(932)
        ' The file is opened for append, so rows from earlier record types already in pPATH are
        ' kept and this record's rows follow them.
        SR = New IO.StreamWriter(pPATH, True, ENC)
        flgOpen = True
        '---------- エラー・メッセージROUTINE用フラグ ----------
        flgMsg = True
        Try

            OUTCNT = 0
            ' OUTCNT was reset just before this call, so the count added to JISCNT later covers
            ' only record 13 rows.
            RS1 = dbj.ExecuteSql2(SQLtxt1)
            If RS1.HasRows Then
                Do Until RS1.Read <> True
                    Dim wdate As Date = RS1("tb1_NENDO")
                    '### 2015/04/09 下４桁（0014436）対応 -------------------
                    jnen = DateTime.Parse(RS1("tb1_NENDO")).ToString("yyyy")
                    jcode = Val(RS1("tb1_TCD")).ToString("00")
                    shikuchouson = "9"
                    ' This builds the key for record 13. For example, year 2014 and TCD 27 give
                    ' 201427913.
                    wW = (jnen & jcode & shikuchouson & "13")
                    '### 2015/04/09 -------------------
                    wW = wW & "," & Val(RS1("tb1_J0121"))     '計－ア
                    wW = wW & "," & Val(RS1("tb1_J0122"))     '計－イ

                    ' Each line written here has the key plus two values, for example
                    ' 201427913,120,80.
                    SR.WriteLine(CNM_CUT(wW))        'CSV行書込み

                    OUTCNT = OUTCNT + 1     '件数ｶｳﾝﾄ
                Loop
            End If
            ' This is the normal-path close. A failure before this point leaves flgOpen True so
            ' that the Finally closes the writer instead.
            SR.Close()
            flgOpen = False

            GoTo EndRoutine

        Catch OTHERS As Exception
            ' The message prefix identifies record type 13 when the caller reports the error.
            Throw New Exception("J07016公FD13 " & OTHERS.Message, OTHERS)


        Finally
            If flgOpen = True Then SR.Close()
            If flgMsg = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                ' This adds the record 13 row count to the running JISCNT total.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS1 Is Nothing Then
                RS1.Dispose()
            End If
        End Try

EndRoutine:
        J07016公FD13 = True
        Exit Function

    End Function
    '----------------------------------------------------------------------------------
    '　機能：ＦＤデータ作成クラス(ＦＤケース)
    '
    '　戻値：True=正常、False=エラー
    '----------------------------------------------------------------------------------
    Public Function J07016公FD14(ByVal pPATH As String, _
                     ByVal pﾈﾝﾄﾞ As String, _
                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Record type 14 uses the same flow to export the nine ア breakdown columns J0131 to J0139
        ' in order, so each line has the key followed by nine values.
        Dim RS1 As Odbc.OdbcDataReader = Nothing
        Dim SQLtxt1 As String = ""
        Dim wW As String = ""
        Dim SR As IO.StreamWriter
        Dim ENC As System.Text.Encoding
        Dim flgOpen As Boolean = False
        Dim flgMsg As Boolean = False

        '### 2015/04/09 下４桁（0014436）対応 -------------------
        Dim jnen As String
        Dim jcode As String
        Dim shikuchouson As String
        '### 2015/04/09 -------------------
        SQLtxt1 = "select "
        SQLtxt1 = SQLtxt1 & " tb1.NENDO As tb1_NENDO"                   '年度
        SQLtxt1 = SQLtxt1 & ",tb1.TCD As tb1_TCD"                       '都道府県番号
        SQLtxt1 = SQLtxt1 & ",tb1.J0131 As tb1_J0131"                   '総数計－ア－(1)
        SQLtxt1 = SQLtxt1 & ",tb1.J0132 As tb1_J0132"                   '総数計－ア－(2)
        SQLtxt1 = SQLtxt1 & ",tb1.J0133 As tb1_J0133"                   '総数計－ア－(3)
        SQLtxt1 = SQLtxt1 & ",tb1.J0134 As tb1_J0134"                   '総数計－ア－(4)
        SQLtxt1 = SQLtxt1 & ",tb1.J0135 As tb1_J0135"                   '総数計－ア－(5)
        SQLtxt1 = SQLtxt1 & ",tb1.J0136 As tb1_J0136"                   '総数計－ア－(6)
        SQLtxt1 = SQLtxt1 & ",tb1.J0137 As tb1_J0137"                   '総数計－ア－(7)
        SQLtxt1 = SQLtxt1 & ",tb1.J0138 As tb1_J0138"                   '総数計－ア－(8)
        SQLtxt1 = SQLtxt1 & ",tb1.J0139 As tb1_J0139"                   '総数計－ア－(9)
        SQLtxt1 = SQLtxt1 & " from JISY083公 As tb1 "
        ' Doubling quotes keeps the year literal intact, just as in the other functions of this
        ' class.
        SQLtxt1 = SQLtxt1 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLtxt1 = SQLtxt1 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLtxt1 = SQLtxt1 & "   and   tb1.HCD=999 "
        '---------- COMMAND(SELECT)オブジェクト生成 ----------
        J07016公FD14 = False
        ENC = System.Text.Encoding.GetEncoding(932)
        ' This uses the same Shift_JIS append writer as the other record types, so every record in
        ' pPATH shares one encoding.
        SR = New IO.StreamWriter(pPATH, True, ENC)
        flgOpen = True
        '---------- エラー・メッセージROUTINE用フラグ ----------
        flgMsg = True

        Try
            OUTCNT = 0
            RS1 = dbj.ExecuteSql2(SQLtxt1)
            If RS1.HasRows Then
                Do Until RS1.Read <> True
                    Dim wdate As Date = RS1("tb1_NENDO")
                    '### 2015/04/09 下４桁（0014436）対応 -------------------
                    jnen = DateTime.Parse(RS1("tb1_NENDO")).ToString("yyyy")
                    jcode = Val(RS1("tb1_TCD")).ToString("00")
                    shikuchouson = "9"
                    ' This builds the key for record 14. For example, year 2014 and TCD 13 give
                    ' 201413914.
                    wW = (jnen & jcode & shikuchouson & "14")
                    '### 2015/04/09 -------------------
                    wW = wW & "," & Val(RS1("tb1_J0131"))     '総数計－ア－(1)
                    wW = wW & "," & Val(RS1("tb1_J0132"))     '総数計－ア－(2)
                    wW = wW & "," & Val(RS1("tb1_J0133"))     '総数計－ア－(3)
                    wW = wW & "," & Val(RS1("tb1_J0134"))     '総数計－ア－(4)
                    wW = wW & "," & Val(RS1("tb1_J0135"))     '総数計－ア－(5)
                    wW = wW & "," & Val(RS1("tb1_J0136"))     '総数計－ア－(6)
                    wW = wW & "," & Val(RS1("tb1_J0137"))     '総数計－ア－(7)
                    wW = wW & "," & Val(RS1("tb1_J0138"))     '総数計－ア－(8)
                    wW = wW & "," & Val(RS1("tb1_J0139"))     '総数計－ア－(9)

                    ' A complete record 14 line has ten comma-separated fields: the key and nine
                    ' values.
                    SR.WriteLine(CNM_CUT(wW))        'CSV行書込み

                    OUTCNT = OUTCNT + 1     '件数ｶｳﾝﾄ
                Loop
            End If
            ' Closing here flushes the file before the row count is added to JISCNT in the
            ' Finally.
            SR.Close()
            flgOpen = False

            GoTo EndRoutine

        Catch OTHERS As Exception
            Throw New Exception("J07016公FD14 " & OTHERS.Message, OTHERS)


        Finally
            ' This closes the writer only when an exception skipped the normal close above.
            If flgOpen = True Then SR.Close()
            If flgMsg = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                ' This adds the rows written for record 14 to JISCNT.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS1 Is Nothing Then
                RS1.Dispose()
            End If
        End Try

EndRoutine:
        J07016公FD14 = True
        Exit Function

    End Function
    '----------------------------------------------------------------------------------
    '　機能：ＦＤデータ作成クラス(ＦＤケース)
    '
    '　戻値：True=正常、False=エラー
    '----------------------------------------------------------------------------------
    Public Function J07016公FD15(ByVal pPATH As String, _
                     ByVal pﾈﾝﾄﾞ As String, _
                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Record type 15 mirrors record 14 for part イ. It exports J0141 to J0149 in order after
        ' the key, which ends in 15.
        Dim RS1 As Odbc.OdbcDataReader = Nothing
        Dim SQLtxt1 As String = ""
        Dim wW As String = ""
        Dim SR As IO.StreamWriter
        Dim ENC As System.Text.Encoding
        Dim flgOpen As Boolean = False
        Dim flgMsg As Boolean = False

        '### 2015/04/09 下４桁（0014436）対応 -------------------
        Dim jnen As String
        Dim jcode As String
        Dim shikuchouson As String
        '### 2015/04/09 -------------------
        SQLtxt1 = "select "
        SQLtxt1 = SQLtxt1 & " tb1.NENDO As tb1_NENDO"                   '年度
        SQLtxt1 = SQLtxt1 & ",tb1.TCD As tb1_TCD"                       '都道府県番号
        SQLtxt1 = SQLtxt1 & ",tb1.J0141 As tb1_J0141"                   '総数計－イ－（１）
        SQLtxt1 = SQLtxt1 & ",tb1.J0142 As tb1_J0142"                   '総数計－イ－（２）
        SQLtxt1 = SQLtxt1 & ",tb1.J0143 As tb1_J0143"                   '総数計－イ－（３）
        SQLtxt1 = SQLtxt1 & ",tb1.J0144 As tb1_J0144"                   '総数計－イ－（４）
        SQLtxt1 = SQLtxt1 & ",tb1.J0145 As tb1_J0145"                   '総数計－イ－（５）
        SQLtxt1 = SQLtxt1 & ",tb1.J0146 As tb1_J0146"                   '総数計－イ－（６）
        SQLtxt1 = SQLtxt1 & ",tb1.J0147 As tb1_J0147"                   '総数計－イ－（７）
        SQLtxt1 = SQLtxt1 & ",tb1.J0148 As tb1_J0148"                   '総数計－イ－（８）
        SQLtxt1 = SQLtxt1 & ",tb1.J0149 As tb1_J0149"                   '総数計－イ－（９）
        SQLtxt1 = SQLtxt1 & " from JISY083公 As tb1 "
        ' The year filter is the only quoted value in this query. The other two conditions are
        ' numeric.
        SQLtxt1 = SQLtxt1 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLtxt1 = SQLtxt1 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLtxt1 = SQLtxt1 & "   and   tb1.HCD=999 "
        '---------- COMMAND(SELECT)オブジェクト生成 ----------
        J07016公FD15 = False
        ENC = System.Text.Encoding.GetEncoding(932)
        ' If a previous record's writer were still open on pPATH, opening a new one here could
        ' fail. The earlier functions close theirs before returning.
        SR = New IO.StreamWriter(pPATH, True, ENC)
        flgOpen = True
        '---------- エラー・メッセージROUTINE用フラグ ----------
        flgMsg = True

        Try
            OUTCNT = 0
            RS1 = dbj.ExecuteSql2(SQLtxt1)
            If RS1.HasRows Then
                Do Until RS1.Read <> True
                    Dim wdate As Date = RS1("tb1_NENDO")
                    '### 2015/04/09 下４桁（0014436）対応 -------------------
                    jnen = DateTime.Parse(RS1("tb1_NENDO")).ToString("yyyy")
                    jcode = Val(RS1("tb1_TCD")).ToString("00")
                    shikuchouson = "9"
                    ' This builds the key for record 15. For example, year 2014 and TCD 13 give
                    ' 201413915.
                    wW = (jnen & jcode & shikuchouson & "15")
                    '### 2015/04/09 -------------------
                    wW = wW & "," & Val(RS1("tb1_J0141"))     '総数計－イ－（１）
                    wW = wW & "," & Val(RS1("tb1_J0142"))     '総数計－イ－（２）
                    wW = wW & "," & Val(RS1("tb1_J0143"))     '総数計－イ－（３）
                    wW = wW & "," & Val(RS1("tb1_J0144"))     '総数計－イ－（４）
                    wW = wW & "," & Val(RS1("tb1_J0145"))     '総数計－イ－（５）
                    wW = wW & "," & Val(RS1("tb1_J0146"))     '総数計－イ－（６）
                    wW = wW & "," & Val(RS1("tb1_J0147"))     '総数計－イ－（７）
                    wW = wW & "," & Val(RS1("tb1_J0148"))     '総数計－イ－（８）
                    wW = wW & "," & Val(RS1("tb1_J0149"))     '総数計－イ－（９）

                    ' Each record 15 line has ten fields, laid out the same way as record 14.
                    SR.WriteLine(CNM_CUT(wW))        'CSV行書込み

                    OUTCNT = OUTCNT + 1     '件数ｶｳﾝﾄ
                Loop
            End If
            SR.Close()
            flgOpen = False
            GoTo EndRoutine

        Catch OTHERS As Exception
            ' The message prefix identifies record type 15.
            Throw New Exception("J07016公FD15 " & OTHERS.Message, OTHERS)


        Finally
            If flgOpen = True Then SR.Close()
            If flgMsg = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                ' This adds the record 15 row count to JISCNT.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS1 Is Nothing Then
                RS1.Dispose()
            End If
        End Try

EndRoutine:
        J07016公FD15 = True
        Exit Function

    End Function
    '----------------------------------------------------------------------------------
    '　機能：ＦＤデータ作成クラス(ＦＤケース)
    '
    '　戻値：True=正常、False=エラー
    '----------------------------------------------------------------------------------
    Public Function J07016公FD16(ByVal pPATH As String, _
                     ByVal pﾈﾝﾄﾞ As String, _
                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Record type 16 exports the two 右 totals, J0151 and J0152, after a key ending in 16.
        Dim RS1 As Odbc.OdbcDataReader = Nothing
        Dim SQLtxt1 As String = ""
        Dim wW As String = ""
        Dim SR As IO.StreamWriter
        Dim ENC As System.Text.Encoding
        Dim flgOpen As Boolean = False
        Dim flgMsg As Boolean = False

        '### 2015/04/09 下４桁（0014436）対応 -------------------
        Dim jnen As String
        Dim jcode As String
        Dim shikuchouson As String
        '### 2015/04/09 -------------------
        SQLtxt1 = "select "
        SQLtxt1 = SQLtxt1 & " tb1.NENDO As tb1_NENDO"                   '年度
        SQLtxt1 = SQLtxt1 & ",tb1.TCD As tb1_TCD"                       '都道府県番号
        SQLtxt1 = SQLtxt1 & ",tb1.J0151 As tb1_J0151"                   '総数計-右(1)
        SQLtxt1 = SQLtxt1 & ",tb1.J0152 As tb1_J0152"                   '総数計-右(2)
        SQLtxt1 = SQLtxt1 & " from JISY083公 As tb1 "
        SQLtxt1 = SQLtxt1 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLtxt1 = SQLtxt1 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLtxt1 = SQLtxt1 & "   and   tb1.HCD=999 "
        '---------- COMMAND(SELECT)オブジェクト生成 ----------
        J07016公FD16 = False
        ENC = System.Text.Encoding.GetEncoding(932)
        ' This appends to the same pPATH that the earlier record types may already have filled.
        SR = New IO.StreamWriter(pPATH, True, ENC)
        flgOpen = True
        '---------- エラー・メッセージROUTINE用フラグ ----------
        flgMsg = True

        Try
            OUTCNT = 0
            RS1 = dbj.ExecuteSql2(SQLtxt1)
            If RS1.HasRows Then
                Do Until RS1.Read <> True
                    Dim wdate As Date = RS1("tb1_NENDO")
                    '### 2015/04/09 下４桁（0014436）対応 -------------------
                    jnen = DateTime.Parse(RS1("tb1_NENDO")).ToString("yyyy")
                    jcode = Val(RS1("tb1_TCD")).ToString("00")
                    shikuchouson = "9"
                    ' This builds the key for record 16. For example, year 2014 and TCD 1 give
                    ' 201401916.
                    wW = (jnen & jcode & shikuchouson & "16")
                    '### 2015/04/09 -------------------
                    wW = wW & "," & Val(RS1("tb1_J0151"))     '総数計-右(1)
                    wW = wW & "," & Val(RS1("tb1_J0152"))     '総数計-右(2)

                    SR.WriteLine(CNM_CUT(wW))        'CSV行書込み

                    OUTCNT = OUTCNT + 1     '件数ｶｳﾝﾄ
                Loop
            End If
            ' The normal close happens before the GoTo, so the Finally sees flgOpen as False.
            SR.Close()
            flgOpen = False
            GoTo EndRoutine

        Catch OTHERS As Exception
            ' The message prefix identifies record type 16.
            Throw New Exception("J07016公FD16 " & OTHERS.Message, OTHERS)


        Finally
            If flgOpen = True Then SR.Close()
            If flgMsg = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                ' This adds the record 16 row count to JISCNT.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS1 Is Nothing Then
                RS1.Dispose()
            End If
        End Try

EndRoutine:
        J07016公FD16 = True
        Exit Function

    End Function
    '----------------------------------------------------------------------------------
    '　機能：ＦＤデータ作成クラス(ＦＤケース)
    '
    '　戻値：True=正常、False=エラー
    '----------------------------------------------------------------------------------
    Public Function J07016公FD17(ByVal pPATH As String, _
                     ByVal pﾈﾝﾄﾞ As String, _
                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Record type 17 exports the ア subtotals J0161 to J0163 and the イ subtotals J0165 to
        ' J0169. J0164 is not selected, so the イ values come right after J0163 in each line.
        Dim RS1 As Odbc.OdbcDataReader = Nothing
        Dim SQLtxt1 As String = ""
        Dim wW As String = ""
        Dim SR As IO.StreamWriter
        Dim ENC As System.Text.Encoding
        Dim flgOpen As Boolean = False
        Dim flgMsg As Boolean = False

        '### 2015/04/09 下４桁（0014436）対応 -------------------
        Dim jnen As String
        Dim jcode As String
        Dim shikuchouson As String
        '### 2015/04/09 -------------------
        SQLtxt1 = "select "
        SQLtxt1 = SQLtxt1 & " tb1.NENDO As tb1_NENDO"                   '年度
        SQLtxt1 = SQLtxt1 & ",tb1.TCD As tb1_TCD"                       '都道府県番号
        SQLtxt1 = SQLtxt1 & ",tb1.J0161 As tb1_J0161"                   '除く13小計-ア-(1)
        SQLtxt1 = SQLtxt1 & ",tb1.J0162 As tb1_J0162"                   '除く13小計-ア-(2)
        SQLtxt1 = SQLtxt1 & ",tb1.J0163 As tb1_J0163"                   '除く13小計-ア-(3)
        SQLtxt1 = SQLtxt1 & ",tb1.J0165 As tb1_J0165"                   '除く13小計-イ-(1)
        SQLtxt1 = SQLtxt1 & ",tb1.J0166 As tb1_J0166"                   '除く13小計-イ-(2)
        SQLtxt1 = SQLtxt1 & ",tb1.J0167 As tb1_J0167"                   '除く13小計-イ-(3)
        SQLtxt1 = SQLtxt1 & ",tb1.J0168 As tb1_J0168"                   '除く13小計-イ-(4)
        SQLtxt1 = SQLtxt1 & ",tb1.J0169 As tb1_J0169"                   '除く13小計-イ-(5)
        SQLtxt1 = SQLtxt1 & " from JISY083公 As tb1 "
        SQLtxt1 = SQLtxt1 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' The numeric prefecture filter works the same way as in the other record types.
        SQLtxt1 = SQLtxt1 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLtxt1 = SQLtxt1 & "   and   tb1.HCD=999 "
        '---------- COMMAND(SELECT)オブジェクト生成 ----------
        J07016公FD17 = False
        ENC = System.Text.Encoding.GetEncoding(932)
        ' The append-mode writer keeps whatever the earlier record functions wrote to pPATH.
        SR = New IO.StreamWriter(pPATH, True, ENC)
        flgOpen = True
        '---------- エラー・メッセージROUTINE用フラグ ----------
        flgMsg = True

        Try
            OUTCNT = 0
            RS1 = dbj.ExecuteSql2(SQLtxt1)
            If RS1.HasRows Then
                Do Until RS1.Read <> True
                    Dim wdate As Date = RS1("tb1_NENDO")
                    '### 2015/04/09 下４桁（0014436）対応 -------------------
                    jnen = DateTime.Parse(RS1("tb1_NENDO")).ToString("yyyy")
                    jcode = Val(RS1("tb1_TCD")).ToString("00")
                    shikuchouson = "9"
                    ' This builds the key for record 17. For example, year 2014 and TCD 13 give
                    ' 201413917.
                    wW = (jnen & jcode & shikuchouson & "17")
                    '### 2015/04/09 -------------------
                    wW = wW & "," & Val(RS1("tb1_J0161"))     '除く13小計-ア-(1)
                    wW = wW & "," & Val(RS1("tb1_J0162"))     '除く13小計-ア-(2)
                    wW = wW & "," & Val(RS1("tb1_J0163"))     '除く13小計-ア-(3)
                    wW = wW & "," & Val(RS1("tb1_J0165"))     '除く13小計-イ-(1)
                    wW = wW & "," & Val(RS1("tb1_J0166"))     '除く13小計-イ-(2)
                    wW = wW & "," & Val(RS1("tb1_J0167"))     '除く13小計-イ-(3)
                    wW = wW & "," & Val(RS1("tb1_J0168"))     '除く13小計-イ-(4)
                    wW = wW & "," & Val(RS1("tb1_J0169"))     '除く13小計-イ-(5)

                    ' Each record 17 line has nine comma-separated fields.
                    SR.WriteLine(CNM_CUT(wW))        'CSV行書込み

                    OUTCNT = OUTCNT + 1     '件数ｶｳﾝﾄ
                Loop
            End If
            ' The normal-path close flushes the file before the Finally runs.
            SR.Close()
            flgOpen = False

            GoTo EndRoutine

        Catch OTHERS As Exception
            ' The message prefix identifies record type 17.
            Throw New Exception("J07016公FD17 " & OTHERS.Message, OTHERS)


        Finally
            If flgOpen = True Then SR.Close()
            If flgMsg = False And OUTCNT = 0 And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                ' This adds the record 17 row count to JISCNT, which ends up holding the total
                ' across all record types written since JISCNT was last reset.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not RS1 Is Nothing Then
                RS1.Dispose()
            End If
        End Try

EndRoutine:
        ' True is set only after the export completes and the Finally has run.
        J07016公FD17 = True
        Exit Function

    End Function
End Class
