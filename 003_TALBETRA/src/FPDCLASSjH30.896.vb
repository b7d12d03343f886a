' Collects JBNC12 rows for one NENDO and TCD into the shared two-dimensional work array JBNWK,
' then writes them out as a sorted, comma-separated text file in code page 932 (Shift_JIS). Each
' of JBC12FD02 to JBC12FD06 runs one query filtered by NENDO and TCD. For each returned row it
' appends one JBNWK column holding the year, TCD, HCD, a composite key ending in that method's
' two-digit code, and up to eight amount fields. The fetchers share OUTCNT as the index of the
' last filled column and only ever increment it, so rows from successive calls accumulate.
' JBC12FD07 must run after them: it turns columns 0 to OUTCNT into lines, sorts them, writes them,
' and then either deletes the file or adds the row count to JISCNT.
Imports System.IO
Imports System.Text
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    '特化ＪＢ取得(ｺｰﾄﾞ=2)      帳票76
    Public Function JBC12FD02(ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                              ) As Boolean
        ' Reads every JBNC12 row for the given year and TCD and appends each one to JBNWK as a new
        ' column, selecting the JB20xx column family and tagging the key with code 02.
        Dim rec As OdbcDataReader = Nothing
        Dim sql As String = ""

        ' JBC12FD03, 04 and 05 differ from this method only in the column prefix they select and
        ' the code they put in the key, so a layout change here has to be repeated in all of them.
        sql = "Select "
        sql = sql & " tb1.NENDO As tb1_NENDO"   '--年度
        sql = sql & ", tb1.TCD As tb1_TCD"      '--都道府県番号
        sql = sql & ", tb1.HCD As tb1_HCD"      '--保険者番号 必須 外
        sql = sql & ", tb1.JB2014 As tb1_JB2014"  '--仕入金額・税込み
        sql = sql & ", tb1.JB2015 As tb1_JB2015"  '--自己負担額の額
        sql = sql & ", tb1.JB2016 As tb1_JB2016"  '--保険給付の額
        sql = sql & ", tb1.JB2017 As tb1_JB2017"  '--(2)のうち都道府県の額
        sql = sql & ", tb1.JB2018 As tb1_JB2018"  '--(2)のうち国の額
        sql = sql & ", tb1.JB2019 As tb1_JB2019"  '--(2)のうち上記以外の額
        sql = sql & ", tb1.JB2040 As tb1_JB2040"  '--保険適用療養（支払基金）
        sql = sql & ", tb1.JB2041 As tb1_JB2041"  '--保険適用療養（国民健康保険団体連合会）
        sql = sql & " from JBNC12 As tb1 "
        ' The year is embedded as a quoted literal, with each single quote doubled. TCD goes
        ' through Val, so non-numeric text becomes 0 and "13abc" becomes 13.
        sql = sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql = sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        ' Any exception is rethrown from the Catch, so the False set here is never actually
        ' returned: a caller gets either True or an exception.
        JBC12FD02 = False
        Try
            rec = dbj.ExecuteSql2(sql)
            ' When the query returns no rows, nothing is appended and OUTCNT is left unchanged.
            If rec.HasRows = True Then
                Do Until rec.Read() = False
                    ' NENDO must convert to a Date with CDate. A value it cannot parse throws, and
                    ' that exception is rethrown with this method's name in front of the message.
                    Dim vDATE As Date = CDate(rec("tb1_NENDO"))
                    ' Maps HCD to one key digit: 999 gives "9", 888 gives "8", and 0 or any other
                    ' value gives "0". Only those two values are therefore told apart in the key.
                    Dim vHCD As String = If(rec("tb1_HCD") = 0, 0, If(rec("tb1_HCD") = 999, 9, If(rec("tb1_HCD") = 888, 8, 0)))
                    ' The two-digit code distinguishes this method's rows from those of the
                    ' sibling fetchers that share the same year, TCD and HCD.
                    Dim vSYU As String = (2).ToString("00")
                    '明細レコード数の設定(件数分繰返し)
                    OUTCNT += 1
                    ' With Preserve only the last dimension may change, so rows always hold
                    ' indexes 0 to 200, and OUTCNT becomes the new last column. Incrementing
                    ' before the ReDim means a counter at -1 puts the first row at column 0.
                    ReDim Preserve JBNWK(200, OUTCNT)
                    '印刷行ワークへ出力

                    JBNWK(0, OUTCNT) = rec("tb1_NENDO")                                                                         '年度
                    ' Zero-padding keeps the later string sort in numeric order, for example TCD 1
                    ' becomes "01" and HCD 1 becomes "001".
                    JBNWK(1, OUTCNT) = Integer.Parse(rec("tb1_TCD")).ToString("00")                                             '都道府県番号
                    JBNWK(2, OUTCNT) = Integer.Parse(rec("tb1_HCD")).ToString("000")                                            '保険者番号 必須 外
                    ' Builds the key as the four-digit year, then two-digit TCD, then the HCD
                    ' digit, then the code. For TCD 13, HCD 999 and code 2 this gives the year
                    ' followed by "13902".
                    JBNWK(3, OUTCNT) = vDATE.ToString("yyyy") & Val(rec("tb1_TCD")).ToString("00") & vHCD & vSYU                '主キー（年度、都道府県番号、保険者番号、項番）
                    JBNWK(4, OUTCNT) = rec("tb1_JB2014")                                                                        '仕入金額・税込み
                    JBNWK(5, OUTCNT) = rec("tb1_JB2015")                                                                        '自己負担額の額
                    JBNWK(6, OUTCNT) = rec("tb1_JB2016")                                                                        '保険給付の額
                    JBNWK(7, OUTCNT) = rec("tb1_JB2017")                                                                        '(2)のうち都道府県の額
                    JBNWK(8, OUTCNT) = rec("tb1_JB2018")                                                                        '(2)のうち国の額
                    JBNWK(9, OUTCNT) = rec("tb1_JB2019")                                                                        '(2)のうち上記以外の額
                    JBNWK(10, OUTCNT) = rec("tb1_JB2040")                                                                       '保険適用療養（支払基金）
                    JBNWK(11, OUTCNT) = rec("tb1_JB2041")                                                                       '保険適用療養（国民健康保険団体連合会）
                Loop
            End If
        Catch ex As Exception
            ' Prefixes the method name so the failing fetcher can be identified, keeping the
            ' original exception as the inner exception.
            Throw New Exception("JBC12FD02 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. It stays Nothing only if
            ' ExecuteSql2 itself throws.
            If rec IsNot Nothing Then
                rec.Dispose()
            End If
        End Try
        JBC12FD02 = True
    End Function

    '従前ＪＢ取得(ｺｰﾄﾞ=3)      帳票76
    Public Function JBC12FD03(ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                              ) As Boolean
        ' Same steps as JBC12FD02, but selects the JB30xx columns and tags the key with code 03.
        Dim rec As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "Select "
        sql = sql & " tb1.NENDO As tb1_NENDO"   '--年度
        sql = sql & ", tb1.TCD As tb1_TCD"      '--都道府県番号
        sql = sql & ", tb1.HCD As tb1_HCD"      '--保険者番号 必須 外
        sql = sql & ", tb1.JB3014 As tb1_JB3014"  '--仕入金額・税込み
        sql = sql & ", tb1.JB3015 As tb1_JB3015"  '--自己負担額の額
        sql = sql & ", tb1.JB3016 As tb1_JB3016"  '--保険給付の額
        sql = sql & ", tb1.JB3017 As tb1_JB3017"  '--(2)のうち都道府県の額
        sql = sql & ", tb1.JB3018 As tb1_JB3018"  '--(2)のうち国の額
        sql = sql & ", tb1.JB3019 As tb1_JB3019"  '--(2)のうち上記以外の額
        sql = sql & ", tb1.JB3040 As tb1_JB3040"  '--保険適用療養（支払基金）
        sql = sql & ", tb1.JB3041 As tb1_JB3041"  '--保険適用療養（国民健康保険団体連合会）
        sql = sql & " from JBNC12 As tb1 "
        sql = sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql = sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC12FD03 = False
        Try
            rec = dbj.ExecuteSql2(sql)
            If rec.HasRows = True Then
                Do Until rec.Read() = False
                    Dim vDATE As Date = CDate(rec("tb1_NENDO"))
                    Dim vHCD As String = If(rec("tb1_HCD") = 0, 0, If(rec("tb1_HCD") = 999, 9, If(rec("tb1_HCD") = 888, 8, 0)))
                    ' The code 03 ends the composite key, placing these rows after code 02 rows
                    ' with the same year, TCD and HCD.
                    Dim vSYU As String = (3).ToString("00")
                    '明細レコード数の設定(件数分繰返し)
                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    '印刷行ワークへ出力

                    JBNWK(0, OUTCNT) = rec("tb1_NENDO")                                                                         '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(rec("tb1_TCD")).ToString("00")                                             '都道府県番号
                    JBNWK(2, OUTCNT) = Integer.Parse(rec("tb1_HCD")).ToString("000")                                            '保険者番号 必須 外
                    JBNWK(3, OUTCNT) = vDATE.ToString("yyyy") & Val(rec("tb1_TCD")).ToString("00") & vHCD & vSYU                '主キー（年度、都道府県番号、保険者番号、項番）
                    JBNWK(4, OUTCNT) = rec("tb1_JB3014")                                                                        '仕入金額・税込み
                    JBNWK(5, OUTCNT) = rec("tb1_JB3015")                                                                        '自己負担額の額
                    JBNWK(6, OUTCNT) = rec("tb1_JB3016")                                                                        '保険給付の額
                    JBNWK(7, OUTCNT) = rec("tb1_JB3017")                                                                        '(2)のうち都道府県の額
                    JBNWK(8, OUTCNT) = rec("tb1_JB3018")                                                                        '(2)のうち国の額
                    JBNWK(9, OUTCNT) = rec("tb1_JB3019")                                                                        '(2)のうち上記以外の額
                    JBNWK(10, OUTCNT) = rec("tb1_JB3040")                                                                       '保険適用療養（支払基金）
                    JBNWK(11, OUTCNT) = rec("tb1_JB3041")                                                                       '保険適用療養（国民健康保険団体連合会）
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC12FD03 " & ex.Message, ex)
        Finally
            If rec IsNot Nothing Then
                rec.Dispose()
            End If
        End Try
        JBC12FD03 = True
    End Function

    '医科計ＪＢ取得(ｺｰﾄﾞ=4)      帳票76
    Public Function JBC12FD04(ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                              ) As Boolean
        ' Same steps as JBC12FD02, but selects the JB40xx columns and tags the key with code 04.
        Dim rec As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "Select "
        sql = sql & " tb1.NENDO As tb1_NENDO"   '--年度
        sql = sql & ", tb1.TCD As tb1_TCD"      '--都道府県番号
        sql = sql & ", tb1.HCD As tb1_HCD"      '--保険者番号 必須 外
        sql = sql & ", tb1.JB4014 As tb1_JB4014"  '--仕入金額・税込み
        sql = sql & ", tb1.JB4015 As tb1_JB4015"  '--自己負担額の額
        sql = sql & ", tb1.JB4016 As tb1_JB4016"  '--保険給付の額
        sql = sql & ", tb1.JB4017 As tb1_JB4017"  '--(2)のうち都道府県の額
        sql = sql & ", tb1.JB4018 As tb1_JB4018"  '--(2)のうち国の額
        sql = sql & ", tb1.JB4019 As tb1_JB4019"  '--(2)のうち上記以外の額
        sql = sql & ", tb1.JB4040 As tb1_JB4040"  '--保険適用療養（支払基金）
        sql = sql & ", tb1.JB4041 As tb1_JB4041"  '--保険適用療養（国民健康保険団体連合会）
        sql = sql & " from JBNC12 As tb1 "
        sql = sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql = sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC12FD04 = False
        Try
            rec = dbj.ExecuteSql2(sql)
            If rec.HasRows = True Then
                Do Until rec.Read() = False
                    Dim vDATE As Date = CDate(rec("tb1_NENDO"))
                    Dim vHCD As String = If(rec("tb1_HCD") = 0, 0, If(rec("tb1_HCD") = 999, 9, If(rec("tb1_HCD") = 888, 8, 0)))
                    ' The code 04 orders these rows after codes 02 and 03 within the same year,
                    ' TCD and HCD.
                    Dim vSYU As String = (4).ToString("00")
                    '明細レコード数の設定(件数分繰返し)
                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    '印刷行ワークへ出力

                    JBNWK(0, OUTCNT) = rec("tb1_NENDO")                                                                         '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(rec("tb1_TCD")).ToString("00")                                             '都道府県番号
                    JBNWK(2, OUTCNT) = Integer.Parse(rec("tb1_HCD")).ToString("000")                                            '保険者番号 必須 外
                    JBNWK(3, OUTCNT) = vDATE.ToString("yyyy") & Val(rec("tb1_TCD")).ToString("00") & vHCD & vSYU                '主キー（年度、都道府県番号、保険者番号、項番）
                    JBNWK(4, OUTCNT) = rec("tb1_JB4014")                                                                        '仕入金額・税込み
                    JBNWK(5, OUTCNT) = rec("tb1_JB4015")                                                                        '自己負担額の額
                    JBNWK(6, OUTCNT) = rec("tb1_JB4016")                                                                        '保険給付の額
                    JBNWK(7, OUTCNT) = rec("tb1_JB4017")                                                                        '(2)のうち都道府県の額
                    JBNWK(8, OUTCNT) = rec("tb1_JB4018")                                                                        '(2)のうち国の額
                    JBNWK(9, OUTCNT) = rec("tb1_JB4019")                                                                        '(2)のうち上記以外の額
                    JBNWK(10, OUTCNT) = rec("tb1_JB4040")                                                                       '保険適用療養（支払基金）
                    JBNWK(11, OUTCNT) = rec("tb1_JB4041")                                                                       '保険適用療養（国民健康保険団体連合会）
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC12FD04 " & ex.Message, ex)
        Finally
            If rec IsNot Nothing Then
                rec.Dispose()
            End If
        End Try
        JBC12FD04 = True
    End Function

    '歯科計ＪＢ取得(ｺｰﾄﾞ=5)      帳票76
    Public Function JBC12FD05(ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                              ) As Boolean
        ' Same steps as JBC12FD02, but tags the key with code 05 while selecting the JB60xx
        ' columns, not JB50xx.
        Dim rec As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "Select "
        sql = sql & " tb1.NENDO As tb1_NENDO"   '--年度
        sql = sql & ", tb1.TCD As tb1_TCD"      '--都道府県番号
        sql = sql & ", tb1.HCD As tb1_HCD"      '--保険者番号 必須 外
        sql = sql & ", tb1.JB6014 As tb1_JB6014"  '--仕入金額・税込み
        sql = sql & ", tb1.JB6015 As tb1_JB6015"  '--自己負担額の額
        sql = sql & ", tb1.JB6016 As tb1_JB6016"  '--保険給付の額
        sql = sql & ", tb1.JB6017 As tb1_JB6017"  '--(2)のうち都道府県の額
        sql = sql & ", tb1.JB6018 As tb1_JB6018"  '--(2)のうち国の額
        sql = sql & ", tb1.JB6019 As tb1_JB6019"  '--(2)のうち上記以外の額
        sql = sql & ", tb1.JB6040 As tb1_JB6040"  '--保険適用療養（支払基金）
        sql = sql & ", tb1.JB6041 As tb1_JB6041"  '--保険適用療養（国民健康保険団体連合会）
        sql = sql & " from JBNC12 As tb1 "
        sql = sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql = sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC12FD05 = False
        Try
            rec = dbj.ExecuteSql2(sql)
            If rec.HasRows = True Then
                Do Until rec.Read() = False
                    Dim vDATE As Date = CDate(rec("tb1_NENDO"))
                    Dim vHCD As String = If(rec("tb1_HCD") = 0, 0, If(rec("tb1_HCD") = 999, 9, If(rec("tb1_HCD") = 888, 8, 0)))
                    ' The code 05 orders these rows after code 04 within the same year, TCD and
                    ' HCD.
                    Dim vSYU As String = (5).ToString("00")
                    '明細レコード数の設定(件数分繰返し)
                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    '印刷行ワークへ出力

                    JBNWK(0, OUTCNT) = rec("tb1_NENDO")                                                                         '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(rec("tb1_TCD")).ToString("00")                                             '都道府県番号
                    JBNWK(2, OUTCNT) = Integer.Parse(rec("tb1_HCD")).ToString("000")                                            '保険者番号 必須 外
                    JBNWK(3, OUTCNT) = vDATE.ToString("yyyy") & Val(rec("tb1_TCD")).ToString("00") & vHCD & vSYU                '主キー（年度、都道府県番号、保険者番号、項番）
                    JBNWK(4, OUTCNT) = rec("tb1_JB6014")                                                                        '仕入金額・税込み
                    JBNWK(5, OUTCNT) = rec("tb1_JB6015")                                                                        '自己負担額の額
                    JBNWK(6, OUTCNT) = rec("tb1_JB6016")                                                                        '保険給付の額
                    JBNWK(7, OUTCNT) = rec("tb1_JB6017")                                                                        '(2)のうち都道府県の額
                    JBNWK(8, OUTCNT) = rec("tb1_JB6018")                                                                        '(2)のうち国の額
                    JBNWK(9, OUTCNT) = rec("tb1_JB6019")                                                                        '(2)のうち上記以外の額
                    JBNWK(10, OUTCNT) = rec("tb1_JB6040")                                                                       '保険適用療養（支払基金）
                    JBNWK(11, OUTCNT) = rec("tb1_JB6041")                                                                       '保険適用療養（国民健康保険団体連合会）
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC12FD05 " & ex.Message, ex)
        Finally
            If rec IsNot Nothing Then
                rec.Dispose()
            End If
        End Try
        JBC12FD05 = True
    End Function

    '合計ＪＢ取得(ｺｰﾄﾞ=6)      帳票76
    Public Function JBC12FD06(ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                              ) As Boolean
        ' Selects a single amount column, JB7014, and tags the key with code 06. Fields 5 to 11
        ' are filled with empty strings.
        Dim rec As OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "Select "
        sql = sql & " tb1.NENDO As tb1_NENDO"   '--年度
        sql = sql & ", tb1.TCD As tb1_TCD"      '--都道府県番号
        sql = sql & ", tb1.HCD As tb1_HCD"      '--保険者番号 必須 外
        sql = sql & ", tb1.JB7014 As tb1_JB7014"  '--仕入金額・税込み
        sql = sql & " from JBNC12 As tb1 "
        sql = sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sql = sql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)

        JBC12FD06 = False
        Try
            rec = dbj.ExecuteSql2(sql)
            If rec.HasRows = True Then
                Do Until rec.Read() = False
                    Dim vDATE As Date = CDate(rec("tb1_NENDO"))
                    Dim vHCD As String = If(rec("tb1_HCD") = 0, 0, If(rec("tb1_HCD") = 999, 9, If(rec("tb1_HCD") = 888, 8, 0)))
                    ' The code 06 sorts these rows last among the five fetchers for the same year,
                    ' TCD and HCD.
                    Dim vSYU As String = (6).ToString("00")
                    '明細レコード数の設定(件数分繰返し)
                    OUTCNT += 1
                    ReDim Preserve JBNWK(200, OUTCNT)
                    '印刷行ワークへ出力

                    JBNWK(0, OUTCNT) = rec("tb1_NENDO")                                                                         '年度
                    JBNWK(1, OUTCNT) = Integer.Parse(rec("tb1_TCD")).ToString("00")                                             '都道府県番号
                    JBNWK(2, OUTCNT) = Integer.Parse(rec("tb1_HCD")).ToString("000")                                            '保険者番号 必須 外
                    JBNWK(3, OUTCNT) = vDATE.ToString("yyyy") & Val(rec("tb1_TCD")).ToString("00") & vHCD & vSYU                '主キー（年度、都道府県番号、保険者番号、項番）
                    JBNWK(4, OUTCNT) = rec("tb1_JB7014")                                                                        '仕入金額・税込み
                    ' Empty strings keep the same number of comma-separated fields as the other
                    ' codes, so every output line has the same layout.
                    JBNWK(5, OUTCNT) = ""
                    JBNWK(6, OUTCNT) = ""
                    JBNWK(7, OUTCNT) = ""
                    JBNWK(8, OUTCNT) = ""
                    JBNWK(9, OUTCNT) = ""
                    JBNWK(10, OUTCNT) = ""
                    JBNWK(11, OUTCNT) = ""
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("JBC12FD06 " & ex.Message, ex)
        Finally
            If rec IsNot Nothing Then
                rec.Dispose()
            End If
        End Try
        JBC12FD06 = True
    End Function

    '出力
    Public Function JBC12FD07(ByVal pPATH As String,
                              ByVal pﾈﾝﾄﾞ As String,
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                              ) As Boolean
        ' Turns JBNWK columns 0 to OUTCNT into comma-separated lines, sorts them and writes them
        ' to pPATH. Afterwards it deletes the file when no rows were collected, or otherwise adds
        ' the row count to JISCNT.
        Dim rec As OdbcDataReader = Nothing
        Dim sql As String = ""
        ' Each array is reset to one empty element so it exists before the loop resizes it. When
        ' OUTCNT is -1 the loop does not run and these single empty entries become the only table
        ' row.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)
        Dim oWriter As StreamWriter
        Dim fileExistsFlag As Boolean = False

        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        JBC12FD07 = False
        ' Code page 932 is Shift_JIS, the encoding every line of the output file is written in.
        Dim oEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        '出力ファイルの設定
        oWriter = New StreamWriter(pPATH, False, oEncoding)
        ' The flag only becomes True once the writer exists, so the Finally never calls Close on
        ' an unassigned writer.
        fileExistsFlag = True
        Try
            'sort時Keyとなる変数へ退避
            For i As Integer = 0 To OUTCNT
                sql = ""
                ' The line begins with the composite key from index 3. The year, TCD and HCD at
                ' indexes 0 to 2 go only into the sort keys and are not written to the file.
                sql = sql & JBNWK(3, i)
                sql = sql & "," & JBNWK(4, i)
                sql = sql & "," & JBNWK(5, i)
                sql = sql & "," & JBNWK(6, i)
                sql = sql & "," & JBNWK(7, i)
                sql = sql & "," & JBNWK(8, i)
                sql = sql & "," & JBNWK(9, i)
                sql = sql & "," & JBNWK(10, i)
                sql = sql & "," & JBNWK(11, i)
                ' The last field comes from index 12, which none of the fetch methods in this
                ' class file fill.
                sql = sql & "," & JBNWK(12, i)

                ' These arrays are grown one element per column, so after the loop their length is
                ' OUTCNT + 1 and index i matches JBNWK column i.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' The year, padded TCD, padded HCD and composite key are kept separately, so the
                ' lines can be sorted on them without parsing the line text.
                keys1(i) = JBNWK(0, i)
                keys2(i) = JBNWK(1, i)
                keys3(i) = JBNWK(2, i)
                keys4(i) = JBNWK(3, i)

                ary(i) = sql
            Next

            ''Sort用データテーブルの設定
            Dim wTable As DataTable = New DataTable("wTable")
            ' The columns are added without a type, so they hold strings and the sort compares
            ' text. The zero-padding done by the fetchers is what makes that text order match
            ' numeric order.
            wTable.Columns.Add("DATA")
            wTable.Columns.Add("KEY1")
            wTable.Columns.Add("KEY2")
            wTable.Columns.Add("KEY3")
            wTable.Columns.Add("KEY4")
            ' Runs over ary.Length, which equals OUTCNT + 1 after the loop, or 1 when no rows were
            ' collected.
            For i As Integer = 0 To ary.Length - 1
                wTable.Rows.Add(ary(i), keys1(i), keys2(i), keys3(i), keys4(i))
            Next i
            wTable.AcceptChanges()

            'キーでソート
            Dim dv As DataView = New DataView(wTable)
            ' Sorts ascending by year and TCD, then HCD descending, for example 999 before 888
            ' before 001. The composite key breaks remaining ties, so codes 02 to 06 come out in
            ' order.
            dv.Sort = "KEY1 ASC,KEY2 ASC,KEY3 DESC,KEY4 ASC"
            For Each dr As DataRowView In dv
                ' Each line passes through CNM_CUT before it is written, and lines are written in
                ' the sorted view order.
                oWriter.WriteLine(CNM_CUT(dr("DATA")))
            Next

            ' Closing here flushes the file on success. The Finally block closes the writer again
            ' on every path.
            oWriter.Close()

        Catch ex As Exception
            Throw New Exception("JBC12FD07 " & ex.Message, ex)
        Finally
            ' Runs even when writing failed, so the file handle is released before the file is
            ' deleted or counted.
            If fileExistsFlag = True Then
                oWriter.Close()
            End If
            ' With no rows the file just created is deleted. Otherwise the row count, OUTCNT + 1,
            ' is added to JISCNT, and this happens even after an exception.
            If OUTCNT = -1 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If
            If rec IsNot Nothing Then
                rec.Dispose()
            End If
        End Try
        ' Like the fetchers, this method reports failure only by throwing, so a normal return is
        ' always True.
        JBC12FD07 = True
    End Function


End Class
