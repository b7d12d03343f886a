' Loads one group of figures from table JBNC11 for a given year and prefecture into the shared
' work array JBNWK, with one loader for each line number from 24 through 30. Each loader builds a
' query, reads every matching record, grows JBNWK by one row per record and advances the shared
' counter OUTCNT. Rows from successive loaders therefore pile up in the order the loaders are
' called. Columns 0 to 3 of a row hold the year, prefecture, reporting code and a summary key
' ending in the line number, and columns 4 onward hold that line's figures. Each loader either
' returns True or throws an exception tagged with its own name.
Imports System.Data.Odbc
Imports TALBETRA.CMNCLS

Partial Public Class FPDCLASSjH30



    '
    Function JBC11FD24(ByVal pﾈﾝﾄﾞ As String,
                        ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean  '24:軽トラック

        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        ' Set for each row from that row's NENDO, so the year in the key always comes from the
        ' record itself and not from the pﾈﾝﾄﾞ argument.
        Dim wYYYY As String

        ' Only the three identifying columns and this line's figure columns are read. The tb1_
        ' aliases are the names the loop below uses to look up each value.
        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB3091 As tb1_JB3091"
        sql += ", tb1.JB3092 As tb1_JB3092"
        sql += ", tb1.JB3093 As tb1_JB3093"
        sql += ", tb1.JB3096 As tb1_JB3096"
        sql += " from JBNC11 As tb1 "
        ' Single quotes in the year are doubled before the year is embedded as a string literal.
        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the prefecture argument into a number, so non-numeric input becomes 0 and
        ' matches only TCD 0 records.
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)


        '実行
        JBC11FD24 = False
        ' The Try covers both the query and the whole read loop. An error on any row stops the
        ' loader, but rows appended before it stay in JBNWK and OUTCNT. If the failure comes after
        ' OUTCNT is incremented, the failing row also stays, partly filled.
        Try
            ' The reader is held in myReader so the Finally block can dispose it. If ExecuteSql2
            ' itself throws, myReader is still Nothing and there is nothing to dispose.
            myReader = dbj.ExecuteSql2(sql)
            '該当データ無し？
            If myReader.HasRows = True Then
                ' When no record matches, the loop never runs. OUTCNT and JBNWK are left
                ' unchanged, and the function still returns True.
                Do While myReader.Read()
                    ' NENDO must convert to a date. A value that does not convert throws here, and
                    ' the exception is rethrown with this function's name.
                    wYYYY = CDate(myReader("tb1_NENDO")).ToString("yyyy")
                    ' Declared as String, so the numeric result of the If below is stored as the
                    ' text 0, 8 or 9 and joins the key as a single character.
                    Dim wHCD_1KETA As String
                    ' Reporting code 999 becomes digit 9 and 888 becomes 8. Every other code,
                    ' including 0 and ordinary codes such as 013, becomes 0, so those rows share
                    ' one key digit.
                    wHCD_1KETA = If(myReader("tb1_HCD") = 0, 0, If(myReader("tb1_HCD") = 999, 9, If(myReader("tb1_HCD") = 888, 8, 0)))
                    Dim wJBLNO As String
                    ' Line number formatted to two digits ("24"), matching the function suffix. It
                    ' is the last two characters of the key.
                    wJBLNO = Integer.Parse(24).ToString("00")
                    ' ReDim Preserve can only grow the last dimension, so rows run along the
                    ' second index and each row is fixed at 201 columns (0 to 200). OUTCNT is
                    ' shared by every loader and must always equal the highest row in use. Callers
                    ' start it at 0, so row 0 is never filled here, and a row is added for each
                    ' record read.
                    OUTCNT += 1
                    ' データを格納するため、配列の要素数を１つ増やす
                    ReDim Preserve JBNWK(200, OUTCNT)

                    ' Column 0 keeps the NENDO value as it was read, not the four-digit year that
                    ' the key uses.
                    JBNWK(0, OUTCNT) = myReader("tb1_NENDO")                                               '年度
                    ' Two-digit prefecture (5 becomes "05") and three-digit reporting code (1
                    ' becomes "001"). Both fields must hold whole numbers or Parse throws.
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader("tb1_TCD")).ToString("00")                    '都道府県
                    ' The key keeps only one digit derived from HCD, so this column is what still
                    ' tells apart rows whose ordinary reporting codes differ.
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader("tb1_HCD")).ToString("000")                    '報告都道府県
                    ' Example: TCD 13 and HCD 999 give a key made of the four-digit year of NENDO
                    ' followed by 13, 9 and 24, nine characters in all. Val returns a Double, so a
                    ' TCD of 100 or more would print three digits and lengthen the key.
                    JBNWK(3, OUTCNT) = wYYYY & Val(myReader("tb1_TCD")).ToString("00") & wHCD_1KETA & wJBLNO                              '集計用キー(YYYY+TCD2+HCD001+JBLNO)
                    JBNWK(4, OUTCNT) = myReader("tb1_JB3091")                                                '(4/７）在庫－期首－乗用
                    JBNWK(5, OUTCNT) = myReader("tb1_JB3092")                                                '(4/７）在庫－期首－貨物
                    JBNWK(6, OUTCNT) = myReader("tb1_JB3093")                                                '(4/７）在庫－期首－軽二輪
                    ' Columns 8 to 200 of this row are not written by this loader and keep the
                    ' default value of a newly added element.
                    JBNWK(7, OUTCNT) = myReader("tb1_JB3096")                                                '(4/７）在庫－期首－軽自動車

                Loop
            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception. The message is prefixed with
            ' the function name to show which line group failed.
            Throw New Exception("JBC11FD24 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released even when a row conversion
            ' throws midway.
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped. A caller therefore gets either True
        ' or an exception, and the False set before the query is never returned.
        JBC11FD24 = True
    End Function

    ''' <summary>
    ''' Follows the same steps as JBC11FD24 but reads the JB401x figures and tags its rows with line
    ''' number 25. Its rows are appended after whatever JBNWK already holds, so calling it after
    ''' JBC11FD24 places them after that loader's rows.
    ''' </summary>
    Function JBC11FD25(ByVal pﾈﾝﾄﾞ As String,
                        ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean  '25:軽トラック

        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wYYYY As String

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB4011 As tb1_JB4011"
        sql += ", tb1.JB4012 As tb1_JB4012"
        sql += ", tb1.JB4013 As tb1_JB4013"
        sql += ", tb1.JB4016 As tb1_JB4016"
        sql += " from JBNC11 As tb1 "
        ' The year text has its quotes doubled and the prefecture goes through Val. Every loader
        ' in this class uses this same filter, so for the same arguments they all read the same
        ' JBNC11 records and differ only in the columns they take.
        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)


        '実行
        JBC11FD25 = False
        Try
            myReader = dbj.ExecuteSql2(sql)
            '該当データ無し？
            If myReader.HasRows = True Then
                Do While myReader.Read()
                    wYYYY = CDate(myReader("tb1_NENDO")).ToString("yyyy")
                    Dim wHCD_1KETA As String
                    wHCD_1KETA = If(myReader("tb1_HCD") = 0, 0, If(myReader("tb1_HCD") = 999, 9, If(myReader("tb1_HCD") = 888, 8, 0)))
                    Dim wJBLNO As String
                    ' Gives 25, so the keys from this loader differ from JBC11FD24's only in their
                    ' last two characters.
                    wJBLNO = Integer.Parse(25).ToString("00")
                    OUTCNT += 1
                    ' データを格納するため、配列の要素数を１つ増やす
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = myReader("tb1_NENDO")                                               '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader("tb1_TCD")).ToString("00")                    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader("tb1_HCD")).ToString("000")                    '報告都道府県
                    JBNWK(3, OUTCNT) = wYYYY & Val(myReader("tb1_TCD")).ToString("00") & wHCD_1KETA & wJBLNO                              '集計用キー(YYYY+TCD2+HCD001+JBLNO)
                    JBNWK(4, OUTCNT) = myReader("tb1_JB4011")                                                '在庫－当期流入－乗用
                    JBNWK(5, OUTCNT) = myReader("tb1_JB4012")                                                '在庫－当期流入－貨物
                    JBNWK(6, OUTCNT) = myReader("tb1_JB4013")                                                '在庫－当期流入－軽二輪
                    JBNWK(7, OUTCNT) = myReader("tb1_JB4016")                                                '在庫－当期流入－軽自動車

                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD25 " & ex.Message, ex)
        Finally
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        JBC11FD25 = True
    End Function

    Function JBC11FD26(ByVal pﾈﾝﾄﾞ As String,
                        ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean  '26:軽トラック

        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wYYYY As String

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB4021 As tb1_JB4021"
        sql += ", tb1.JB4022 As tb1_JB4022"
        sql += ", tb1.JB4023 As tb1_JB4023"
        sql += ", tb1.JB4026 As tb1_JB4026"
        sql += " from JBNC11 As tb1 "
        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)


        '実行
        JBC11FD26 = False
        Try
            myReader = dbj.ExecuteSql2(sql)
            '該当データ無し？
            If myReader.HasRows = True Then
                Do While myReader.Read()
                    wYYYY = CDate(myReader("tb1_NENDO")).ToString("yyyy")
                    Dim wHCD_1KETA As String
                    wHCD_1KETA = If(myReader("tb1_HCD") = 0, 0, If(myReader("tb1_HCD") = 999, 9, If(myReader("tb1_HCD") = 888, 8, 0)))
                    Dim wJBLNO As String
                    ' Gives 26, which becomes the last two characters of every key this loader
                    ' writes.
                    wJBLNO = Integer.Parse(26).ToString("00")
                    OUTCNT += 1
                    ' データを格納するため、配列の要素数を１つ増やす
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = myReader("tb1_NENDO")                                               '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader("tb1_TCD")).ToString("00")                    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader("tb1_HCD")).ToString("000")                    '報告都道府県
                    ' For the same record, this key matches the key from the other loaders except
                    ' for the trailing 26. The line number is therefore what keeps the rows of
                    ' different loaders apart in JBNWK.
                    JBNWK(3, OUTCNT) = wYYYY & Val(myReader("tb1_TCD")).ToString("00") & wHCD_1KETA & wJBLNO                              '集計用キー(YYYY+TCD2+HCD001+JBLNO)
                    JBNWK(4, OUTCNT) = myReader("tb1_JB4021")                                                '在庫－当期流出－乗用
                    JBNWK(5, OUTCNT) = myReader("tb1_JB4022")                                                '在庫－当期流出－貨物
                    JBNWK(6, OUTCNT) = myReader("tb1_JB4023")                                                '在庫－当期流出－軽二輪
                    JBNWK(7, OUTCNT) = myReader("tb1_JB4026")                                                '在庫－当期流出－軽自動車

                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD26 " & ex.Message, ex)
        Finally
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        JBC11FD26 = True
    End Function

    ''' <summary>
    ''' Reads only three figure columns, JB4032, JB4033 and JB4036, where the other loaders here
    ''' read four. As a result it fills only columns 4 to 6 of its rows.
    ''' </summary>
    Function JBC11FD27(ByVal pﾈﾝﾄﾞ As String,
                        ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean  '27:軽トラック

        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wYYYY As String

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB4032 As tb1_JB4032"
        sql += ", tb1.JB4033 As tb1_JB4033"
        sql += ", tb1.JB4036 As tb1_JB4036"
        sql += " from JBNC11 As tb1 "
        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)


        '実行
        JBC11FD27 = False
        Try
            myReader = dbj.ExecuteSql2(sql)
            '該当データ無し？
            If myReader.HasRows = True Then
                Do While myReader.Read()
                    wYYYY = CDate(myReader("tb1_NENDO")).ToString("yyyy")
                    Dim wHCD_1KETA As String
                    wHCD_1KETA = If(myReader("tb1_HCD") = 0, 0, If(myReader("tb1_HCD") = 999, 9, If(myReader("tb1_HCD") = 888, 8, 0)))
                    Dim wJBLNO As String
                    wJBLNO = Integer.Parse(27).ToString("00")
                    OUTCNT += 1
                    ' データを格納するため、配列の要素数を１つ増やす
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = myReader("tb1_NENDO")                                               '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader("tb1_TCD")).ToString("00")                    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader("tb1_HCD")).ToString("000")                    '報告都道府県
                    JBNWK(3, OUTCNT) = wYYYY & Val(myReader("tb1_TCD")).ToString("00") & wHCD_1KETA & wJBLNO                              '集計用キー(YYYY+TCD2+HCD001+JBLNO)
                    JBNWK(4, OUTCNT) = myReader("tb1_JB4032")                                                '(4/全国流出分)登録検査等
                    JBNWK(5, OUTCNT) = myReader("tb1_JB4033")                                                '(4/全国流出分)車種区分運輸
                    JBNWK(6, OUTCNT) = myReader("tb1_JB4036")                                                '抹消

                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD27 " & ex.Message, ex)
        Finally
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        JBC11FD27 = True
    End Function

    Function JBC11FD28(ByVal pﾈﾝﾄﾞ As String,
                        ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean  '28:軽トラック

        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wYYYY As String

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB4061 As tb1_JB4061"
        sql += ", tb1.JB4062 As tb1_JB4062"
        sql += ", tb1.JB4063 As tb1_JB4063"
        sql += ", tb1.JB4066 As tb1_JB4066"
        sql += " from JBNC11 As tb1 "
        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)


        '実行
        JBC11FD28 = False
        Try
            myReader = dbj.ExecuteSql2(sql)
            '該当データ無し？
            If myReader.HasRows = True Then
                Do While myReader.Read()
                    wYYYY = CDate(myReader("tb1_NENDO")).ToString("yyyy")
                    Dim wHCD_1KETA As String
                    wHCD_1KETA = If(myReader("tb1_HCD") = 0, 0, If(myReader("tb1_HCD") = 999, 9, If(myReader("tb1_HCD") = 888, 8, 0)))
                    Dim wJBLNO As String
                    wJBLNO = Integer.Parse(28).ToString("00")
                    ' ReDim Preserve copies the whole array each time it grows it. Loading many
                    ' records across all seven loaders therefore costs more as JBNWK fills up.
                    OUTCNT += 1
                    ' データを格納するため、配列の要素数を１つ増やす
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = myReader("tb1_NENDO")                                               '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader("tb1_TCD")).ToString("00")                    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader("tb1_HCD")).ToString("000")                    '報告都道府県
                    JBNWK(3, OUTCNT) = wYYYY & Val(myReader("tb1_TCD")).ToString("00") & wHCD_1KETA & wJBLNO                              '集計用キー(YYYY+TCD2+HCD001+JBLNO)
                    JBNWK(4, OUTCNT) = myReader("tb1_JB4061")                                                '(4/同一都道府県内流出分)登録検査等
                    JBNWK(5, OUTCNT) = myReader("tb1_JB4062")                                                '(4/同一都道府県内流出分)車種区分運輸
                    JBNWK(6, OUTCNT) = myReader("tb1_JB4063")                                                '同一都道府県用除
                    JBNWK(7, OUTCNT) = myReader("tb1_JB4066")                                                '抹消

                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD28 " & ex.Message, ex)
        Finally
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        JBC11FD28 = True
    End Function

    Function JBC11FD29(ByVal pﾈﾝﾄﾞ As String,
                        ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean  '29:軽トラック

        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wYYYY As String

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB4081 As tb1_JB4081"
        sql += ", tb1.JB4082 As tb1_JB4082"
        sql += ", tb1.JB4083 As tb1_JB4083"
        sql += ", tb1.JB4086 As tb1_JB4086"
        sql += " from JBNC11 As tb1 "
        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)


        '実行
        JBC11FD29 = False
        Try
            myReader = dbj.ExecuteSql2(sql)
            '該当データ無し？
            If myReader.HasRows = True Then
                ' Records are appended in the order the reader returns them. The query has no
                ' ORDER BY, so that order is whatever the database supplies.
                Do While myReader.Read()
                    wYYYY = CDate(myReader("tb1_NENDO")).ToString("yyyy")
                    Dim wHCD_1KETA As String
                    wHCD_1KETA = If(myReader("tb1_HCD") = 0, 0, If(myReader("tb1_HCD") = 999, 9, If(myReader("tb1_HCD") = 888, 8, 0)))
                    Dim wJBLNO As String
                    ' Gives 29, which becomes the last two characters of every key this loader
                    ' writes.
                    wJBLNO = Integer.Parse(29).ToString("00")
                    OUTCNT += 1
                    ' データを格納するため、配列の要素数を１つ増やす
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = myReader("tb1_NENDO")                                               '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader("tb1_TCD")).ToString("00")                    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader("tb1_HCD")).ToString("000")                    '報告都道府県
                    JBNWK(3, OUTCNT) = wYYYY & Val(myReader("tb1_TCD")).ToString("00") & wHCD_1KETA & wJBLNO                              '集計用キー(YYYY+TCD2+HCD001+JBLNO)
                    JBNWK(4, OUTCNT) = myReader("tb1_JB4081")                                                '(4/その他流出分)登録検査等
                    JBNWK(5, OUTCNT) = myReader("tb1_JB4082")                                                '(4/その他流出分)車種区分運輸
                    JBNWK(6, OUTCNT) = myReader("tb1_JB4083")                                                '用途1
                    JBNWK(7, OUTCNT) = myReader("tb1_JB4086")                                                '抹消

                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC11FD29 " & ex.Message, ex)
        Finally
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        JBC11FD29 = True
    End Function

    Function JBC11FD30(ByVal pﾈﾝﾄﾞ As String,
                        ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean  '30:軽トラック

        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wYYYY As String

        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.JB4091 As tb1_JB4091"
        sql += ", tb1.JB4092 As tb1_JB4092"
        sql += ", tb1.JB4093 As tb1_JB4093"
        sql += ", tb1.JB4096 As tb1_JB4096"
        sql += " from JBNC11 As tb1 "
        sql += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql += "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)


        '実行
        JBC11FD30 = False
        Try
            myReader = dbj.ExecuteSql2(sql)
            '該当データ無し？
            If myReader.HasRows = True Then
                Do While myReader.Read()
                    wYYYY = CDate(myReader("tb1_NENDO")).ToString("yyyy")
                    Dim wHCD_1KETA As String
                    wHCD_1KETA = If(myReader("tb1_HCD") = 0, 0, If(myReader("tb1_HCD") = 999, 9, If(myReader("tb1_HCD") = 888, 8, 0)))
                    Dim wJBLNO As String
                    wJBLNO = Integer.Parse(30).ToString("00")
                    OUTCNT += 1
                    ' データを格納するため、配列の要素数を１つ増やす
                    ReDim Preserve JBNWK(200, OUTCNT)

                    JBNWK(0, OUTCNT) = myReader("tb1_NENDO")                                               '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(myReader("tb1_TCD")).ToString("00")                    '都道府県
                    JBNWK(2, OUTCNT) = Integer.Parse(myReader("tb1_HCD")).ToString("000")                    '報告都道府県
                    ' With TCD 5 and an ordinary HCD such as 13, the key is the four-digit year of
                    ' NENDO followed by 05, 0 and 30.
                    JBNWK(3, OUTCNT) = wYYYY & Val(myReader("tb1_TCD")).ToString("00") & wHCD_1KETA & wJBLNO                              '集計用キー(YYYY+TCD2+HCD001+JBLNO)
                    JBNWK(4, OUTCNT) = myReader("tb1_JB4091")                                                '在庫－期末－乗用
                    JBNWK(5, OUTCNT) = myReader("tb1_JB4092")                                                '在庫－期末－貨物
                    JBNWK(6, OUTCNT) = myReader("tb1_JB4093")                                                '在庫－期末－軽二輪
                    JBNWK(7, OUTCNT) = myReader("tb1_JB4096")                                                '在庫－期末－軽自動車

                Loop
            End If
        Catch ex As Exception
            ' The function name in the message tells which of the seven loaders failed. The inner
            ' exception keeps the original error and its stack.
            Throw New Exception("JBC11FD30 " & ex.Message, ex)
        Finally
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Reached only after the reader has been disposed in the Finally block and no exception
        ' escaped.
        JBC11FD30 = True
    End Function

End Class
