' Exports rows from several tables, each filtered to one year string and one prefecture code, as
' comma-separated lines in code page 932 to the file named by pPATH. Each method builds its
' SELECT, reads rows through dbj.ExecuteSql2, and composes a line from a nine-character key, a
' text field and four numeric fields. The key is a four-digit year, a two-digit prefecture and a
' three-digit sub-code. The line goes through CNM_CUT before it is written. JB5AFD01 and JB5BFD01
' open the file in overwrite mode and delete it when they write no rows, while the other four
' methods append and never delete, so for one shared path a truncating method has to run before
' the appending methods that follow it. The class fields OUTCNT (lines written by the current
' call) and JISCNT (running total across calls) are shared by all six methods.
Partial Public Class FPDCLASSjH30
#Region "JB59FD02"
    ''' <summary>
    ''' Appends one line per JB05092 row of the given year and prefecture to pPATH. It returns True
    ''' whenever it returns; any failure inside the Try leaves as an exception instead.
    ''' </summary>
    Public Function JB59FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim JB59FD02Ret As Boolean
        Dim dataReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSelect As String = ""
        Dim strWk As String = ""
        ' When True, the zero-row cleanup in Finally is skipped. The appending methods set it, and
        ' the two truncating methods leave it False.
        Dim bTran As Boolean = False
        ' True from the moment the writer is open until the normal close in the Try, so Finally
        ' closes the stream only when an exception cut the normal path short.
        Dim utFlag As Boolean = False

        strSelect = "select "
        strSelect += " tb1.NENDO As tb1_NENDO"
        strSelect += ",tb1.TCD As tb1_TCD"
        strSelect += ",tb1.HCD As tb1_HCD"
        strSelect += ",tb1.JB0911 As tb1_JB0911"
        strSelect += ",tb1.JB0912 As tb1_JB0912"
        strSelect += ",tb1.JB0913 As tb1_JB0913"
        strSelect += ",tb1.JB0914 As tb1_JB0914"
        strSelect += " from JB05092 As tb1 "
        ' The year goes in as a quoted literal with each apostrophe doubled. The prefecture code
        ' goes through Val, so "07" gives 7 and "13" gives 13, and text with no leading digits
        ' gives 0, which matches TCD=0.
        strSelect += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' Line order in the file follows this sort: by insurer within the year and prefecture.
        strSelect += " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

        ' This False is never returned: the only exit sets True, and failures propagate as
        ' exceptions.
        JB59FD02Ret = False

        'UTF-8だとうまくいかないのでANSI(CP932)で出力する
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        'JISｵｰﾌﾟﾝ(StreamWriter ﾘｿｰｽの初期化)
        Dim writer As New System.IO.StreamWriter(pPATH, True, enc)
        ' The writer above opens in append mode, so lines land after anything earlier calls wrote
        ' to pPATH, and a missing file is created. It is opened before the Try, so an error while
        ' opening propagates without the method-name prefix and without the Finally running.
        utFlag = True
        ' With bTran True, a query with no rows does not delete pPATH, which may already hold
        ' lines from earlier methods.
        bTran = True
        Try

            ' OUTCNT is reset at the start of every call because Finally reads it to decide
            ' between deleting the file and adding to JISCNT.
            OUTCNT = 0
            ' The reader returned here is disposed in Finally, on both the normal and the
            ' exception path.
            dataReader = dbj.ExecuteSql2(strSelect)
            If dataReader.HasRows = True Then

                Do Until dataReader.Read() = False

                    Dim 年度 As Date = dataReader("tb1_NENDO")

                    '西暦年
                    Dim 年 As String = DateTime.Parse(dataReader("tb1_NENDO")).ToString("yyyy")
                    '都道府県コード
                    Dim 都道府県 As String = Val(dataReader("tb1_TCD")).ToString("00")

                    ' The key joins the year of the parsed NENDO as "yyyy", TCD padded to two
                    ' digits and HCD padded to three. For example, TCD 7 and HCD 12 give the year
                    ' followed by "07012". The key is followed by an always-empty second field, so
                    ' every line has six fields.
                    strWk = ""
                    'データ区分
                    strWk += DateTime.Parse(dataReader("tb1_NENDO")).ToString("yyyy") & Val(dataReader("tb1_TCD")).ToString("00") & Val(dataReader("tb1_HCD")).ToString("000")

                    '市町名
                    strWk += ","

                    'データ区分
                    strWk += "," & Val(dataReader("tb1_JB0911"))
                    ' Each count goes through Val, which keeps the leading number of its input:
                    ' "12" becomes 12, and text without leading digits becomes 0.
                    strWk += "," & Val(dataReader("tb1_JB0912"))
                    strWk += "," & Val(dataReader("tb1_JB0913"))
                    strWk += "," & Val(dataReader("tb1_JB0914"))

                    '出力
                    writer.WriteLine(CNM_CUT(strWk))
                    ' Counts only lines actually written, so after an exception mid-loop it holds
                    ' the partial count that Finally adds to JISCNT.
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' Normal close flushes the buffered lines. Clearing utFlag right after stops Finally
            ' from closing the writer a second time.
            writer.Close()
            utFlag = False
            ' The jump leaves the Try, so Finally runs before control reaches the label.
            GoTo EXIT_JB59FD02Ret
        Catch ex As Exception
            ' The wrapper prefixes the method name to the message and keeps the original as the
            ' inner exception.
            Throw New Exception("JB59FD02 " & ex.Message, ex)

        Finally

            If utFlag = True Then
                writer.Close()
            End If

            ' Deletes only when all three hold: the method does not append, it wrote no lines, and
            ' the file exists. For example, JB5AFD01 with zero rows deletes the file it has just
            ' truncated, while this method with zero rows leaves pPATH untouched and adds 0.
            If bTran = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                '出力レコードがない場合、ファイルを削除する
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates across calls, so it reflects every line written by the export
                ' methods run so far, including partial counts from failed calls.
                JISCNT = JISCNT + OUTCNT
            End If

            If dataReader IsNot Nothing Then
                ' Runs even when the query itself threw, which is why the reader is checked
                ' against Nothing first.
                dataReader.Dispose()
            End If
        End Try

