' Writes comma-separated record lines to a Shift_JIS (code page 932) text file at pPATH for one
' NENDO and one TCD, with HCD fixed at 999. J07022公FD15 to FD20 read from JISY0812A公 and
' J07023公FD01 reads from JISY0922公. Each function builds its SQL text, opens a StreamWriter, runs
' the query through dbj.ExecuteSql2, and turns each row into one line starting with a
' nine-character identifier, passed through CNM_CUT before writing. OUTCNT and JISCNT are shared
' class members: each call resets OUTCNT, counts its own lines in it, and adds it to JISCNT in its
' Finally block, so JISCNT totals lines across calls. J07023公FD01 overwrites the file while the
' others append, so if it runs after them on the same path it discards their lines.
Partial Public Class FPDCLASSjH30

    '==============================================================================
    '　種類：Function
    '　機能：jj07.jisファイルを書き込み
    '==============================================================================
    Public Function J07022公FD15(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SQLtxt As String = ""
        Dim WriteLine As String = ""
        Dim drj As Odbc.OdbcDataReader = Nothing

        'SQL文作成
        '-------------------------------------------------
        SQLtxt = "select "
        ' The aliases tb1_NENDO and tb1_TCD are the names the loop reads back through drj(...);
        ' renaming an alias here without changing the matching lookup makes that lookup fail at
        ' run time.
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD"

        ' Eight value columns, J0141 to J0149 with J0144 not selected; the output order comes from
        ' the order of the WriteLine appends in the loop, not from this list.
        SQLtxt = SQLtxt & ",tb1.J0141 As tb1_J0141"
        SQLtxt = SQLtxt & ",tb1.J0142 As tb1_J0142"
        SQLtxt = SQLtxt & ",tb1.J0143 As tb1_J0143"
        SQLtxt = SQLtxt & ",tb1.J0145 As tb1_J0145"
        SQLtxt = SQLtxt & ",tb1.J0146 As tb1_J0146"
        SQLtxt = SQLtxt & ",tb1.J0147 As tb1_J0147"
        SQLtxt = SQLtxt & ",tb1.J0148 As tb1_J0148"
        SQLtxt = SQLtxt & ",tb1.J0149 As tb1_J0149"

        SQLtxt = SQLtxt & " from JISY0812A公 As tb1 "
        ' Single quotes in pﾈﾝﾄﾞ are doubled so they stay inside the SQL string literal; an input
        ' of a'b becomes 'a''b' in the query.
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        ' Val turns pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ into a number before it enters the SQL: "13" gives 13, "13x"
        ' also gives 13, and text with no leading digits gives 0, which then matches only rows
        ' whose TCD is 0.
        SQLtxt = SQLtxt & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        ' Only rows with HCD equal to 999 are read; every function in this class uses this same
        ' filter.
        SQLtxt = SQLtxt & "  and   tb1.HCD=999 "
        '-------------------------------------------------

        J07022公FD15 = False

        'ファイルを開く
        '-------------------------------------------------
        Dim bytesJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Code page 932 is Shift_JIS. True opens pPATH in append mode and creates the file if it
        ' is absent, so lines already in the file are kept and these lines follow them. The writer
        ' is created before the Try, so an error opening the file is not wrapped with the function
        ' name by the Catch below.
        Dim sw As New System.IO.StreamWriter(pPATH, True, bytesJIS)
        ' Tracks whether sw still needs closing: the Try clears it after its own Close, so the
        ' Finally closes the writer only when an exception left it open.
        Dim sw_open As Boolean = True   'ファイルOPEN中



        ' Set to True and never changed in this function, so the delete branch in the Finally
        ' can't run here, and a call that finds no rows leaves the file in place, possibly newly
        ' created and empty.
        Dim JISOPEN As Boolean = True  '出力処理を行うとTrue

        Try

            ' Resetting OUTCNT here makes it count only this call's lines before the Finally adds
            ' it to JISCNT.
            OUTCNT = 0

            'SQL文実行
            '---------------------------------------------
            drj = dbj.ExecuteSql2(SQLtxt)

            'レコードあれば出力
            '---------------------------------------------
            If drj.HasRows = True Then

                ' Each row the query returns becomes exactly one output line.
                Do Until drj.Read = False
                    Dim w_NENDO As Date = drj("tb1_NENDO")
                    ' Only the year of NENDO is kept. The column value is converted to text,
                    ' parsed as a date and formatted as yyyy, giving four digits. A value that
                    ' can't be parsed as a date throws, and the Catch rethrows it with the
                    ' function name.
                    Dim JIS_NENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")
                    ' TCD is padded to at least two digits: 7 becomes "07", while 12 stays "12".
                    ' With year YYYY and TCD 7, the identifier below is YYYY07915: nine characters
                    ' made of the year, the TCD, the fixed 9 and the record number 15.
                    Dim JIS_TCD As String = Val(drj("tb1_TCD")).ToString("00")
                    Dim JIS_SHIKIBETU As String = "9"
                    Dim JIS_RECNO As String = "15"

                    WriteLine = ""
                    '識別情報
                    WriteLine += JIS_NENDO & JIS_TCD & JIS_SHIKIBETU & JIS_RECNO
                    ' Each value goes through Val and is appended as a Double after a comma. Text
                    ' values are read up to their first non-numeric character, and text with no
                    ' leading number becomes 0. Trailing zeros are lost, so a stored 12.50 is
                    ' written as 12.5.
                    WriteLine += "," & Val(drj("tb1_J0141"))
                    WriteLine += "," & Val(drj("tb1_J0142"))
                    WriteLine += "," & Val(drj("tb1_J0143"))
                    WriteLine += "," & Val(drj("tb1_J0145"))
                    WriteLine += "," & Val(drj("tb1_J0146"))
                    WriteLine += "," & Val(drj("tb1_J0147"))
                    WriteLine += "," & Val(drj("tb1_J0148"))
                    WriteLine += "," & Val(drj("tb1_J0149"))

                    ' The writer adds the line terminator after CNM_CUT's result.
                    sw.WriteLine(CNM_CUT(WriteLine))

                    ' Counted only after a successful write, so if a row fails, OUTCNT holds the
                    ' lines written before it.
                    OUTCNT += 1

                Loop

            End If

            'ファイルを閉じる
            '--------------------------------------
            sw.Close()

            ' Marks the writer closed so the Finally does not close it a second time.
            sw_open = False

        Catch ex As Exception
            ' The original error is kept as the inner exception and its message is prefixed with
            ' the function name. The Finally below still runs before the new exception leaves the
            ' function.
            Throw New Exception("J07022公FD15 " & ex.Message, ex)
        Finally
            If sw_open = True Then
                sw.Close()
            End If
            If JISOPEN = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) = True Then
                    IO.File.Delete(pPATH)
                End If
            Else
                ' Runs on success and on failure alike, so JISCNT also counts lines written before
                ' an exception. For example, three calls writing 2, 0 and 5 lines raise JISCNT by
                ' 7.
                JISCNT = JISCNT + OUTCNT
            End If
            ' drj stays Nothing if ExecuteSql2 threw, so it is disposed only when a reader was
            ' obtained.
            If Not drj Is Nothing Then
                drj.Dispose()
            End If
        End Try

        ' Reached only when no exception escapes, so a call that returns always gives True;
        ' failures reach the caller as exceptions rather than as False.
        J07022公FD15 = True

    End Function
    '==============================================================================
    '　種類：Function
    '　機能：jj07.jisファイルを書き込み
    '==============================================================================
    Public Function J07022公FD16(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SQLtxt As String = ""
        Dim WriteLine As String = ""
        Dim drj As Odbc.OdbcDataReader = Nothing

        'SQL文作成
        '-------------------------------------------------
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD"

        ' Only two value columns, J0151 and J0152; the rest of the query matches J07022公FD15.
        SQLtxt = SQLtxt & ",tb1.J0151 As tb1_J0151"
        SQLtxt = SQLtxt & ",tb1.J0152 As tb1_J0152"

        SQLtxt = SQLtxt & " from JISY0812A公 As tb1 "
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        SQLtxt = SQLtxt & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        SQLtxt = SQLtxt & "  and   tb1.HCD=999 "
        '-------------------------------------------------

        J07022公FD16 = False

        'ファイルを開く
        '-------------------------------------------------
        Dim bytesJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode again, so this function's record-16 lines follow whatever pPATH already
        ' holds.
        Dim sw As New System.IO.StreamWriter(pPATH, True, bytesJIS)
        Dim sw_open As Boolean = True   'ファイルOPEN中



        Dim JISOPEN As Boolean = True  '出力処理を行うとTrue

        Try

            OUTCNT = 0

            'SQL文実行
            '---------------------------------------------
            drj = dbj.ExecuteSql2(SQLtxt)

            'レコードあれば出力
            '---------------------------------------------
            If drj.HasRows = True Then

                Do Until drj.Read = False
                    Dim w_NENDO As Date = drj("tb1_NENDO")
                    Dim JIS_NENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")
                    Dim JIS_TCD As String = Val(drj("tb1_TCD")).ToString("00")
                    Dim JIS_SHIKIBETU As String = "9"
                    ' The record number is the only part of the identifier that differs from
                    ' J07022公FD15; with TCD 7 a line starts YYYY07916.
                    Dim JIS_RECNO As String = "16"

                    WriteLine = ""
                    '識別情報
                    WriteLine += JIS_NENDO & JIS_TCD & JIS_SHIKIBETU & JIS_RECNO
                    ' Both values go through Val; a J0152 that is zero or has no leading number
                    ' gives a line such as YYYY07916,3,0.
                    WriteLine += "," & Val(drj("tb1_J0151"))
                    WriteLine += "," & Val(drj("tb1_J0152"))

                    sw.WriteLine(CNM_CUT(WriteLine))

                    OUTCNT += 1

                Loop

            End If

            'ファイルを閉じる
            '--------------------------------------
            sw.Close()

            sw_open = False

        Catch ex As Exception
            Throw New Exception("J07022公FD16 " & ex.Message, ex)
        Finally
            If sw_open = True Then
                sw.Close()
            End If
            ' JISOPEN is True, so, as in J07022公FD15, the file is never deleted here and OUTCNT is
            ' always added to JISCNT.
            If JISOPEN = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) = True Then
                    IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not drj Is Nothing Then
                drj.Dispose()
            End If
        End Try

        J07022公FD16 = True

    End Function
    '==============================================================================
    '　種類：Function
    '　機能：jj07.jisファイルを書き込み
    '==============================================================================
    Public Function J07022公FD17(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SQLtxt As String = ""
        Dim WriteLine As String = ""
        Dim drj As Odbc.OdbcDataReader = Nothing

        'SQL文作成
        '-------------------------------------------------
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD"

        ' Columns J0161 to J0169 without J0164: the same eight-column shape as J07022公FD15.
        SQLtxt = SQLtxt & ",tb1.J0161 As tb1_J0161"
        SQLtxt = SQLtxt & ",tb1.J0162 As tb1_J0162"
        SQLtxt = SQLtxt & ",tb1.J0163 As tb1_J0163"
        SQLtxt = SQLtxt & ",tb1.J0165 As tb1_J0165"
        SQLtxt = SQLtxt & ",tb1.J0166 As tb1_J0166"
        SQLtxt = SQLtxt & ",tb1.J0167 As tb1_J0167"
        SQLtxt = SQLtxt & ",tb1.J0168 As tb1_J0168"
        SQLtxt = SQLtxt & ",tb1.J0169 As tb1_J0169"

        SQLtxt = SQLtxt & " from JISY0812A公 As tb1 "
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        SQLtxt = SQLtxt & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        SQLtxt = SQLtxt & "  and   tb1.HCD=999 "
        '-------------------------------------------------

        J07022公FD17 = False

        'ファイルを開く
        '-------------------------------------------------
        Dim bytesJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, bytesJIS)
        Dim sw_open As Boolean = True   'ファイルOPEN中



        Dim JISOPEN As Boolean = True  '出力処理を行うとTrue

        Try

            OUTCNT = 0

            'SQL文実行
            '---------------------------------------------
            drj = dbj.ExecuteSql2(SQLtxt)

            'レコードあれば出力
            '---------------------------------------------
            If drj.HasRows = True Then

                Do Until drj.Read = False
                    Dim w_NENDO As Date = drj("tb1_NENDO")
                    Dim JIS_NENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")
                    Dim JIS_TCD As String = Val(drj("tb1_TCD")).ToString("00")
                    Dim JIS_SHIKIBETU As String = "9"
                    ' Record number 17; each line carries the identifier plus eight
                    ' comma-separated values, nine fields in all.
                    Dim JIS_RECNO As String = "17"

                    WriteLine = ""
                    '識別情報
                    WriteLine += JIS_NENDO & JIS_TCD & JIS_SHIKIBETU & JIS_RECNO
                    WriteLine += "," & Val(drj("tb1_J0161"))
                    WriteLine += "," & Val(drj("tb1_J0162"))
                    WriteLine += "," & Val(drj("tb1_J0163"))
                    WriteLine += "," & Val(drj("tb1_J0165"))
                    WriteLine += "," & Val(drj("tb1_J0166"))
                    WriteLine += "," & Val(drj("tb1_J0167"))
                    WriteLine += "," & Val(drj("tb1_J0168"))
                    WriteLine += "," & Val(drj("tb1_J0169"))

                    sw.WriteLine(CNM_CUT(WriteLine))

                    OUTCNT += 1

                Loop

            End If

            'ファイルを閉じる
            '--------------------------------------
            sw.Close()

            sw_open = False

        Catch ex As Exception
            Throw New Exception("J07022公FD17 " & ex.Message, ex)
        Finally
            If sw_open = True Then
                sw.Close()
            End If
            ' JISOPEN never becomes False, so an empty result leaves pPATH as it was rather than
            ' deleting it.
            If JISOPEN = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) = True Then
                    IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not drj Is Nothing Then
                drj.Dispose()
            End If
        End Try

        J07022公FD17 = True

    End Function
    '==============================================================================
    '　種類：Function
    '　機能：jj07.jisファイルを書き込み
    '==============================================================================
    Public Function J07022公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SQLtxt As String = ""
        Dim WriteLine As String = ""
        Dim drj As Odbc.OdbcDataReader = Nothing

        'SQL文作成
        '-------------------------------------------------
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD"

        ' Columns J0171 to J0179 without J0174, again eight values per line.
        SQLtxt = SQLtxt & ",tb1.J0171 As tb1_J0171"
        SQLtxt = SQLtxt & ",tb1.J0172 As tb1_J0172"
        SQLtxt = SQLtxt & ",tb1.J0173 As tb1_J0173"
        SQLtxt = SQLtxt & ",tb1.J0175 As tb1_J0175"
        SQLtxt = SQLtxt & ",tb1.J0176 As tb1_J0176"
        SQLtxt = SQLtxt & ",tb1.J0177 As tb1_J0177"
        SQLtxt = SQLtxt & ",tb1.J0178 As tb1_J0178"
        SQLtxt = SQLtxt & ",tb1.J0179 As tb1_J0179"

        SQLtxt = SQLtxt & " from JISY0812A公 As tb1 "
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        SQLtxt = SQLtxt & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        SQLtxt = SQLtxt & "  and   tb1.HCD=999 "
        '-------------------------------------------------

        J07022公FD18 = False

        'ファイルを開く
        '-------------------------------------------------
        Dim bytesJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, bytesJIS)
        Dim sw_open As Boolean = True   'ファイルOPEN中



        Dim JISOPEN As Boolean = True  '出力処理を行うとTrue

        Try

            OUTCNT = 0

            'SQL文実行
            '---------------------------------------------
            drj = dbj.ExecuteSql2(SQLtxt)

            'レコードあれば出力
            '---------------------------------------------
            If drj.HasRows = True Then

                Do Until drj.Read = False
                    Dim w_NENDO As Date = drj("tb1_NENDO")
                    Dim JIS_NENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")
                    Dim JIS_TCD As String = Val(drj("tb1_TCD")).ToString("00")
                    Dim JIS_SHIKIBETU As String = "9"
                    ' Record number 18; a row with TCD 12 gives the identifier YYYY12918.
                    Dim JIS_RECNO As String = "18"

                    WriteLine = ""
                    '識別情報
                    WriteLine += JIS_NENDO & JIS_TCD & JIS_SHIKIBETU & JIS_RECNO
                    WriteLine += "," & Val(drj("tb1_J0171"))
                    WriteLine += "," & Val(drj("tb1_J0172"))
                    WriteLine += "," & Val(drj("tb1_J0173"))
                    WriteLine += "," & Val(drj("tb1_J0175"))
                    WriteLine += "," & Val(drj("tb1_J0176"))
                    WriteLine += "," & Val(drj("tb1_J0177"))
                    WriteLine += "," & Val(drj("tb1_J0178"))
                    WriteLine += "," & Val(drj("tb1_J0179"))

                    sw.WriteLine(CNM_CUT(WriteLine))

                    OUTCNT += 1

                Loop

            End If

            'ファイルを閉じる
            '--------------------------------------
            sw.Close()

            sw_open = False

        Catch ex As Exception
            Throw New Exception("J07022公FD18 " & ex.Message, ex)
        Finally
            If sw_open = True Then
                sw.Close()
            End If
            If JISOPEN = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) = True Then
                    IO.File.Delete(pPATH)
                End If
            Else
                ' Nothing in this function resets JISCNT, so it keeps the running total, while
                ' OUTCNT starts again at zero in every function.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not drj Is Nothing Then
                drj.Dispose()
            End If
        End Try

        J07022公FD18 = True

    End Function
    '==============================================================================
    '　種類：Function
    '　機能：jj07.jisファイルを書き込み
    '==============================================================================
    Public Function J07022公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SQLtxt As String = ""
        Dim WriteLine As String = ""
        Dim drj As Odbc.OdbcDataReader = Nothing

        'SQL文作成
        '-------------------------------------------------
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD"

        ' Two columns, J0181 and J0182: the same shape as J07022公FD16.
        SQLtxt = SQLtxt & ",tb1.J0181 As tb1_J0181"
        SQLtxt = SQLtxt & ",tb1.J0182 As tb1_J0182"

        SQLtxt = SQLtxt & " from JISY0812A公 As tb1 "
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        SQLtxt = SQLtxt & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        SQLtxt = SQLtxt & "  and   tb1.HCD=999 "
        '-------------------------------------------------

        J07022公FD19 = False

        'ファイルを開く
        '-------------------------------------------------
        Dim bytesJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, bytesJIS)
        Dim sw_open As Boolean = True   'ファイルOPEN中



        Dim JISOPEN As Boolean = True  '出力処理を行うとTrue

        Try

            OUTCNT = 0

            'SQL文実行
            '---------------------------------------------
            drj = dbj.ExecuteSql2(SQLtxt)

            'レコードあれば出力
            '---------------------------------------------
            If drj.HasRows = True Then

                Do Until drj.Read = False
                    Dim w_NENDO As Date = drj("tb1_NENDO")
                    Dim JIS_NENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")
                    Dim JIS_TCD As String = Val(drj("tb1_TCD")).ToString("00")
                    Dim JIS_SHIKIBETU As String = "9"
                    ' Record number 19; lines look like YYYY07919,a,b, where a and b are the Val
                    ' results of J0181 and J0182.
                    Dim JIS_RECNO As String = "19"

                    WriteLine = ""
                    '識別情報
                    WriteLine += JIS_NENDO & JIS_TCD & JIS_SHIKIBETU & JIS_RECNO
                    WriteLine += "," & Val(drj("tb1_J0181"))
                    WriteLine += "," & Val(drj("tb1_J0182"))

                    sw.WriteLine(CNM_CUT(WriteLine))

                    OUTCNT += 1

                Loop

            End If

            'ファイルを閉じる
            '--------------------------------------
            sw.Close()

            sw_open = False

        Catch ex As Exception
            ' The prefix names this function, so a caller catching the exception can tell which
            ' record writer failed.
            Throw New Exception("J07022公FD19 " & ex.Message, ex)
        Finally
            If sw_open = True Then
                sw.Close()
            End If
            If JISOPEN = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) = True Then
                    IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not drj Is Nothing Then
                drj.Dispose()
            End If
        End Try

        J07022公FD19 = True

    End Function
    '==============================================================================
    '　種類：Function
    '　機能：jj07.jisファイルを書き込み
    '==============================================================================
    Public Function J07022公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SQLtxt As String = ""
        Dim WriteLine As String = ""
        Dim drj As Odbc.OdbcDataReader = Nothing

        'SQL文作成
        '-------------------------------------------------
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD"

        ' Three columns: J0191 and J0192 go through Val below, while J0193 does not.
        SQLtxt = SQLtxt & ",tb1.J0191 As tb1_J0191"
        SQLtxt = SQLtxt & ",tb1.J0192 As tb1_J0192"
        SQLtxt = SQLtxt & ",tb1.J0193 As tb1_J0193"

        SQLtxt = SQLtxt & " from JISY0812A公 As tb1 "
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        SQLtxt = SQLtxt & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        SQLtxt = SQLtxt & "  and   tb1.HCD=999 "
        '-------------------------------------------------

        J07022公FD20 = False

        'ファイルを開く
        '-------------------------------------------------
        Dim bytesJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, bytesJIS)
        Dim sw_open As Boolean = True   'ファイルOPEN中



        Dim JISOPEN As Boolean = True  '出力処理を行うとTrue

        Try

            OUTCNT = 0

            'SQL文実行
            '---------------------------------------------
            drj = dbj.ExecuteSql2(SQLtxt)

            'レコードあれば出力
            '---------------------------------------------
            If drj.HasRows = True Then

                Do Until drj.Read = False
                    Dim w_NENDO As Date = drj("tb1_NENDO")
                    Dim JIS_NENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")
                    Dim JIS_TCD As String = Val(drj("tb1_TCD")).ToString("00")
                    Dim JIS_SHIKIBETU As String = "9"
                    ' Record number 20, the last of the JISY0812A公 records written in this class.
                    Dim JIS_RECNO As String = "20"

                    WriteLine = ""
                    '識別情報
                    WriteLine += JIS_NENDO & JIS_TCD & JIS_SHIKIBETU & JIS_RECNO
                    WriteLine += "," & Val(drj("tb1_J0191"))
                    WriteLine += "," & Val(drj("tb1_J0192"))
                    ' Unlike the other columns, J0193 is neither passed through Val nor parsed as
                    ' a number, so its text is written as the reader returns it, and text that Val
                    ' would reduce to 0 keeps its characters.
                    WriteLine = WriteLine & "," & drj("tb1_J0193")

                    sw.WriteLine(CNM_CUT(WriteLine))

                    OUTCNT += 1

                Loop

            End If

            'ファイルを閉じる
            '--------------------------------------
            sw.Close()

            sw_open = False

        Catch ex As Exception
            Throw New Exception("J07022公FD20 " & ex.Message, ex)
        Finally
            If sw_open = True Then
                sw.Close()
            End If
            If JISOPEN = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) = True Then
                    IO.File.Delete(pPATH)
                End If
            Else
                ' As in the other append functions, JISOPEN is True, so this branch always runs
                ' and the file is never deleted.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not drj Is Nothing Then
                drj.Dispose()
            End If
        End Try

        J07022公FD20 = True

    End Function
    '==============================================================================
    '　種類：Function
    '　機能：jj07.jisファイルを書き込み
    '==============================================================================
    Public Function J07023公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SQLtxt As String = ""
        Dim WriteLine As String = ""
        Dim drj As Odbc.OdbcDataReader = Nothing

        'SQL文作成
        '-------------------------------------------------
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD"

        SQLtxt = SQLtxt & ",tb1.J0001 As tb1_J0001"

        ' Reads a single column, J0001, from JISY0922公 instead of JISY0812A公, with the same NENDO,
        ' TCD and HCD filter.
        SQLtxt = SQLtxt & " from JISY0922公 As tb1 "
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        SQLtxt = SQLtxt & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        SQLtxt = SQLtxt & "  and   tb1.HCD=999 "
        '-------------------------------------------------

        J07023公FD01 = False

        'ファイルを開く
        '-------------------------------------------------
        Dim bytesJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' False opens pPATH in overwrite mode: the file is truncated, or created, before any line
        ' is written, so anything earlier calls appended to this path is lost.
        Dim sw As New System.IO.StreamWriter(pPATH, False, bytesJIS)
        Dim sw_open As Boolean = True   'ファイルOPEN中

        ' With no initial value, JISOPEN holds the Boolean default False, so the delete test in
        ' the Finally depends on OUTCNT alone.
        Dim JISOPEN As Boolean  '出力処理を行うとTrue

        Try

            OUTCNT = 0

            'SQL文実行
            '---------------------------------------------
            drj = dbj.ExecuteSql2(SQLtxt)

            'レコードあれば出力
            '---------------------------------------------
            If drj.HasRows = True Then

                Do Until drj.Read = False
                    Dim w_NENDO As Date = drj("tb1_NENDO")
                    Dim JIS_NENDO As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")
                    Dim JIS_TCD As String = Val(drj("tb1_TCD")).ToString("00")
                    Dim JIS_SHIKIBETU As String = "9"
                    Dim JIS_RECNO As String = "01"

                    WriteLine = ""
                    '識別情報
                    WriteLine += JIS_NENDO & JIS_TCD & JIS_SHIKIBETU & JIS_RECNO
                    ' J0001 is parsed as a Decimal and written with exactly eight decimal places:
                    ' 1.5 becomes 1.50000000, and 0.123456789 rounds to 0.12345679. A value that
                    ' isn't numeric text throws, and the Catch rethrows it with the function name.
                    WriteLine += "," & Decimal.Parse(drj("tb1_J0001")).ToString("0.00000000")

                    sw.WriteLine(CNM_CUT(WriteLine))

                    OUTCNT += 1

                Loop

            End If

            'ファイルを閉じる
            '--------------------------------------
            sw.Close()

            sw_open = False

        Catch ex As Exception
            Throw New Exception("J07023公FD01 " & ex.Message, ex)
        Finally
            If sw_open = True Then
                sw.Close()
            End If
            ' Runs when no line was written, whether the query found no rows or the first row
            ' failed; the truncated file is then deleted so no empty file is left at pPATH.
            If JISOPEN = False And OUTCNT = 0 Then
                If IO.File.Exists(pPATH) = True Then
                    IO.File.Delete(pPATH)
                End If
            Else
                ' Reached only when at least one line was written; a call with zero lines adds
                ' nothing to JISCNT.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not drj Is Nothing Then
                drj.Dispose()
            End If
        End Try

        ' As in the record 15 to 20 functions, this True is returned whenever no exception
        ' escaped, even if the file was deleted for having no rows.
        J07023公FD01 = True

    End Function
End Class
