' Exports aggregate rows from JISY081公 and JISY092公 as comma-separated text lines in code page
' 932, with one method per output field code. Each method filters on the year text, the numeric
' prefecture code and HCD 999. It then builds a key from the row's four-digit year, the two-digit
' TCD, a fixed "9" and its field code, and follows it with the selected columns. J07013公FD01
' truncates pPATH and deletes it if no row was written, while the other methods append to the
' file, so running FD01 afterwards on the same path would discard their lines. Every method resets
' the shared OUTCNT, adds it to JISCNT and reports failure by throwing.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the HCD 999 rows of JISY081公 for one year and prefecture to pPATH as field code 17.
    ''' Each line is the key followed by eight Val-converted columns: J0161 to J0163 and J0165 to
    ''' J0169.
    ''' </summary>
    Public Function J07011公FD17(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader starts as Nothing so the Finally can tell whether one was obtained before
        ' disposing it.
        Dim mySR As OdbcDataReader = Nothing
        Dim SQLcom As String = ""
        ' Tracks whether the writer still needs closing; it is cleared right after the normal
        ' Close so the Finally does not close the writer twice.
        Dim sw_open As Boolean = False
        ' If this flag stays False, the Finally deletes an empty pPATH; this method sets it True
        ' before the Try, so an appended file is always kept.
        Dim sw_none As Boolean = False

        '結果ファイル（CSV）作成
        '================================================================================
        'ＳＱＬステートメント生成
        '================================================================================
        '１レコード目の取得
        SQLcom = "select "
        SQLcom = SQLcom + " tb1.NENDO As tb1_NENDO"
        SQLcom = SQLcom + ",tb1.TCD As tb1_TCD"
        SQLcom = SQLcom + ",tb1.J0161 As tb1_J0161"
        SQLcom = SQLcom + ",tb1.J0162 As tb1_J0162"
        SQLcom = SQLcom + ",tb1.J0163 As tb1_J0163"
        SQLcom = SQLcom + ",tb1.J0165 As tb1_J0165"
        SQLcom = SQLcom + ",tb1.J0166 As tb1_J0166"
        SQLcom = SQLcom + ",tb1.J0167 As tb1_J0167"
        SQLcom = SQLcom + ",tb1.J0168 As tb1_J0168"
        SQLcom = SQLcom + ",tb1.J0169 As tb1_J0169"
        SQLcom = SQLcom + " from JISY081公 As tb1 "
        ' Doubling single quotes keeps the year inside its literal; for example a'b becomes
        ' 'a''b'.
        SQLcom = SQLcom + "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'"
        ' Val reads the leading number of the prefecture text, so "07" filters on TCD=7, and text
        ' without leading digits filters on TCD=0.
        SQLcom = SQLcom + "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' Only the HCD 999 row of each year and prefecture is exported; the filter is a fixed
        ' literal.
        SQLcom = SQLcom + "   and   tb1.HCD=999 "

        '================================================================================
        'テキスト生成
        '================================================================================
        J07011公FD17 = False

        ' Lines are encoded with code page 932 (Shift_JIS), not UTF-8.
        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' ファイルを開く
        Dim sw As New System.IO.StreamWriter(pPATH, True, objEnc)
        ' The writer is opened in append mode before the Try, so a failure to open pPATH
        ' propagates without the method-name prefix and the Finally does not run.
        sw_open = True

        ' Because this is True, the Finally's delete branch can never run here, and OUTCNT is
        ' always added to JISCNT.
        sw_none = True

        Try
            Dim 出力文字列 As String = ""

            Dim 年度 As String = ""
            Dim 都道府県 As String = ""
            Dim 種別 As String = ""
            Dim 分野 As String = ""

            ' OUTCNT is shared state reset on each call. It counts the lines this call writes and
            ' is added to JISCNT in the Finally.
            OUTCNT = 0

            '================================================================================
            'レコードセット取得
            mySR = dbj.ExecuteSql2(SQLcom)

            'もし、データがあれば読み込む
            If mySR.HasRows Then
                ' Each row gives one line. NENDO must convert to a date, or CDate and
                ' DateTime.Parse throw into the Catch; its yyyy form starts the key. TCD follows
                ' through Val in "00" format, so 7 becomes "07", and then "9" and "17" are added.
                ' Each J column is then appended after a comma as the Double from Val in default
                ' form, so 12.5 stays "12.5" and non-numeric text becomes 0.
                Do While mySR.Read()
                    '==================================================
                    '项目数据生成
                    Dim 日付 As Date = CDate(mySR("tb1_NENDO"))
                    年度 = DateTime.Parse(mySR("tb1_NENDO")).ToString("yyyy")
                    都道府県 = Val(mySR("tb1_TCD")).ToString("00")
                    種別 = "9"
                    分野 = "17"
                    出力文字列 = ""
                    出力文字列 = 出力文字列 + 年度
                    出力文字列 = 出力文字列 + 都道府県
                    出力文字列 = 出力文字列 + 種別
                    出力文字列 = 出力文字列 + 分野

                    '項目数据生成
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0161"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0162"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0163"))

                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0165"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0166"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0167"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0168"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0169"))

                    ' What is written is CNM_CUT's result for the built text, not the text itself.
                    sw.WriteLine(CNM_CUT(出力文字列))           ' カット処理呼び出し
                    ' Counted only after WriteLine returns, so a row that fails during conversion
                    ' or writing is not counted.
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            '================================================================================
            ' ファイルを閉じる
            sw.Close()
            ' Cleared once the writer has closed normally, so the Finally skips a second Close.
            sw_open = False
            ' Leaving the Try by GoTo still runs the Finally before the label is reached.
            GoTo J07011公FD17_1200

        Catch ex As Exception
            ' The new message starts with the method name and keeps the original as
            ' InnerException. The Finally still runs, so the writer is closed and any partial
            ' count is added to JISCNT.
            Throw New Exception("J07011公FD17 " + ex.Message, ex)
        Finally
            ' True here only when an exception left the Try before the normal Close.
            If sw_open = True Then
                sw.Close()
            End If
            ' With sw_none True in this method, this condition is always False and control goes to
            ' the Else branch.
            If sw_none = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' On failure, this adds the lines written before the exception.
                JISCNT = JISCNT + OUTCNT
            End If
            ' Still Nothing if the exception came before ExecuteSql2 returned.
            If Not mySR Is Nothing Then
                mySR.Dispose()
            End If
        End Try

J07011公FD17_1200:
        ' Reached only by the normal path, so a normal return is always True; failures leave
        ' through the Catch's throw and never return False.
        J07011公FD17 = True

        Exit Function

    End Function


    ''' <summary>
    ''' Same flow as J07011公FD17, reading J0171 to J0173 and J0175 to J0179 from JISY081公 and
    ''' tagging the key with field code 18.
    ''' </summary>
    Public Function J07011公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim mySR As OdbcDataReader = Nothing
        Dim SQLcom As String = ""
        Dim sw_open As Boolean = False
        Dim sw_none As Boolean = False

        '結果ファイル（CSV）作成
        '================================================================================
        'ＳＱＬステートメント生成
        '================================================================================
        '１レコード目の取得
        SQLcom = "select "
        SQLcom = SQLcom + " tb1.NENDO As tb1_NENDO"
        SQLcom = SQLcom + ",tb1.TCD As tb1_TCD"
        SQLcom = SQLcom + ",tb1.J0171 As tb1_J0171"
        SQLcom = SQLcom + ",tb1.J0172 As tb1_J0172"
        SQLcom = SQLcom + ",tb1.J0173 As tb1_J0173"
        SQLcom = SQLcom + ",tb1.J0175 As tb1_J0175"
        SQLcom = SQLcom + ",tb1.J0176 As tb1_J0176"
        SQLcom = SQLcom + ",tb1.J0177 As tb1_J0177"
        SQLcom = SQLcom + ",tb1.J0178 As tb1_J0178"
        SQLcom = SQLcom + ",tb1.J0179 As tb1_J0179"
        SQLcom = SQLcom + " from JISY081公 As tb1 "
        ' Quotes are doubled as in the field-17 query; the same year, TCD and HCD 999 filter
        ' applies.
        SQLcom = SQLcom + "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'"
        SQLcom = SQLcom + "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLcom = SQLcom + "   and   tb1.HCD=999 "

        '================================================================================
        'テキスト生成
        '================================================================================
        J07011公FD18 = False

        ' Same code page 932 output as the other methods.
        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' ファイルを開く
        Dim sw As New System.IO.StreamWriter(pPATH, True, objEnc)
        ' As in field 17, the writer is opened in append mode outside the Try, so an open failure
        ' is not wrapped.
        sw_open = True

        ' Keeps the file from deletion even when this call adds no lines.
        sw_none = True

        Try
            Dim 出力文字列 As String = ""

            Dim 年度 As String = ""
            Dim 都道府県 As String = ""
            Dim 種別 As String = ""
            Dim 分野 As String = ""

            ' Resets the shared counter that the Finally adds to JISCNT.
            OUTCNT = 0

            '================================================================================
            'レコードセット取得
            mySR = dbj.ExecuteSql2(SQLcom)

            'もし、データがあれば読み込む
            If mySR.HasRows Then
                ' Builds the key as in field 17 but with "18", followed by eight Val-converted
                ' columns; a TCD of 13 gives year + "13" + "9" + "18".
                Do While mySR.Read()
                    '==================================================
                    '项目数据生成
                    Dim 日付 As Date = CDate(mySR("tb1_NENDO"))
                    年度 = DateTime.Parse(mySR("tb1_NENDO")).ToString("yyyy")
                    都道府県 = Val(mySR("tb1_TCD")).ToString("00")
                    種別 = "9"
                    分野 = "18"
                    出力文字列 = ""
                    出力文字列 = 出力文字列 + 年度
                    出力文字列 = 出力文字列 + 都道府県
                    出力文字列 = 出力文字列 + 種別
                    出力文字列 = 出力文字列 + 分野

                    '項目数据生成
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0171"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0172"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0173"))

                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0175"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0176"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0177"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0178"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0179"))

                    ' CNM_CUT's result is the text written for the row.
                    sw.WriteLine(CNM_CUT(出力文字列))           ' カット処理呼び出し
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            '================================================================================
            ' ファイルを閉じる
            sw.Close()
            ' Prevents the Finally from closing the writer a second time.
            sw_open = False
            GoTo J07011公FD18_1200

        Catch ex As Exception
            ' Prefixes the method name; the Finally still closes the writer and adds the partial
            ' count.
            Throw New Exception("J07011公FD18 " + ex.Message, ex)
        Finally
            If sw_open = True Then
                sw.Close()
            End If
            ' Always False here because sw_none was set True, so JISCNT always receives OUTCNT.
            If sw_none = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' Disposes the reader only if ExecuteSql2 returned one.
            If Not mySR Is Nothing Then
                mySR.Dispose()
            End If
        End Try

J07011公FD18_1200:
        ' Normal completion always returns True.
        J07011公FD18 = True

        Exit Function

    End Function


    ''' <summary>
    ''' Same flow as the field-17 method, but it writes only two Val-converted columns, J0181 and
    ''' J0182, from JISY081公 under field code 19.
    ''' </summary>
    Public Function J07011公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim mySR As OdbcDataReader = Nothing
        Dim SQLcom As String = ""
        Dim sw_open As Boolean = False
        Dim sw_none As Boolean = False

        '結果ファイル（CSV）作成
        '================================================================================
        'ＳＱＬステートメント生成
        '================================================================================
        '１レコード目の取得
        SQLcom = "select "
        SQLcom = SQLcom + " tb1.NENDO As tb1_NENDO"
        SQLcom = SQLcom + ",tb1.TCD As tb1_TCD"
        ' Only these two J columns are selected alongside the key columns.
        SQLcom = SQLcom + ",tb1.J0181 As tb1_J0181"
        SQLcom = SQLcom + ",tb1.J0182 As tb1_J0182"
        SQLcom = SQLcom + " from JISY081公 As tb1 "
        ' The same year, prefecture and HCD 999 filter as the other JISY081公 exports.
        SQLcom = SQLcom + "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'"
        SQLcom = SQLcom + "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLcom = SQLcom + "   and   tb1.HCD=999 "

        '================================================================================
        'テキスト生成
        '================================================================================
        J07011公FD19 = False

        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' ファイルを開く
        Dim sw As New System.IO.StreamWriter(pPATH, True, objEnc)
        sw_open = True

        ' Set before the Try, so this file is never deleted by the Finally.
        sw_none = True

        Try
            Dim 出力文字列 As String = ""

            Dim 年度 As String = ""
            Dim 都道府県 As String = ""
            Dim 種別 As String = ""
            Dim 分野 As String = ""

            ' Restarts the shared line count for this call.
            OUTCNT = 0

            '================================================================================
            'レコードセット取得
            mySR = dbj.ExecuteSql2(SQLcom)

            'もし、データがあれば読み込む
            If mySR.HasRows Then
                ' For example, if J0181 reads 3 and J0182 reads 0, the line is the key, year + TCD
                ' + "9" + "19", followed by ",3,0".
                Do While mySR.Read()
                    '==================================================
                    '项目数据生成
                    Dim 日付 As Date = CDate(mySR("tb1_NENDO"))
                    年度 = DateTime.Parse(mySR("tb1_NENDO")).ToString("yyyy")
                    都道府県 = Val(mySR("tb1_TCD")).ToString("00")
                    種別 = "9"
                    分野 = "19"
                    出力文字列 = ""
                    出力文字列 = 出力文字列 + 年度
                    出力文字列 = 出力文字列 + 都道府県
                    出力文字列 = 出力文字列 + 種別
                    出力文字列 = 出力文字列 + 分野

                    '項目数据生成
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0181"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0182"))

                    ' Writes CNM_CUT's result for the built line.
                    sw.WriteLine(CNM_CUT(出力文字列))           ' カット処理呼び出し
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            '================================================================================
            ' ファイルを閉じる
            sw.Close()
            ' Cleared so the Finally does not close again.
            sw_open = False
            GoTo J07011公FD19_1200

        Catch ex As Exception
            ' Wraps the error with the method name; the Finally still runs.
            Throw New Exception("J07011公FD19 " + ex.Message, ex)
        Finally
            If sw_open = True Then
                sw.Close()
            End If
            ' Always False here, so the count always goes to JISCNT.
            If sw_none = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' Releases the reader whenever one was obtained.
            If Not mySR Is Nothing Then
                mySR.Dispose()
            End If
        End Try

J07011公FD19_1200:
        ' A normal return is always True.
        J07011公FD19 = True

        Exit Function

    End Function

    ''' <summary>
    ''' Writes field code 20 from JISY081公. J0191 and J0192 pass through Val, but J0193 is appended
    ''' as the reader returns it.
    ''' </summary>
    Public Function J07011公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim mySR As OdbcDataReader = Nothing
        Dim SQLcom As String = ""
        Dim sw_open As Boolean = False
        Dim sw_none As Boolean = False

        '結果ファイル（CSV）作成
        '================================================================================
        'ＳＱＬステートメント生成
        '================================================================================
        '１レコード目の取得
        SQLcom = "select "
        SQLcom = SQLcom + " tb1.NENDO As tb1_NENDO"
        SQLcom = SQLcom + ",tb1.TCD As tb1_TCD"
        SQLcom = SQLcom + ",tb1.J0191 As tb1_J0191"
        SQLcom = SQLcom + ",tb1.J0192 As tb1_J0192"
        ' J0193 is selected like the others but is formatted differently in the loop.
        SQLcom = SQLcom + ",tb1.J0193 As tb1_J0193"
        SQLcom = SQLcom + " from JISY081公 As tb1 "
        ' The same escaped year, numeric TCD and HCD 999 filter.
        SQLcom = SQLcom + "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'"
        SQLcom = SQLcom + "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLcom = SQLcom + "   and   tb1.HCD=999 "

        '================================================================================
        'テキスト生成
        '================================================================================
        J07011公FD20 = False

        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' ファイルを開く
        Dim sw As New System.IO.StreamWriter(pPATH, True, objEnc)
        ' The writer is already open in append mode in code page 932 before the Try.
        sw_open = True

        ' Keeps the file from the Finally's delete branch.
        sw_none = True

        Try
            Dim 出力文字列 As String = ""

            Dim 年度 As String = ""
            Dim 都道府県 As String = ""
            Dim 種別 As String = ""
            Dim 分野 As String = ""

            ' The shared counter is reset before the query runs.
            OUTCNT = 0

            '================================================================================
            'レコードセット取得
            mySR = dbj.ExecuteSql2(SQLcom)

            'もし、データがあれば読み込む
            If mySR.HasRows Then
                ' Builds the key with "20". J0193 is concatenated without Val, so its text is kept
                ' as it is rather than reduced to a number or to 0.
                Do While mySR.Read()
                    '==================================================
                    '项目数据生成
                    Dim 日付 As Date = CDate(mySR("tb1_NENDO"))
                    年度 = DateTime.Parse(mySR("tb1_NENDO")).ToString("yyyy")
                    都道府県 = Val(mySR("tb1_TCD")).ToString("00")
                    種別 = "9"
                    分野 = "20"
                    出力文字列 = ""
                    出力文字列 = 出力文字列 + 年度
                    出力文字列 = 出力文字列 + 都道府県
                    出力文字列 = 出力文字列 + 種別
                    出力文字列 = 出力文字列 + 分野

                    '項目数据生成
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0191"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0192"))

                    出力文字列 = 出力文字列 + "," & mySR("tb1_J0193")

                    ' Writes the line returned by CNM_CUT.
                    sw.WriteLine(CNM_CUT(出力文字列))           ' カット処理呼び出し
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            '================================================================================
            ' ファイルを閉じる
            sw.Close()
            ' Cleared to avoid a second Close in the Finally.
            sw_open = False
            GoTo J07011公FD20_1200

        Catch ex As Exception
            ' Adds the method-name prefix; the original exception stays as InnerException.
            Throw New Exception("J07011公FD20 " + ex.Message, ex)
        Finally
            If sw_open = True Then
                sw.Close()
            End If
            ' Never True here, because sw_none is True; OUTCNT is always added.
            If sw_none = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' Disposes the reader if ExecuteSql2 returned one.
            If Not mySR Is Nothing Then
                mySR.Dispose()
            End If
        End Try

J07011公FD20_1200:
        ' Normal completion always returns True.
        J07011公FD20 = True

        Exit Function

    End Function

    ''' <summary>
    ''' Writes field code 01 from JISY092公, one column per row, to a fresh pPATH. Unlike the other
    ''' methods, it truncates the file and deletes it again if no row was written.
    ''' </summary>
    Public Function J07013公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim mySR As OdbcDataReader = Nothing
        Dim SQLcom As String = ""
        Dim sw_open As Boolean = False
        Dim sw_none As Boolean = False

        '結果ファイル（CSV）作成
        '================================================================================
        'ＳＱＬステートメント生成
        '================================================================================
        '１レコード目の取得
        SQLcom = "select "
        SQLcom = SQLcom + " tb1.NENDO As tb1_NENDO"
        SQLcom = SQLcom + ",tb1.TCD As tb1_TCD"
        ' J0001 is the only data column and is formatted as a decimal in the loop.
        SQLcom = SQLcom + ",tb1.J0001 As tb1_J0001"
        ' Reads JISY092公, unlike the field 17 to 20 methods.
        SQLcom = SQLcom + " from JISY092公 As tb1 "
        SQLcom = SQLcom + "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'"
        SQLcom = SQLcom + "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLcom = SQLcom + "   and   tb1.HCD=999 "

        '================================================================================
        'テキスト生成
        '================================================================================
        J07013公FD01 = False

        ' Output uses code page 932 like the other methods.
        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' ファイルを開く
        Dim sw As New System.IO.StreamWriter(pPATH, False, objEnc)
        ' The writer was opened with append False, so any existing file at pPATH is emptied.
        ' sw_none is not set True afterwards, which enables the Finally's delete.
        sw_open = True

        Try
            Dim 出力文字列 As String = ""

            Dim 年度 As String = ""
            Dim 都道府県 As String = ""
            Dim 種別 As String = ""
            Dim 分野 As String = ""

            ' The shared counter decides below whether the file is kept.
            OUTCNT = 0

            '================================================================================
            'レコードセット取得
            mySR = dbj.ExecuteSql2(SQLcom)

            'もし、データがあれば読み込む
            If mySR.HasRows Then
                ' Builds the key with "01". J0001 goes through Decimal.Parse and is formatted with
                ' eight decimals, so 1.5 becomes "1.50000000"; a value that does not parse throws
                ' into the Catch.
                Do While mySR.Read()
                    '==================================================
                    '项目数据生成
                    Dim 日付 As Date = CDate(mySR("tb1_NENDO"))
                    年度 = DateTime.Parse(mySR("tb1_NENDO")).ToString("yyyy")
                    都道府県 = Val(mySR("tb1_TCD")).ToString("00")
                    種別 = "9"
                    分野 = "01"
                    出力文字列 = ""
                    出力文字列 = 出力文字列 + 年度
                    出力文字列 = 出力文字列 + 都道府県
                    出力文字列 = 出力文字列 + 種別
                    出力文字列 = 出力文字列 + 分野

                    '項目数据生成
                    出力文字列 = 出力文字列 + "," + Decimal.Parse(mySR("tb1_J0001")).ToString("0.00000000")
                    ' Writes CNM_CUT's result for the line.
                    sw.WriteLine(CNM_CUT(出力文字列))           ' カット処理呼び出し
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            '================================================================================
            ' ファイルを閉じる
            sw.Close()
            ' Cleared so the Finally does not close again.
            sw_open = False
            GoTo J07013公FD01_1200

        Catch ex As Exception
            ' The Finally runs before this propagates. Because OUTCNT is above zero once any row
            ' has been written, a partly written file is kept.
            Throw New Exception("J07013公FD01 " + ex.Message, ex)
        Finally
            If sw_open = True Then
                sw.Close()
            End If
            ' With sw_none False, a call that writes no rows leaves no file. For example, HasRows
            ' False gives OUTCNT 0, and the file created by the writer is deleted.
            If sw_none = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' When the file is deleted, nothing is added, and OUTCNT was 0 in that case
                ' anyway.
                JISCNT = JISCNT + OUTCNT
            End If
            ' Disposes the reader if it was obtained.
            If Not mySR Is Nothing Then
                mySR.Dispose()
            End If
        End Try

J07013公FD01_1200:
        ' Normal completion always returns True, even when the empty file was just deleted.
        J07013公FD01 = True

        Exit Function

    End Function

    ''' <summary>
    ''' Same flow as the field-17 method, but it reads J0011 to J0013 and J0015 to J0019 from
    ''' JISY092公 and tags the key with field code 02, appending to pPATH.
    ''' </summary>
    Public Function J07013公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim mySR As OdbcDataReader = Nothing
        Dim SQLcom As String = ""
        Dim sw_open As Boolean = False
        Dim sw_none As Boolean = False

        '結果ファイル（CSV）作成
        '================================================================================
        'ＳＱＬステートメント生成
        '================================================================================
        '１レコード目の取得
        SQLcom = "select "
        SQLcom = SQLcom + " tb1.NENDO As tb1_NENDO"
        SQLcom = SQLcom + ",tb1.TCD As tb1_TCD"
        SQLcom = SQLcom + ",tb1.J0011 As tb1_J0011"
        SQLcom = SQLcom + ",tb1.J0012 As tb1_J0012"
        SQLcom = SQLcom + ",tb1.J0013 As tb1_J0013"
        SQLcom = SQLcom + ",tb1.J0015 As tb1_J0015"
        SQLcom = SQLcom + ",tb1.J0016 As tb1_J0016"
        SQLcom = SQLcom + ",tb1.J0017 As tb1_J0017"
        SQLcom = SQLcom + ",tb1.J0018 As tb1_J0018"
        SQLcom = SQLcom + ",tb1.J0019 As tb1_J0019"
        ' Same table as field 01, filtered on the same year, TCD and HCD 999.
        SQLcom = SQLcom + " from JISY092公 As tb1 "
        SQLcom = SQLcom + "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'"
        SQLcom = SQLcom + "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLcom = SQLcom + "   and   tb1.HCD=999 "

        '================================================================================
        'テキスト生成
        '================================================================================
        J07013公FD02 = False

        ' Code page 932 output.
        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' ファイルを開く
        Dim sw As New System.IO.StreamWriter(pPATH, True, objEnc)
        ' This writer is opened in append mode, so lines follow any existing content, such as a
        ' field-01 line written earlier to the same path.
        sw_open = True

        ' Setting this True keeps pPATH even when no rows are found, unlike field 01.
        sw_none = True

        Try
            Dim 出力文字列 As String = ""

            Dim 年度 As String = ""
            Dim 都道府県 As String = ""
            Dim 種別 As String = ""
            Dim 分野 As String = ""

            ' Resets the shared counter for this call.
            OUTCNT = 0

            '================================================================================
            'レコードセット取得
            mySR = dbj.ExecuteSql2(SQLcom)

            'もし、データがあれば読み込む
            If mySR.HasRows Then
                ' Builds the key with "02" and eight Val-converted columns; non-numeric text in a
                ' column is written as 0.
                Do While mySR.Read()
                    '==================================================
                    '项目数据生成
                    Dim 日付 As Date = CDate(mySR("tb1_NENDO"))
                    年度 = DateTime.Parse(mySR("tb1_NENDO")).ToString("yyyy")
                    都道府県 = Val(mySR("tb1_TCD")).ToString("00")
                    種別 = "9"
                    分野 = "02"
                    出力文字列 = ""
                    出力文字列 = 出力文字列 + 年度
                    出力文字列 = 出力文字列 + 都道府県
                    出力文字列 = 出力文字列 + 種別
                    出力文字列 = 出力文字列 + 分野

                    '項目数据生成
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0011"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0012"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0013"))

                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0015"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0016"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0017"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0018"))
                    出力文字列 = 出力文字列 + "," & Val(mySR("tb1_J0019"))

                    ' Writes CNM_CUT's result for the line.
                    sw.WriteLine(CNM_CUT(出力文字列))           ' カット処理呼び出し
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            '================================================================================
            ' ファイルを閉じる
            sw.Close()
            ' Cleared so the Finally skips closing.
            sw_open = False
            GoTo J07013公FD02_1200

        Catch ex As Exception
            ' Wraps the error with the method name; the partial count still reaches JISCNT.
            Throw New Exception("J07013公FD02 " + ex.Message, ex)
        Finally
            If sw_open = True Then
                sw.Close()
            End If
            ' Always False here, because sw_none is True.
            If sw_none = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' Disposes the reader when one exists.
            If Not mySR Is Nothing Then
                mySR.Dispose()
            End If
        End Try

J07013公FD02_1200:
        ' A normal return is always True.
        J07013公FD02 = True

        Exit Function

    End Function

End Class