EXIT_JB59FD02Ret:
        '終了処理
        JB59FD02Ret = True
        ' Reached only through the GoTo after a clean run, so a returned value is always True.
        Return JB59FD02Ret
    End Function
#End Region
#Region "JB5AFD01"
    ''' <summary>
    ''' Writes JB05101 rows to pPATH in overwrite mode, ordered by JB0002 within the year and
    ''' prefecture, with a quoted name as the second field. It returns True whenever it returns.
    ''' </summary>
    Public Function JB5AFD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim JB5AFD01Ret As Boolean
        Dim dataReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSelect As String = ""
        Dim strWk As String = ""
        Dim bTran As Boolean = False
        Dim utFlag As Boolean = False

        strSelect = "select "
        strSelect += " tb1.NENDO As tb1_NENDO"
        strSelect += ",tb1.TCD As tb1_TCD"
        strSelect += ",tb1.JB0002 As tb1_JB0002"
        strSelect += ",tb1.JB0010 As tb1_JB0010"
        strSelect += ",tb1.JB0011 As tb1_JB0011"
        strSelect += ",tb1.JB0012 As tb1_JB0012"
        strSelect += ",tb1.JB0013 As tb1_JB0013"
        strSelect += ",tb1.JB0014 As tb1_JB0014"
        strSelect += " from JB05101 As tb1 "
        strSelect += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        strSelect += " ORDER BY NENDO ASC , TCD ASC , JB0002 ASC "

        JB5AFD01Ret = False

        'UTF-8だとうまくいかないのでANSI(CP932)で出力する
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        'JISｵｰﾌﾟﾝ(StreamWriter ﾘｿｰｽの初期化)
        Dim writer As New System.IO.StreamWriter(pPATH, False, enc)
        ' The writer above is opened with append False, so pPATH is created or emptied. Lines
        ' written earlier to the same path by an appending method are lost, which is why this
        ' method comes first for its file.
        utFlag = True
        Try

            ' Reset per call, since the delete decision in Finally depends on this call's count
            ' alone.
            OUTCNT = 0
            dataReader = dbj.ExecuteSql2(strSelect)
            If dataReader.HasRows = True Then

                Do Until dataReader.Read() = False

                    Dim 年度 As Date = dataReader("tb1_NENDO")

                    '西暦年
                    Dim 年 As String = DateTime.Parse(dataReader("tb1_NENDO")).ToString("yyyy")
                    '都道府県
                    Dim 都道府県 As String = Val(dataReader("tb1_TCD")).ToString("00")

                    Dim Wkスキーム As String = dataReader("tb1_JB0002")

                    ' The third key segment here is JB0002 padded to three digits, so JB0002 5
                    ' with TCD 13 gives the year followed by "13005".
                    strWk = ""
                    'データ区分
                    strWk += DateTime.Parse(dataReader("tb1_NENDO")).ToString("yyyy") & Val(dataReader("tb1_TCD")).ToString("00") & Val(dataReader("tb1_JB0002")).ToString("000")

                    'スキーム名
                    If IsDBNull(dataReader("tb1_JB0010")) = False Then
                        ' Only a non-null, non-empty JB0010 is written, wrapped in double quotes.
                        ' A null or empty JB0010 becomes a bare comma, so the number of fields per
                        ' line stays the same.
                        If dataReader("tb1_JB0010") <> "" Then
                            strWk += ",""" & dataReader("tb1_JB0010") & """"
                        Else
                            strWk += ","
                        End If
                    Else
                        strWk += ","
                    End If

                    'データ区分(人数)
                    strWk += "," & Val(dataReader("tb1_JB0011"))
                    ' The four counts follow the name field, giving six fields per line as in the
                    ' appending methods.
                    strWk += "," & Val(dataReader("tb1_JB0012"))
                    strWk += "," & Val(dataReader("tb1_JB0013"))
                    strWk += "," & Val(dataReader("tb1_JB0014"))
                    '出力
                    writer.WriteLine(CNM_CUT(strWk))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            utFlag = False
            GoTo EXIT_JB5AFD01Ret
        Catch ex As Exception
            Throw New Exception("JB5AFD01 " & ex.Message, ex)

        Finally

            If utFlag = True Then
                writer.Close()
            End If

            ' bTran stays False in this method, so zero rows, or an exception before the first row
            ' was written, deletes the file just opened instead of leaving an empty one behind.
            If bTran = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                '出力レコードがない場合、ファイルを削除する
                System.IO.File.Delete(pPATH)
            Else
                ' Reached whenever at least one line was written, or when the file has
                ' disappeared; it adds this call's count to the running total.
                JISCNT = JISCNT + OUTCNT
            End If

            If dataReader IsNot Nothing Then
                dataReader.Dispose()
            End If
        End Try

EXIT_JB5AFD01Ret:
        '終了処理
        JB5AFD01Ret = True
        Return JB5AFD01Ret
    End Function
#End Region

#Region "JB5AFD02"
    ''' <summary>
    ''' Appends one line per JB05102 row to pPATH, keyed by HCD and with an empty second field. It
    ''' has the same layout as JB59FD02, and its lines follow whatever JB5AFD01 wrote to the same
    ''' path.
    ''' </summary>
    Public Function JB5AFD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim JB5AFD02Ret As Boolean
        Dim dataReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSelect As String = ""
        Dim strWk As String = ""
        Dim bTran As Boolean = False
        Dim utFlag As Boolean = False

        strSelect = "select "
        strSelect += " tb1.NENDO As tb1_NENDO"
        strSelect += ",tb1.TCD As tb1_TCD"
        strSelect += ",tb1.HCD As tb1_HCD"
        strSelect += ",tb1.JB0911 As tb1_JB0911"
        strSelect += ",tb1.JB0912 As tb1_JB0912"
        strSelect += ",tb1.JB0913 As tb1_JB0913"
        strSelect += ",tb1.JB0914 As tb1_JB0914"
        strSelect += " from JB05102 As tb1 "
        strSelect += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        strSelect += " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

        JB5AFD02Ret = False

        'UTF-8だとうまくいかないのでANSI(CP932)で出力する
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        'JISｵｰﾌﾟﾝ(StreamWriter ﾘｿｰｽの初期化)
        Dim writer As New System.IO.StreamWriter(pPATH, True, enc)
        utFlag = True
        ' Marks this as an appending method: Finally never deletes pPATH here, even with zero
        ' rows.
        bTran = True
        Try

            OUTCNT = 0
            dataReader = dbj.ExecuteSql2(strSelect)
            If dataReader.HasRows = True Then

                Do Until dataReader.Read() = False

                    Dim 年度 As Date = dataReader("tb1_NENDO")

                    '西暦年
                    Dim 年 As String = DateTime.Parse(dataReader("tb1_NENDO")).ToString("yyyy")
                    '都道府県コード
                    Dim 都道府県 As String = Val(dataReader("tb1_TCD")).ToString("00")

                    ' Key example: TCD 13 and HCD 1 give the year followed by "13001".
                    strWk = ""
                    'データ区分
                    strWk += DateTime.Parse(dataReader("tb1_NENDO")).ToString("yyyy") & Val(dataReader("tb1_TCD")).ToString("00") & Val(dataReader("tb1_HCD")).ToString("000")

                    '市町名
                    strWk += ","

                    'データ区分
                    strWk += "," & Val(dataReader("tb1_JB0911"))
                    strWk += "," & Val(dataReader("tb1_JB0912"))
                    strWk += "," & Val(dataReader("tb1_JB0913"))
                    strWk += "," & Val(dataReader("tb1_JB0914"))

                    '出力
                    writer.WriteLine(CNM_CUT(strWk))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            utFlag = False
            GoTo EXIT_JB5AFD02Ret
        Catch ex As Exception
            Throw New Exception("JB5AFD02 " & ex.Message, ex)

        Finally

            If utFlag = True Then
                writer.Close()
            End If

            If bTran = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                '出力レコードがない場合、ファイルを削除する
                System.IO.File.Delete(pPATH)
            Else
                ' Even a zero-row result lands here, adding 0 to JISCNT.
                JISCNT = JISCNT + OUTCNT
            End If

            If dataReader IsNot Nothing Then
                dataReader.Dispose()
            End If
        End Try

EXIT_JB5AFD02Ret:
        '終了処理
        JB5AFD02Ret = True
        Return JB5AFD02Ret
    End Function
#End Region
#Region "JB5AFD03"
    ''' <summary>
    ''' Appends one line per JB05102 row using the JB1011 to JB1014 columns, with the fixed sub-code
    ''' "000". The sort is only by NENDO and TCD, so the query does not fix the order among rows of
    ''' the same year and prefecture.
    ''' </summary>
    Public Function JB5AFD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim JB5AFD03Ret As Boolean
        Dim dataReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSelect As String = ""
        Dim strWk As String = ""
        Dim bTran As Boolean = False
        Dim utFlag As Boolean = False

        strSelect = "select "
        strSelect += " tb1.NENDO As tb1_NENDO"
        strSelect += ",tb1.TCD As tb1_TCD"
        strSelect += ",tb1.JB1011 As tb1_JB1011"
        strSelect += ",tb1.JB1012 As tb1_JB1012"
        strSelect += ",tb1.JB1013 As tb1_JB1013"
        strSelect += ",tb1.JB1014 As tb1_JB1014"
        strSelect += " from JB05102 As tb1 "
        strSelect += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        strSelect += " ORDER BY NENDO ASC , TCD ASC "

        JB5AFD03Ret = False

        'UTF-8だとうまくいかないのでANSI(CP932)で出力する
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        'JISｵｰﾌﾟﾝ(StreamWriter ﾘｿｰｽの初期化)
        Dim writer As New System.IO.StreamWriter(pPATH, True, enc)
        utFlag = True
        ' As in the other appending methods, this keeps earlier lines in pPATH safe from the
        ' zero-row delete.
        bTran = True
        Try

            OUTCNT = 0
            dataReader = dbj.ExecuteSql2(strSelect)
            If dataReader.HasRows = True Then

                Do Until dataReader.Read() = False

                    Dim 年度 As Date = dataReader("tb1_NENDO")

                    '西暦年
                    Dim 年 As String = DateTime.Parse(dataReader("tb1_NENDO")).ToString("yyyy")
                    '都道府県
                    Dim 都道府県 As String = Val(dataReader("tb1_TCD")).ToString("00")

                    ' The third key segment is the literal "000" rather than a column, so TCD 7
                    ' gives the year followed by "07000" on every line of this query.
                    strWk = ""
                    'データ区分
                    strWk += DateTime.Parse(dataReader("tb1_NENDO")).ToString("yyyy") & Val(dataReader("tb1_TCD")).ToString("00") & "000"

                    '市町村
                    strWk += ","

                    'データ区分
                    strWk += "," & Val(dataReader("tb1_JB1011"))
                    ' Val turns each count into a plain number before it is joined, so a null-free
                    ' numeric column writes its value without padding.
                    strWk += "," & Val(dataReader("tb1_JB1012"))
                    strWk += "," & Val(dataReader("tb1_JB1013"))
                    strWk += "," & Val(dataReader("tb1_JB1014"))

                    '出力
                    writer.WriteLine(CNM_CUT(strWk))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            utFlag = False
            GoTo EXIT_JB5AFD03Ret
        Catch ex As Exception
            Throw New Exception("JB5AFD03 " & ex.Message, ex)

        Finally

            If utFlag = True Then
                writer.Close()
            End If

            If bTran = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                '出力レコードがない場合、ファイルを削除する
                System.IO.File.Delete(pPATH)
            Else
                ' The count from this call, possibly 0, is added to the total shared with the
                ' other methods.
                JISCNT = JISCNT + OUTCNT
            End If

            If dataReader IsNot Nothing Then
                dataReader.Dispose()
            End If
        End Try

EXIT_JB5AFD03Ret:
        '終了処理
        JB5AFD03Ret = True
        Return JB5AFD03Ret
    End Function
#End Region
#Region "JB5BFD01"
    ''' <summary>
    ''' Writes JB05111 rows to pPATH in overwrite mode, ordered by JB0002, with a quoted name as the
    ''' second field. It mirrors JB5AFD01 and has the same truncate-and-delete behavior.
    ''' </summary>
    Public Function JB5BFD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim JB5BFD01Ret As Boolean
        Dim dataReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSelect As String = ""
        Dim strWk As String = ""
        Dim bTran As Boolean = False
        Dim utFlag As Boolean = False

        strSelect = "select "
        strSelect += " tb1.NENDO As tb1_NENDO"
        strSelect += ",tb1.TCD As tb1_TCD"
        strSelect += ",tb1.JB0002 As tb1_JB0002"
        strSelect += ",tb1.JB0010 As tb1_JB0010"
        strSelect += ",tb1.JB0011 As tb1_JB0011"
        strSelect += ",tb1.JB0012 As tb1_JB0012"
        strSelect += ",tb1.JB0013 As tb1_JB0013"
        strSelect += ",tb1.JB0014 As tb1_JB0014"
        strSelect += " from JB05111 As tb1 "
        strSelect += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        strSelect += " ORDER BY NENDO ASC , TCD ASC , JB0002 ASC "

        JB5BFD01Ret = False

        'UTF-8だとうまくいかないのでANSI(CP932)で出力する
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        'JISｵｰﾌﾟﾝ(StreamWriter ﾘｿｰｽの初期化)
        Dim writer As New System.IO.StreamWriter(pPATH, False, enc)
        ' The writer above truncates or creates pPATH, so any appending method meant to share this
        ' file must run after this call.
        utFlag = True
        Try

            OUTCNT = 0
            dataReader = dbj.ExecuteSql2(strSelect)
            If dataReader.HasRows = True Then

                Do Until dataReader.Read() = False

                    Dim 年度 As Date = dataReader("tb1_NENDO")

                    '西暦年
                    Dim 年 As String = DateTime.Parse(dataReader("tb1_NENDO")).ToString("yyyy")
                    '都道府県
                    Dim 都道府県 As String = Val(dataReader("tb1_TCD")).ToString("00")

                    Dim Wkスキーム As String = dataReader("tb1_JB0002")

                    strWk = ""
                    'データ区分
                    strWk += DateTime.Parse(dataReader("tb1_NENDO")).ToString("yyyy") & Val(dataReader("tb1_TCD")).ToString("00") & Val(dataReader("tb1_JB0002")).ToString("000")

                    'スキーム名
                    If IsDBNull(dataReader("tb1_JB0010")) = False Then
                        ' Only a non-empty name is quoted; null and empty both yield an empty
                        ' field, keeping six fields per line.
                        If dataReader("tb1_JB0010") <> "" Then
                            strWk += ",""" & dataReader("tb1_JB0010") & """"
                        Else
                            strWk += ","
                        End If
                    Else
                        strWk += ","
                    End If

                    'データ区分(人数)
                    strWk += "," & Val(dataReader("tb1_JB0011"))
                    strWk += "," & Val(dataReader("tb1_JB0012"))
                    strWk += "," & Val(dataReader("tb1_JB0013"))
                    strWk += "," & Val(dataReader("tb1_JB0014"))
                    '出力
                    writer.WriteLine(CNM_CUT(strWk))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            utFlag = False
            GoTo EXIT_JB5BFD01Ret
        Catch ex As Exception
            Throw New Exception("JB5BFD01 " & ex.Message, ex)

        Finally

            If utFlag = True Then
                writer.Close()
            End If

            ' With bTran False, a zero-row result removes the file, so a later appending call on
            ' the same path starts a new file.
            If bTran = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                '出力レコードがない場合、ファイルを削除する
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If dataReader IsNot Nothing Then
                dataReader.Dispose()
            End If
        End Try

EXIT_JB5BFD01Ret:
        '終了処理
        JB5BFD01Ret = True
        Return JB5BFD01Ret
    End Function
#End Region
#Region "JB5BFD02"
    ''' <summary>
    ''' Appends one line per JB05112 row to pPATH, keyed by HCD and with an empty second field. Its
    ''' lines follow whatever JB5BFD01 wrote to the same path.
    ''' </summary>
    Public Function JB5BFD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim JB5BFD02Ret As Boolean
        Dim dataReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSelect As String = ""
        Dim strWk As String = ""
        Dim bTran As Boolean = False
        Dim utFlag As Boolean = False

        strSelect = "select "
        strSelect += " tb1.NENDO As tb1_NENDO"
        strSelect += ",tb1.TCD As tb1_TCD"
        strSelect += ",tb1.HCD As tb1_HCD"
        strSelect += ",tb1.JB0911 As tb1_JB0911"
        strSelect += ",tb1.JB0912 As tb1_JB0912"
        strSelect += ",tb1.JB0913 As tb1_JB0913"
        strSelect += ",tb1.JB0914 As tb1_JB0914"
        strSelect += " from JB05112 As tb1 "
        strSelect += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        strSelect += " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

        JB5BFD02Ret = False

        'UTF-8だとうまくいかないのでANSI(CP932)で出力する
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        'JISｵｰﾌﾟﾝ(StreamWriter ﾘｿｰｽの初期化)
        Dim writer As New System.IO.StreamWriter(pPATH, True, enc)
        utFlag = True
        ' Setting bTran keeps the zero-row delete from removing lines written earlier by JB5BFD01.
        bTran = True
        Try

            OUTCNT = 0
            dataReader = dbj.ExecuteSql2(strSelect)
            If dataReader.HasRows = True Then

                Do Until dataReader.Read() = False

                    Dim 年度 As Date = dataReader("tb1_NENDO")

                    '西暦年
                    Dim 年 As String = DateTime.Parse(dataReader("tb1_NENDO")).ToString("yyyy")
                    '都道府県コード
                    Dim 都道府県 As String = Val(dataReader("tb1_TCD")).ToString("00")

                    ' Key example: TCD 40 and HCD 100 give the year followed by "40100".
                    strWk = ""
                    'データ区分
                    strWk += DateTime.Parse(dataReader("tb1_NENDO")).ToString("yyyy") & Val(dataReader("tb1_TCD")).ToString("00") & Val(dataReader("tb1_HCD")).ToString("000")

                    '市町名
                    strWk += ","

                    'データ区分
                    strWk += "," & Val(dataReader("tb1_JB0911"))
                    strWk += "," & Val(dataReader("tb1_JB0912"))
                    strWk += "," & Val(dataReader("tb1_JB0913"))
                    strWk += "," & Val(dataReader("tb1_JB0914"))

                    '出力
                    writer.WriteLine(CNM_CUT(strWk))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            writer.Close()
            utFlag = False
            GoTo EXIT_JB5BFD02Ret
        Catch ex As Exception
            Throw New Exception("JB5BFD02 " & ex.Message, ex)

        Finally

            If utFlag = True Then
                writer.Close()
            End If

            If bTran = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                '出力レコードがない場合、ファイルを削除する
                System.IO.File.Delete(pPATH)
            Else
                ' Adds this call's line count to the running JISCNT total.
                JISCNT = JISCNT + OUTCNT
            End If

            If dataReader IsNot Nothing Then
                dataReader.Dispose()
            End If
        End Try

EXIT_JB5BFD02Ret:
        '終了処理
        JB5BFD02Ret = True
        ' As in every method here, the only value returned is True.
        Return JB5BFD02Ret
    End Function
#End Region
End Class
