' Exports rows from six summary tables into comma-separated text files encoded with code page 932
' (Shift_JIS), one line per row. Each query filters by a year string and a numeric code and sorts
' by year, code and serial. The methods come in pairs: each FD01 method creates or overwrites the
' file at pPATH and deletes it again when it wrote no rows, while its FD02 partner opens the path
' in append mode and never deletes it; when both get the same path, FD01 must run first or it
' truncates FD02's rows. All methods share the class fields OUTCNT, reset per call to the lines
' just written, and JISCNT, which accumulates those counts across calls whenever the file is kept.
' Failures surface as exceptions prefixed with the method name, and the Boolean result is True
' whenever a method returns normally.
Partial Public Class FPDCLASSjH30


#Region "JB54FD01 表頭集計(事業主)"
    'JB54FD01 表頭集計(事業主)
    Public Function JB54FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' This False is overwritten by the True at the end on every normal exit, so callers learn
        ' of failure only through an exception, never through a False result.
        JB54FD01 = False

        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim WS_SQL As String = ""       'SQL

        Dim WS_OUT As String = ""       'データ出力ワーク
        Dim FILE_OUT As Boolean = False 'ファイルオープンフラグ
        ' FILE_DEL stays False in this method, which lets the Finally block delete the output file
        ' when no line was written; the FD02 methods set it True to keep their file.
        Dim FILE_DEL As Boolean = False 'ファイル削除フラグ

        'SELECT句の設定

        WS_SQL = "select "
        'テーブル項目
        WS_SQL &= " tb1.NENDO As tb1_NENDO"  '年度
        ' The tb1_ aliases are the names the reader is indexed by in the loop, so changing an
        ' alias means changing every matching dr(...) lookup too.
        WS_SQL &= ",tb1.TCD As tb1_TCD"    '調査区分
        WS_SQL &= ",tb1.JB0002 As tb1_JB0002"  '1、一連番号
        WS_SQL &= ",tb1.JB0010 As tb1_JB0010"  '2、品名
        WS_SQL &= ",tb1.JB0011 As tb1_JB0011"  '3、計_総数戸数
        WS_SQL &= ",tb1.JB0012 As tb1_JB0012"  '4、計_所管戸数
        WS_SQL &= ",tb1.JB0013 As tb1_JB0013"  '5、うちブロック_戸数
        WS_SQL &= ",tb1.JB0014 As tb1_JB0014"  '6、全道_戸数
        'FROM句(SQL表現なら、Inner Join(内部結合名)に相当)
        WS_SQL &= " from JB05041 As tb1 "
        'WHERE句(結合条件)の設定
        WS_SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        'ORDER BY
        WS_SQL &= " ORDER BY NENDO ASC , TCD ASC , JB0002 ASC "

        ' The query filters NENDO as a quoted literal with single quotes doubled, and TCD as the
        ' number Val returns, so a code "7" matches TCD=7 and non-numeric text becomes 0; the
        ' ORDER BY fixes the order of lines in the file.
        JB54FD01 = False

        'UPGRADE_WARNING: オブジェクト System.Text.Encoding の新しい既定のプロパティにより、コードの動作が変わっている可能性があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append False truncates any existing file at pPATH. The writer is created before the Try,
        ' so an error here propagates without the method-name prefix and the Finally block does
        ' not run.
        Dim sw As New System.IO.StreamWriter(pPATH, False, enc)
        ' FILE_OUT marks the writer as still open so the Finally block closes it if the Try exits
        ' early; it is cleared right after the normal Close.
        FILE_OUT = True
        Try
            'レコードカウンタ
            OUTCNT = 0
            'データリーダーオブジェクト
            'UPGRADE_WARNING: オブジェクト dbj.ExecuteSql2 の既定のプロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
            dr = dbj.ExecuteSql2(WS_SQL)
            ' The Do Until loop keeps calling Read until it returns False, so each selected row
            ' produces exactly one output line.
            If dr.HasRows Then
                '読込データが存在する場合
                Do Until dr.Read <> True
                    Dim WW_NENDO As Date = dr("tb1_NENDO")
                    Dim WW_YY As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim WW_tb1_TCD As String = Val(dr("tb1_TCD")).ToString("00")

                    Dim WW_tb1_JB0002 As String = dr("tb1_JB0002")

                    ' Each line starts with a fixed-width key: the four-digit year taken from
                    ' NENDO via Date.Parse, TCD padded to two digits and JB0002 padded to three.
                    ' For example, TCD 7 and JB0002 12 give the year followed by "07012". NENDO
                    ' must therefore parse as a date.
                    WS_OUT = ""
                    'データレイアウト
                    WS_OUT &= Date.Parse(dr("tb1_NENDO")).ToString("yyyy") & Val(dr("tb1_TCD")).ToString("00") & Val(dr("tb1_JB0002")).ToString("000")
                    'テーブル項目の値
                    If IsDBNull(dr("tb1_JB0010")) = False Then
                        ' The name is wrapped in double quotes only when it is neither DBNull nor
                        ' empty; both of those cases write a bare comma, so every line keeps the
                        ' same number of fields.
                        If dr("tb1_JB0010") <> "" Then
                            WS_OUT &= ",""" & dr("tb1_JB0010") & """"
                        Else
                            WS_OUT &= ","
                        End If
                    Else
                        WS_OUT &= ","
                    End If
                    ' The four counts go through Val and are written unquoted; numeric text such
                    ' as "12" becomes 12, and an empty string becomes 0.
                    WS_OUT &= "," & Val(dr("tb1_JB0011"))        '3、計_総数戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0012"))        '4、計_所管戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0013"))        '5、うちブロック_戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0014"))        '6、全道_戸数

                    ' Each line passes through CNM_CUT before it is written. OUTCNT counts the
                    ' written lines for the check in the Finally block.
                    sw.WriteLine(CNM_CUT(WS_OUT))
                    OUTCNT += 1
                Loop
            End If
            ' This is the normal close. Clearing FILE_OUT afterwards stops the Finally block from
            ' closing the writer a second time.
            sw.Close()
            FILE_OUT = False
        Catch WW_exc As Exception
            ' Prepends the method name to the message and keeps the original exception as
            ' InnerException; the Finally block still runs before this exception leaves the
            ' method.
            Throw New Exception("JB54FD01 " & WW_exc.Message, WW_exc)
        Finally
            If FILE_OUT = True Then
                sw.Close()
            End If
            ' With FILE_DEL False and no lines written, the empty file the writer created is
            ' removed; otherwise OUTCNT is added to JISCNT. This also runs after an exception, so
            ' a failure before the first row removes the file, and a failure mid-loop keeps the
            ' lines already written and counts them.
            If FILE_DEL = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            ' The reader is disposed only if ExecuteSql2 returned one; it stays Nothing when the
            ' query call itself threw.
            If dr Is Nothing Then
            Else
                '使用終了しているOdbcDataReaderクラスのDisposeを呼出し
                dr.Dispose()
            End If
        End Try

        ' Reached only when the Try block finished without an exception.
        JB54FD01 = True
        Exit Function

    End Function
#End Region


#Region "JB54FD02 表頭集計(事業主)"
    'JB54FD02 表頭集計(事業主)
    Public Function JB54FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' As in JB54FD01, the result always ends as True on a normal return.
        JB54FD02 = False

        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim WS_SQL As String = ""       'SQL

        Dim WS_OUT As String = ""       'データ出力ワーク
        Dim FILE_OUT As Boolean = False 'ファイルオープンフラグ
        Dim FILE_DEL As Boolean = False 'ファイル削除フラグ

        'SELECT句の設定

        WS_SQL = "select "
        'テーブル項目
        WS_SQL &= " tb1.NENDO As tb1_NENDO"  '年度
        WS_SQL &= ",tb1.TCD As tb1_TCD"    '調査区分
        ' HCD takes the place of JB0002 as the key's serial, and JB0911 to JB0914 supply the four
        ' counts; no name column is selected from this table.
        WS_SQL &= ",tb1.HCD As tb1_HCD"  '1、一連番号
        WS_SQL &= ",tb1.JB0911 As tb1_JB0911"  '2、品名
        WS_SQL &= ",tb1.JB0912 As tb1_JB0912"  '3、計_総数戸数
        WS_SQL &= ",tb1.JB0913 As tb1_JB0913"  '4、計_所管戸数
        WS_SQL &= ",tb1.JB0914 As tb1_JB0914"  '5、うちブロック_戸数
        'FROM句(SQL表現なら、Inner Join(内部結合名)に相当)
        WS_SQL &= " from JB05042 As tb1 "
        'WHERE句(結合条件)の設定
        WS_SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        'ORDER BY
        WS_SQL &= " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

        ' The query reads JB05042 with the same year and code filter as JB54FD01 and is ordered by
        ' HCD instead of JB0002.
        JB54FD02 = False

        'UPGRADE_WARNING: オブジェクト System.Text.Encoding の新しい既定のプロパティにより、コードの動作が変わっている可能性があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append True adds lines after whatever pPATH already holds, such as JB54FD01's output,
        ' and creates the file if JB54FD01 deleted it or never ran.
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)
        FILE_OUT = True
        ' FILE_DEL True makes the Finally block skip the delete, so the file is kept even when
        ' this method writes nothing, and JISCNT always gains OUTCNT, which may be 0.
        FILE_DEL = True
        Try
            'レコードカウンタ
            OUTCNT = 0
            'データリーダーオブジェクト
            'UPGRADE_WARNING: オブジェクト dbj.ExecuteSql2 の既定のプロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
            dr = dbj.ExecuteSql2(WS_SQL)
            ' Same read loop as JB54FD01: one output line per row until Read returns False.
            If dr.HasRows Then
                '読込データが存在する場合
                Do Until dr.Read <> True
                    Dim WW_NENDO As Date = dr("tb1_NENDO")
                    Dim WW_YY As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim WW_tb1_TCD As String = Val(dr("tb1_TCD")).ToString("00")


                    ' The key is the year, TCD padded to two digits and HCD padded to three. For
                    ' example, TCD 1 and HCD 5 give the year followed by "01005".
                    WS_OUT = ""
                    'データレイアウト
                    WS_OUT &= Date.Parse(dr("tb1_NENDO")).ToString("yyyy") & Val(dr("tb1_TCD")).ToString("00") & Val(dr("tb1_HCD")).ToString("000")
                    'テーブル項目の値
                    WS_OUT &= "," & vbNullString        '2、品名
                    ' The name field is left empty, because appending vbNullString adds nothing
                    ' after the comma. This keeps these lines in the same layout as JB54FD01's,
                    ' with the four counts following.
                    WS_OUT &= "," & Val(dr("tb1_JB0911"))        '3、計_総数戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0912"))        '4、計_所管戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0913"))        '5、うちブロック_戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0914"))        '6、全道_戸数

                    ' Lines pass through CNM_CUT like the FD01 output, and OUTCNT counts them for
                    ' JISCNT.
                    sw.WriteLine(CNM_CUT(WS_OUT))
                    OUTCNT += 1
                Loop
            End If
            ' Normal close; FILE_OUT is cleared so the Finally block does not close the writer
            ' again.
            sw.Close()
            FILE_OUT = False
        Catch WW_exc As Exception
            ' Failures are rethrown with "JB54FD02 " prepended, keeping the original as
            ' InnerException.
            Throw New Exception("JB54FD02 " & WW_exc.Message, WW_exc)
        Finally
            If FILE_OUT = True Then
                sw.Close()
            End If
            ' Because FILE_DEL is True, this branch never deletes here, and the Else always adds
            ' OUTCNT to JISCNT.
            If FILE_DEL = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            ' Disposes the reader only when the query returned one.
            If dr Is Nothing Then
            Else
                '使用終了しているOdbcDataReaderクラスのDisposeを呼出し
                dr.Dispose()
            End If
        End Try

        ' Reached only when the Try block completed without an exception.
        JB54FD02 = True
        Exit Function

    End Function
#End Region

#Region "JB55FD01 表頭集計(任意脂 )"
    'JB55FD01 表頭集計(任意脂 )
    Public Function JB55FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow as JB54FD01 but reading JB05051; the result is always True on a normal return.
        JB55FD01 = False

        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim WS_SQL As String = ""       'SQL

        Dim WS_OUT As String = ""       'データ出力ワーク
        Dim FILE_OUT As Boolean = False 'ファイルオープンフラグ
        ' FILE_DEL stays False, so an empty result deletes the file this method created.
        Dim FILE_DEL As Boolean = False 'ファイル削除フラグ

        'SELECT句の設定

        WS_SQL = "select "
        'テーブル項目
        WS_SQL &= " tb1.NENDO As tb1_NENDO"  '年度
        WS_SQL &= ",tb1.TCD As tb1_TCD"    '調査区分
        WS_SQL &= ",tb1.JB0002 As tb1_JB0002"  '1、一連番号
        ' The selected columns and aliases match JB54FD01's, so the loop below uses the same field
        ' names and layout.
        WS_SQL &= ",tb1.JB0010 As tb1_JB0010"  '2、品名
        WS_SQL &= ",tb1.JB0011 As tb1_JB0011"  '3、計_総数戸数
        WS_SQL &= ",tb1.JB0012 As tb1_JB0012"  '4、計_所管戸数
        WS_SQL &= ",tb1.JB0013 As tb1_JB0013"  '5、うちブロック_戸数
        WS_SQL &= ",tb1.JB0014 As tb1_JB0014"  '6、全道_戸数
        'FROM句(SQL表現なら、Inner Join(内部結合名)に相当)
        WS_SQL &= " from JB05051 As tb1 "
        'WHERE句(結合条件)の設定
        WS_SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        'ORDER BY
        WS_SQL &= " ORDER BY NENDO ASC , TCD ASC , JB0002 ASC "

        ' The query filters JB05051 on the quoted year and on Val of the code, and sorts by year,
        ' code and JB0002.
        JB55FD01 = False

        'UPGRADE_WARNING: オブジェクト System.Text.Encoding の新しい既定のプロパティにより、コードの動作が変わっている可能性があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opens pPATH for overwrite in code page 932. An exception here escapes unwrapped, because
        ' the Try has not started yet.
        Dim sw As New System.IO.StreamWriter(pPATH, False, enc)
        FILE_OUT = True
        Try
            'レコードカウンタ
            OUTCNT = 0
            'データリーダーオブジェクト
            'UPGRADE_WARNING: オブジェクト dbj.ExecuteSql2 の既定のプロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
            dr = dbj.ExecuteSql2(WS_SQL)
            If dr.HasRows Then
                '読込データが存在する場合
                Do Until dr.Read <> True
                    Dim WW_NENDO As Date = dr("tb1_NENDO")
                    Dim WW_YY As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim WW_tb1_TCD As String = Val(dr("tb1_TCD")).ToString("00")

                    Dim WW_tb1_JB0002 As String = dr("tb1_JB0002")

                    WS_OUT = ""
                    'データレイアウト
                    WS_OUT &= Date.Parse(dr("tb1_NENDO")).ToString("yyyy") & Val(dr("tb1_TCD")).ToString("00") & Val(dr("tb1_JB0002")).ToString("000")
                    'テーブル項目の値
                    If IsDBNull(dr("tb1_JB0010")) = False Then
                        If dr("tb1_JB0010") <> "" Then
                            WS_OUT &= ",""" & dr("tb1_JB0010") & """"
                        Else
                            WS_OUT &= ","
                        End If
                    Else
                        WS_OUT &= ","
                    End If
                    WS_OUT &= "," & Val(dr("tb1_JB0011"))        '3、計_総数戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0012"))        '4、計_所管戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0013"))        '5、うちブロック_戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0014"))        '6、全道_戸数

                    ' The line is passed through CNM_CUT, written and counted in OUTCNT.
                    sw.WriteLine(CNM_CUT(WS_OUT))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            FILE_OUT = False
        Catch WW_exc As Exception
            ' Prepends "JB55FD01 " to the message before rethrowing.
            Throw New Exception("JB55FD01 " & WW_exc.Message, WW_exc)
        Finally
            If FILE_OUT = True Then
                sw.Close()
            End If
            ' Zero lines removes the file; any lines add OUTCNT to JISCNT, including after a
            ' mid-loop failure.
            If FILE_DEL = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            If dr Is Nothing Then
            Else
                '使用終了しているOdbcDataReaderクラスのDisposeを呼出し
                dr.Dispose()
            End If
        End Try

        ' Returned only after a normal finish.
        JB55FD01 = True
        Exit Function

    End Function
#End Region


#Region "JB55FD02 表頭集計(事業主)"
    'JB55FD02 表頭集計(事業主)
    Public Function JB55FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Appending partner of JB55FD01, reading JB05052; the result is always True on a normal
        ' return.
        JB55FD02 = False

        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim WS_SQL As String = ""       'SQL

        Dim WS_OUT As String = ""       'データ出力ワーク
        Dim FILE_OUT As Boolean = False 'ファイルオープンフラグ
        Dim FILE_DEL As Boolean = False 'ファイル削除フラグ

        'SELECT句の設定

        WS_SQL = "select "
        'テーブル項目
        WS_SQL &= " tb1.NENDO As tb1_NENDO"  '年度
        WS_SQL &= ",tb1.TCD As tb1_TCD"    '調査区分
        WS_SQL &= ",tb1.HCD As tb1_HCD"  '1、一連番号
        ' HCD supplies the key's serial and JB0911 to JB0914 the four counts, matching JB54FD02's
        ' layout.
        WS_SQL &= ",tb1.JB0911 As tb1_JB0911"  '2、品名
        WS_SQL &= ",tb1.JB0912 As tb1_JB0912"  '3、計_総数戸数
        WS_SQL &= ",tb1.JB0913 As tb1_JB0913"  '4、計_所管戸数
        WS_SQL &= ",tb1.JB0914 As tb1_JB0914"  '5、うちブロック_戸数
        'FROM句(SQL表現なら、Inner Join(内部結合名)に相当)
        WS_SQL &= " from JB05052 As tb1 "
        'WHERE句(結合条件)の設定
        WS_SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        'ORDER BY
        WS_SQL &= " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

        ' The query uses the same year and code filter, sorted by year, code and HCD.
        JB55FD02 = False

        'UPGRADE_WARNING: オブジェクト System.Text.Encoding の新しい既定のプロパティにより、コードの動作が変わっている可能性があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Appends to pPATH, so when it shares the path with JB55FD01, JB55FD01 must run first or
        ' its overwrite would discard these lines.
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)
        FILE_OUT = True
        ' Keeps the file even when nothing is written, and always adds OUTCNT to JISCNT.
        FILE_DEL = True
        Try
            'レコードカウンタ
            OUTCNT = 0
            'データリーダーオブジェクト
            'UPGRADE_WARNING: オブジェクト dbj.ExecuteSql2 の既定のプロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
            dr = dbj.ExecuteSql2(WS_SQL)
            If dr.HasRows Then
                '読込データが存在する場合
                Do Until dr.Read <> True
                    Dim WW_NENDO As Date = dr("tb1_NENDO")
                    Dim WW_YY As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim WW_tb1_TCD As String = Val(dr("tb1_TCD")).ToString("00")


                    WS_OUT = ""
                    'データレイアウト
                    WS_OUT &= Date.Parse(dr("tb1_NENDO")).ToString("yyyy") & Val(dr("tb1_TCD")).ToString("00") & Val(dr("tb1_HCD")).ToString("000")
                    'テーブル項目の値
                    WS_OUT &= "," & vbNullString        '2、品名
                    WS_OUT &= "," & Val(dr("tb1_JB0911"))        '3、計_総数戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0912"))        '4、計_所管戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0913"))        '5、うちブロック_戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0914"))        '6、全道_戸数

                    ' Written through CNM_CUT and counted.
                    sw.WriteLine(CNM_CUT(WS_OUT))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            FILE_OUT = False
        Catch WW_exc As Exception
            ' Rethrown with "JB55FD02 " prepended.
            Throw New Exception("JB55FD02 " & WW_exc.Message, WW_exc)
        Finally
            If FILE_OUT = True Then
                sw.Close()
            End If
            ' Never deletes here because FILE_DEL is True.
            If FILE_DEL = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            If dr Is Nothing Then
            Else
                '使用終了しているOdbcDataReaderクラスのDisposeを呼出し
                dr.Dispose()
            End If
        End Try

        ' Returned only after a normal finish.
        JB55FD02 = True
        Exit Function

    End Function
#End Region

#Region "JB56FD01 表頭集計(事業主)"
    'JB56FD01 表頭集計(事業主)
    Public Function JB56FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow as JB54FD01 but reading JB05061; the result is True on every normal return.
        JB56FD01 = False

        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim WS_SQL As String = ""       'SQL

        Dim WS_OUT As String = ""       'データ出力ワーク
        Dim FILE_OUT As Boolean = False 'ファイルオープンフラグ
        Dim FILE_DEL As Boolean = False 'ファイル削除フラグ

        'SELECT句の設定

        WS_SQL = "select "
        'テーブル項目
        WS_SQL &= " tb1.NENDO As tb1_NENDO"  '年度
        WS_SQL &= ",tb1.TCD As tb1_TCD"    '調査区分
        WS_SQL &= ",tb1.JB0002 As tb1_JB0002"  '1、一連番号
        WS_SQL &= ",tb1.JB0010 As tb1_JB0010"  '2、品名
        WS_SQL &= ",tb1.JB0011 As tb1_JB0011"  '3、計_総数戸数
        WS_SQL &= ",tb1.JB0012 As tb1_JB0012"  '4、計_所管戸数
        WS_SQL &= ",tb1.JB0013 As tb1_JB0013"  '5、うちブロック_戸数
        WS_SQL &= ",tb1.JB0014 As tb1_JB0014"  '6、全道_戸数
        'FROM句(SQL表現なら、Inner Join(内部結合名)に相当)
        WS_SQL &= " from JB05061 As tb1 "
        'WHERE句(結合条件)の設定
        WS_SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        'ORDER BY
        WS_SQL &= " ORDER BY NENDO ASC , TCD ASC , JB0002 ASC "

        ' JB05061 is filtered by the quoted year and the numeric code, with rows ordered by year,
        ' code and JB0002.
        JB56FD01 = False

        'UPGRADE_WARNING: オブジェクト System.Text.Encoding の新しい既定のプロパティにより、コードの動作が変わっている可能性があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Overwrites pPATH; a failure to open it escapes before the Try, unwrapped.
        Dim sw As New System.IO.StreamWriter(pPATH, False, enc)
        FILE_OUT = True
        Try
            'レコードカウンタ
            OUTCNT = 0
            'データリーダーオブジェクト
            'UPGRADE_WARNING: オブジェクト dbj.ExecuteSql2 の既定のプロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
            dr = dbj.ExecuteSql2(WS_SQL)
            If dr.HasRows Then
                '読込データが存在する場合
                Do Until dr.Read <> True
                    Dim WW_NENDO As Date = dr("tb1_NENDO")
                    Dim WW_YY As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim WW_tb1_TCD As String = Val(dr("tb1_TCD")).ToString("00")

                    Dim WW_tb1_JB0002 As String = dr("tb1_JB0002")

                    WS_OUT = ""
                    'データレイアウト
                    WS_OUT &= Date.Parse(dr("tb1_NENDO")).ToString("yyyy") & Val(dr("tb1_TCD")).ToString("00") & Val(dr("tb1_JB0002")).ToString("000")
                    'テーブル項目の値
                    If IsDBNull(dr("tb1_JB0010")) = False Then
                        If dr("tb1_JB0010") <> "" Then
                            WS_OUT &= ",""" & dr("tb1_JB0010") & """"
                        Else
                            WS_OUT &= ","
                        End If
                    Else
                        WS_OUT &= ","
                    End If
                    WS_OUT &= "," & Val(dr("tb1_JB0011"))        '3、計_総数戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0012"))        '4、計_所管戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0013"))        '5、うちブロック_戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0014"))        '6、全道_戸数

                    ' Passed through CNM_CUT, written and counted.
                    sw.WriteLine(CNM_CUT(WS_OUT))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            FILE_OUT = False
        Catch WW_exc As Exception
            Throw New Exception("JB56FD01 " & WW_exc.Message, WW_exc)
        Finally
            If FILE_OUT = True Then
                sw.Close()
            End If
            ' Removes the file when OUTCNT is 0; otherwise adds OUTCNT to JISCNT.
            If FILE_DEL = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            If dr Is Nothing Then
            Else
                '使用終了しているOdbcDataReaderクラスのDisposeを呼出し
                dr.Dispose()
            End If
        End Try

        ' Returned only after a normal finish.
        JB56FD01 = True
        Exit Function

    End Function
#End Region


#Region "JB56FD02 表頭集計(事業主)"
    'JB56FD02 表頭集計(事業主)
    Public Function JB56FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Appending partner of JB56FD01, reading JB05062; the result is True on every normal
        ' return.
        JB56FD02 = False

        Dim dr As Odbc.OdbcDataReader = Nothing

        Dim WS_SQL As String = ""       'SQL

        Dim WS_OUT As String = ""       'データ出力ワーク
        Dim FILE_OUT As Boolean = False 'ファイルオープンフラグ
        Dim FILE_DEL As Boolean = False 'ファイル削除フラグ

        'SELECT句の設定

        WS_SQL = "select "
        'テーブル項目
        WS_SQL &= " tb1.NENDO As tb1_NENDO"  '年度
        WS_SQL &= ",tb1.TCD As tb1_TCD"    '調査区分
        WS_SQL &= ",tb1.HCD As tb1_HCD"  '1、一連番号
        ' HCD and JB0911 to JB0914 fill the same six-field layout used by the other FD02 methods.
        WS_SQL &= ",tb1.JB0911 As tb1_JB0911"  '2、品名
        WS_SQL &= ",tb1.JB0912 As tb1_JB0912"  '3、計_総数戸数
        WS_SQL &= ",tb1.JB0913 As tb1_JB0913"  '4、計_所管戸数
        WS_SQL &= ",tb1.JB0914 As tb1_JB0914"  '5、うちブロック_戸数
        'FROM句(SQL表現なら、Inner Join(内部結合名)に相当)
        WS_SQL &= " from JB05062 As tb1 "
        'WHERE句(結合条件)の設定
        WS_SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        'ORDER BY
        WS_SQL &= " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

        JB56FD02 = False

        'UPGRADE_WARNING: オブジェクト System.Text.Encoding の新しい既定のプロパティにより、コードの動作が変わっている可能性があります。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Appends to pPATH and creates the file if it is missing, for example after JB56FD01
        ' deleted an empty one.
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)
        FILE_OUT = True
        ' The output is kept regardless of row count, and OUTCNT always reaches JISCNT.
        FILE_DEL = True
        Try
            'レコードカウンタ
            OUTCNT = 0
            'データリーダーオブジェクト
            'UPGRADE_WARNING: オブジェクト dbj.ExecuteSql2 の既定のプロパティを解決できませんでした。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm' をクリックしてください。
            dr = dbj.ExecuteSql2(WS_SQL)
            If dr.HasRows Then
                '読込データが存在する場合
                Do Until dr.Read <> True
                    Dim WW_NENDO As Date = dr("tb1_NENDO")
                    Dim WW_YY As String = Date.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim WW_tb1_TCD As String = Val(dr("tb1_TCD")).ToString("00")


                    WS_OUT = ""
                    'データレイアウト
                    WS_OUT &= Date.Parse(dr("tb1_NENDO")).ToString("yyyy") & Val(dr("tb1_TCD")).ToString("00") & Val(dr("tb1_HCD")).ToString("000")
                    'テーブル項目の値
                    WS_OUT &= "," & vbNullString        '2、品名
                    WS_OUT &= "," & Val(dr("tb1_JB0911"))        '3、計_総数戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0912"))        '4、計_所管戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0913"))        '5、うちブロック_戸数
                    WS_OUT &= "," & Val(dr("tb1_JB0914"))        '6、全道_戸数

                    ' Passed through CNM_CUT, written and counted.
                    sw.WriteLine(CNM_CUT(WS_OUT))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            FILE_OUT = False
        Catch WW_exc As Exception
            ' Rethrown with "JB56FD02 " prepended.
            Throw New Exception("JB56FD02 " & WW_exc.Message, WW_exc)
        Finally
            If FILE_OUT = True Then
                sw.Close()
            End If
            If FILE_DEL = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If
            ' Disposes the reader only when the query returned one.
            If dr Is Nothing Then
            Else
                '使用終了しているOdbcDataReaderクラスのDisposeを呼出し
                dr.Dispose()
            End If
        End Try

        ' Returned only after a normal finish.
        JB56FD02 = True
        Exit Function

    End Function
#End Region
End Class
