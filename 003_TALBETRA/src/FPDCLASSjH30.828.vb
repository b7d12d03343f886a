' Exports rows of table JISY0813公 as comma-separated lines appended to a Shift_JIS text file,
' filtered by a NENDO string, a numeric code and HCD 999. Each of the six J07031公FD0n functions
' follows the same steps with its own column set and two-digit record code: build the SQL, open
' the file for append, read rows through dbj.ExecuteSql2, write one line per row through CNM_CUT,
' then close and tally. The class fields OUTCNT and JISCNT are shared between them. OUTCNT is
' reset to each call's own line count, and JISCNT accumulates across calls. Several functions can
' write to the same path because every call appends rather than overwrites.
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.Owin.Security

Partial Public Class FPDCLASSjH30

    '**************************************************
    '
    '   FD02 法定棒給表ファイル
    '
    '**************************************************
    Public Function J07031公FD02(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' RS stays Nothing until the query has run, so the Finally block can tell whether there is
        ' a reader to dispose.
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        ' DW holds the output line for the current row and is cleared at the start of each row.
        Dim DW As String = ""
        Dim oFile1 As System.IO.StreamWriter
        ' oFileOpenFlg becomes True right after opening and False after the normal Close, so
        ' Finally closes the writer only when the body never reached that Close.
        Dim oFileOpenFlg As Boolean = False
        ' WB is set True as soon as the file is open, and Finally checks it together with OUTCNT.
        Dim WB As Boolean = False

        ' The query reads the NENDO and TCD key columns plus eight value columns, each aliased
        ' with a tb1_ prefix that the loop uses to index the reader.
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.J0011 As tb1_J0011"
        SQL = SQL & ",tb1.J0012 As tb1_J0012"
        SQL = SQL & ",tb1.J0013 As tb1_J0013"
        SQL = SQL & ",tb1.J0015 As tb1_J0015"
        SQL = SQL & ",tb1.J0016 As tb1_J0016"
        SQL = SQL & ",tb1.J0017 As tb1_J0017"
        SQL = SQL & ",tb1.J0018 As tb1_J0018"
        SQL = SQL & ",tb1.J0019 As tb1_J0019"
        SQL = SQL & " from JISY0813公 As tb1 "
        ' Single quotes in pﾈﾝﾄﾞ are doubled so the value stays inside the SQL string literal; O'X
        ' becomes 'O''X'.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the code into a number before it is spliced in unquoted, so only a number
        ' reaches the SQL: " 13" gives 13, and non-numeric text gives 0, which filters on TCD=0.
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        ' HCD is filtered here but not selected; the output key uses a literal "9" in that
        ' position.
        SQL = SQL & "   and   tb1.HCD=999 "

        '固定長フォーマットの場合の対応はエディター全置換で対応して下さい。
        ' ,(ゼロ抑止)→(カンマ編集)   と置換すれば　カンマ処理が出来ます。

        J07031公FD02 = False
        ' Code page 932 is Shift_JIS, so every line is encoded in it rather than in the
        ' StreamWriter default of UTF-8.
        Dim oEncode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' 追加書き込みのファイルをオープンする。
        oFile1 = New System.IO.StreamWriter(pPATH, True, oEncode)
        oFileOpenFlg = True
        WB = True

        ' The file is opened before this Try, so a failure to open it propagates unwrapped and
        ' skips the Finally cleanup.
        Try
            ' OUTCNT is a class field, so it is reset here to count only this call's lines.
            OUTCNT = 0
            ' ExecuteSql2 hands back an open reader, which the Finally block disposes whether or
            ' not the loop completes.
            RS = dbj.ExecuteSql2(SQL)
            '---- 1:n のデータ取得    ----
            If RS.HasRows Then

                ' Each row read produces exactly one output line.
                Do While (RS.Read())

                    Dim NDO, TCD, HCD, SKB As String
                    ' CDate raises if NENDO cannot be read as a date, and the Catch then rethrows
                    ' it with the function name prefixed.
                    Dim wNENDO As Date = CDate(RS("tb1_NENDO"))
                    ' NDO is the four-digit year of NENDO and forms the first part of the line
                    ' key.
                    NDO = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    ' TCD is zero-padded to two digits, so 7 becomes "07" and 13 stays "13".
                    TCD = Val(RS("tb1_TCD")).ToString("00")
                    HCD = "9"
                    ' SKB is the record code that tells this function's lines apart from those of
                    ' the other FD functions.
                    SKB = "02"

                    DW = ""
                    ' The key is NDO, TCD, HCD and SKB joined without separators, nine characters
                    ' in all; TCD 7 gives a key ending "07902".
                    DW = DW & NDO
                    DW = DW & TCD
                    DW = DW & HCD
                    DW = DW & SKB
                    ' Each value goes through Val and follows a comma, giving eight numeric fields
                    ' after the key.
                    DW = DW & "," & Val(RS("tb1_J0011"))
                    DW = DW & "," & Val(RS("tb1_J0012"))
                    DW = DW & "," & Val(RS("tb1_J0013"))
                    DW = DW & "," & Val(RS("tb1_J0015"))
                    DW = DW & "," & Val(RS("tb1_J0016"))
                    DW = DW & "," & Val(RS("tb1_J0017"))
                    DW = DW & "," & Val(RS("tb1_J0018"))
                    DW = DW & "," & Val(RS("tb1_J0019"))
                    ' The finished line passes through CNM_CUT before it is written, and OUTCNT is
                    ' bumped only after the write returns.
                    oFile1.WriteLine(CNM_CUT(DW))
                    OUTCNT = OUTCNT + 1

                Loop

            End If
            ' Closing here flushes the buffered lines, and clearing the flag stops Finally from
            ' closing the writer a second time.
            oFile1.Close()
            oFileOpenFlg = False

        Catch ex As Exception
            ' Any failure after the file is open is rethrown with the function name in front and
            ' the original as the inner exception. The function therefore either returns True or
            ' throws.
            Throw New Exception("J07031公FD02 " + ex.Message, ex)
        Finally
            'ファイルがオープンされていたらクローズする
            If oFileOpenFlg Then
                ' On the error path this closes the writer and flushes the lines written before
                ' the failure, so the file keeps a partial export.
                oFile1.Close()
            End If
            '全ファイル数が０で各ファイルファイルのレコード数が０なら!!!ファイルＤＥＬ
            If WB = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT sums line counts across calls, so a caller can run several FD functions
                ' on one file and read the total afterwards.
                JISCNT = JISCNT + OUTCNT
            End If
            ' RS is still Nothing when ExecuteSql2 itself failed, hence the check before
            ' disposing.
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

        ' This line is reached only when nothing was thrown, so True means every selected row was
        ' written.
        J07031公FD02 = True
    End Function

    '**************************************************
    '
    '   FD03 法定棒単価表ファイル
    '
    '**************************************************
    Public Function J07031公FD03(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim DW As String = ""
        Dim oFile1 As System.IO.StreamWriter
        Dim oFileOpenFlg As Boolean = False
        Dim WB As Boolean = False

        ' Works like FD02 but reads J0021 to J0023 and J0025 to J0029, and tags its lines with
        ' record code "03".
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.J0021 As tb1_J0021"
        SQL = SQL & ",tb1.J0022 As tb1_J0022"
        SQL = SQL & ",tb1.J0023 As tb1_J0023"
        SQL = SQL & ",tb1.J0025 As tb1_J0025"
        SQL = SQL & ",tb1.J0026 As tb1_J0026"
        SQL = SQL & ",tb1.J0027 As tb1_J0027"
        SQL = SQL & ",tb1.J0028 As tb1_J0028"
        SQL = SQL & ",tb1.J0029 As tb1_J0029"
        SQL = SQL & " from JISY0813公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQL = SQL & "   and   tb1.HCD=999 "

        '固定長フォーマットの場合の対応はエディター全置換で対応して下さい。
        ' ,(ゼロ抑止)→(カンマ編集)   と置換すれば　カンマ処理が出来ます。

        J07031公FD03 = False
        ' The same Shift_JIS encoding is used in every FD function, so lines appended to a shared
        ' file by different functions stay consistent.
        Dim oEncode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' 追加書き込みのファイルをオープンする。
        oFile1 = New System.IO.StreamWriter(pPATH, True, oEncode)
        oFileOpenFlg = True
        WB = True

        Try
            ' Resetting OUTCNT here keeps a count left by an earlier FD call out of this call's
            ' total.
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQL)
            '---- 1:n のデータ取得    ----
            If RS.HasRows Then

                Do While (RS.Read())

                    Dim NDO, TCD, HCD, SKB As String
                    Dim wNENDO As Date = CDate(RS("tb1_NENDO"))
                    NDO = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    TCD = Val(RS("tb1_TCD")).ToString("00")
                    HCD = "9"
                    ' With TCD 13 the key ends "13903", which keeps these lines apart from the
                    ' "02" lines when both are appended to one file.
                    SKB = "03"

                    DW = ""
                    DW = DW & NDO
                    DW = DW & TCD
                    DW = DW & HCD
                    DW = DW & SKB
                    DW = DW & "," & Val(RS("tb1_J0021"))
                    DW = DW & "," & Val(RS("tb1_J0022"))
                    DW = DW & "," & Val(RS("tb1_J0023"))
                    DW = DW & "," & Val(RS("tb1_J0025"))
                    DW = DW & "," & Val(RS("tb1_J0026"))
                    DW = DW & "," & Val(RS("tb1_J0027"))
                    DW = DW & "," & Val(RS("tb1_J0028"))
                    DW = DW & "," & Val(RS("tb1_J0029"))
                    ' One line is written per row, in the order the reader returns the rows.
                    oFile1.WriteLine(CNM_CUT(DW))
                    OUTCNT = OUTCNT + 1

                Loop

            End If
            oFile1.Close()
            oFileOpenFlg = False

        Catch ex As Exception
            ' The message is prefixed with this function's name, so a failure can be traced to the
            ' FD03 export.
            Throw New Exception("J07031公FD03 " + ex.Message, ex)
        Finally
            'ファイルがオープンされていたらクローズする
            If oFileOpenFlg Then
                oFile1.Close()
            End If
            '全ファイル数が０で各ファイルファイルのレコード数が０なら!!!ファイルＤＥＬ
            If WB = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' This call's lines are added to the JISCNT running total.
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

        J07031公FD03 = True
    End Function

    '**************************************************
    '
    '   FD04 法定地域手当ファイル
    '
    '**************************************************
    Public Function J07031公FD04(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim DW As String = ""
        Dim oFile1 As System.IO.StreamWriter
        Dim oFileOpenFlg As Boolean = False
        Dim WB As Boolean = False

        ' Reads the J0031 to J0039 group, without J0034, and tags its lines with record code "04";
        ' the filter and line layout match FD02.
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.J0031 As tb1_J0031"
        SQL = SQL & ",tb1.J0032 As tb1_J0032"
        SQL = SQL & ",tb1.J0033 As tb1_J0033"
        SQL = SQL & ",tb1.J0035 As tb1_J0035"
        SQL = SQL & ",tb1.J0036 As tb1_J0036"
        SQL = SQL & ",tb1.J0037 As tb1_J0037"
        SQL = SQL & ",tb1.J0038 As tb1_J0038"
        SQL = SQL & ",tb1.J0039 As tb1_J0039"
        SQL = SQL & " from JISY0813公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQL = SQL & "   and   tb1.HCD=999 "

        '固定長フォーマットの場合の対応はエディター全置換で対応して下さい。
        ' ,(ゼロ抑止)→(カンマ編集)   と置換すれば　カンマ処理が出来ます。

        J07031公FD04 = False
        Dim oEncode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' 追加書き込みのファイルをオープンする。
        oFile1 = New System.IO.StreamWriter(pPATH, True, oEncode)
        oFileOpenFlg = True
        ' The flag is set before the Try, so it is already True when Finally evaluates the delete
        ' condition.
        WB = True

        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQL)
            '---- 1:n のデータ取得    ----
            If RS.HasRows Then

                Do While (RS.Read())

                    Dim NDO, TCD, HCD, SKB As String
                    Dim wNENDO As Date = CDate(RS("tb1_NENDO"))
                    NDO = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    ' Val accepts the numeric TCD column and formats it to two digits, so a
                    ' one-digit code still fills both positions of the key.
                    TCD = Val(RS("tb1_TCD")).ToString("00")
                    HCD = "9"
                    ' The code "04" sits in the last two characters of the nine-character key,
                    ' just before the first comma.
                    SKB = "04"

                    DW = ""
                    DW = DW & NDO
                    DW = DW & TCD
                    DW = DW & HCD
                    DW = DW & SKB
                    DW = DW & "," & Val(RS("tb1_J0031"))
                    DW = DW & "," & Val(RS("tb1_J0032"))
                    DW = DW & "," & Val(RS("tb1_J0033"))
                    DW = DW & "," & Val(RS("tb1_J0035"))
                    DW = DW & "," & Val(RS("tb1_J0036"))
                    DW = DW & "," & Val(RS("tb1_J0037"))
                    DW = DW & "," & Val(RS("tb1_J0038"))
                    DW = DW & "," & Val(RS("tb1_J0039"))
                    oFile1.WriteLine(CNM_CUT(DW))
                    OUTCNT = OUTCNT + 1

                Loop

            End If
            ' A normal close happens here, before Finally runs.
            oFile1.Close()
            oFileOpenFlg = False

        Catch ex As Exception
            Throw New Exception("J07031公FD04 " + ex.Message, ex)
        Finally
            'ファイルがオープンされていたらクローズする
            If oFileOpenFlg Then
                oFile1.Close()
            End If
            '全ファイル数が０で各ファイルファイルのレコード数が０なら!!!ファイルＤＥＬ
            If WB = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' This call's lines are added to the JISCNT running total.
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

        J07031公FD04 = True
    End Function

    '**************************************************
    '
    '   FD05 法定指定職地域手当ファイル
    '
    '**************************************************
    Public Function J07031公FD05(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim DW As String = ""
        Dim oFile1 As System.IO.StreamWriter
        Dim oFileOpenFlg As Boolean = False
        Dim WB As Boolean = False

        ' Reads the J0041 to J0049 group, without J0044, and tags its lines with record code "05";
        ' otherwise the steps match FD02.
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.J0041 As tb1_J0041"
        SQL = SQL & ",tb1.J0042 As tb1_J0042"
        SQL = SQL & ",tb1.J0043 As tb1_J0043"
        SQL = SQL & ",tb1.J0045 As tb1_J0045"
        SQL = SQL & ",tb1.J0046 As tb1_J0046"
        SQL = SQL & ",tb1.J0047 As tb1_J0047"
        SQL = SQL & ",tb1.J0048 As tb1_J0048"
        SQL = SQL & ",tb1.J0049 As tb1_J0049"
        SQL = SQL & " from JISY0813公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQL = SQL & "   and   tb1.HCD=999 "

        '固定長フォーマットの場合の対応はエディター全置換で対応して下さい。
        ' ,(ゼロ抑止)→(カンマ編集)   と置換すれば　カンマ処理が出来ます。

        J07031公FD05 = False
        Dim oEncode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' 追加書き込みのファイルをオープンする。
        oFile1 = New System.IO.StreamWriter(pPATH, True, oEncode)
        oFileOpenFlg = True
        WB = True

        Try
            OUTCNT = 0
            ' The reader comes from the same dbj connection helper as in the other FD functions,
            ' with the NENDO, TCD and HCD 999 filter.
            RS = dbj.ExecuteSql2(SQL)
            '---- 1:n のデータ取得    ----
            If RS.HasRows Then

                Do While (RS.Read())

                    Dim NDO, TCD, HCD, SKB As String
                    Dim wNENDO As Date = CDate(RS("tb1_NENDO"))
                    NDO = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    TCD = Val(RS("tb1_TCD")).ToString("00")
                    HCD = "9"
                    ' The record code "05" is placed after the fixed "9", so TCD 7 gives a key
                    ' ending "07905".
                    SKB = "05"

                    DW = ""
                    DW = DW & NDO
                    DW = DW & TCD
                    DW = DW & HCD
                    DW = DW & SKB
                    DW = DW & "," & Val(RS("tb1_J0041"))
                    DW = DW & "," & Val(RS("tb1_J0042"))
                    DW = DW & "," & Val(RS("tb1_J0043"))
                    DW = DW & "," & Val(RS("tb1_J0045"))
                    DW = DW & "," & Val(RS("tb1_J0046"))
                    DW = DW & "," & Val(RS("tb1_J0047"))
                    DW = DW & "," & Val(RS("tb1_J0048"))
                    DW = DW & "," & Val(RS("tb1_J0049"))
                    oFile1.WriteLine(CNM_CUT(DW))
                    OUTCNT = OUTCNT + 1

                Loop

            End If
            oFile1.Close()
            oFileOpenFlg = False

        Catch ex As Exception
            ' An exception thrown mid-loop still runs Finally, which closes the file and disposes
            ' the reader before the wrapped exception leaves.
            Throw New Exception("J07031公FD05 " + ex.Message, ex)
        Finally
            'ファイルがオープンされていたらクローズする
            If oFileOpenFlg Then
                oFile1.Close()
            End If
            '全ファイル数が０で各ファイルファイルのレコード数が０なら!!!ファイルＤＥＬ
            If WB = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

        ' True is returned only when the loop and the normal close both finished.
        J07031公FD05 = True
    End Function

    '**************************************************
    '
    '   FD06 法定特地域手当ファイル
    '
    '**************************************************
    Public Function J07031公FD06(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim DW As String = ""
        Dim oFile1 As System.IO.StreamWriter
        Dim oFileOpenFlg As Boolean = False
        Dim WB As Boolean = False

        ' Reads the J0051 to J0059 group, without J0054, and tags its lines with record code "06";
        ' the layout matches FD02.
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.J0051 As tb1_J0051"
        SQL = SQL & ",tb1.J0052 As tb1_J0052"
        SQL = SQL & ",tb1.J0053 As tb1_J0053"
        SQL = SQL & ",tb1.J0055 As tb1_J0055"
        SQL = SQL & ",tb1.J0056 As tb1_J0056"
        SQL = SQL & ",tb1.J0057 As tb1_J0057"
        SQL = SQL & ",tb1.J0058 As tb1_J0058"
        SQL = SQL & ",tb1.J0059 As tb1_J0059"
        SQL = SQL & " from JISY0813公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQL = SQL & "   and   tb1.HCD=999 "

        '固定長フォーマットの場合の対応はエディター全置換で対応して下さい。
        ' ,(ゼロ抑止)→(カンマ編集)   と置換すれば　カンマ処理が出来ます。

        J07031公FD06 = False
        Dim oEncode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' 追加書き込みのファイルをオープンする。
        oFile1 = New System.IO.StreamWriter(pPATH, True, oEncode)
        oFileOpenFlg = True
        WB = True

        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQL)
            '---- 1:n のデータ取得    ----
            If RS.HasRows Then

                ' When the query matches no rows, HasRows is False and no line is written, but the
                ' file has already been opened for append and is left in place.
                Do While (RS.Read())

                    Dim NDO, TCD, HCD, SKB As String
                    Dim wNENDO As Date = CDate(RS("tb1_NENDO"))
                    NDO = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    TCD = Val(RS("tb1_TCD")).ToString("00")
                    HCD = "9"
                    ' "06" marks these lines in a file shared with the other FD functions.
                    SKB = "06"

                    DW = ""
                    DW = DW & NDO
                    DW = DW & TCD
                    DW = DW & HCD
                    DW = DW & SKB
                    DW = DW & "," & Val(RS("tb1_J0051"))
                    DW = DW & "," & Val(RS("tb1_J0052"))
                    DW = DW & "," & Val(RS("tb1_J0053"))
                    DW = DW & "," & Val(RS("tb1_J0055"))
                    DW = DW & "," & Val(RS("tb1_J0056"))
                    DW = DW & "," & Val(RS("tb1_J0057"))
                    DW = DW & "," & Val(RS("tb1_J0058"))
                    DW = DW & "," & Val(RS("tb1_J0059"))
                    oFile1.WriteLine(CNM_CUT(DW))
                    OUTCNT = OUTCNT + 1

                Loop

            End If
            oFile1.Close()
            oFileOpenFlg = False

        Catch ex As Exception
            Throw New Exception("J07031公FD06 " + ex.Message, ex)
        Finally
            'ファイルがオープンされていたらクローズする
            If oFileOpenFlg Then
                ' Closes the writer only if the normal Close above was skipped.
                oFile1.Close()
            End If
            '全ファイル数が０で各ファイルファイルのレコード数が０なら!!!ファイルＤＥＬ
            If WB = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' This call's lines are added to the JISCNT running total.
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

        J07031公FD06 = True
    End Function

    '**************************************************
    '
    '   FD07 法定休日指定
    '
    '**************************************************
    Public Function J07031公FD07(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim DW As String = ""
        Dim oFile1 As System.IO.StreamWriter
        Dim oFileOpenFlg As Boolean = False
        Dim WB As Boolean = False

        ' Unlike the other functions, this one reads only three value columns, J0061 to J0063, so
        ' each line has three numeric fields after the key instead of eight.
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.J0061 As tb1_J0061"
        SQL = SQL & ",tb1.J0062 As tb1_J0062"
        SQL = SQL & ",tb1.J0063 As tb1_J0063"
        SQL = SQL & " from JISY0813公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQL = SQL & "   and   tb1.HCD=999 "

        '固定長フォーマットの場合の対応はエディター全置換で対応して下さい。
        ' ,(ゼロ抑止)→(カンマ編集)   と置換すれば　カンマ処理が出来ます。

        J07031公FD07 = False
        Dim oEncode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' 追加書き込みのファイルをオープンする。
        oFile1 = New System.IO.StreamWriter(pPATH, True, oEncode)
        oFileOpenFlg = True
        WB = True

        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(SQL)
            '---- 1:n のデータ取得    ----
            If RS.HasRows Then

                Do While (RS.Read())

                    Dim NDO, TCD, HCD, SKB As String
                    Dim wNENDO As Date = CDate(RS("tb1_NENDO"))
                    NDO = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    TCD = Val(RS("tb1_TCD")).ToString("00")
                    HCD = "9"
                    ' Record code "07" completes the key; with TCD 13 it ends "13907".
                    SKB = "07"

                    DW = ""
                    DW = DW & NDO
                    DW = DW & TCD
                    DW = DW & HCD
                    DW = DW & SKB
                    ' Only three values follow the key, so these lines are shorter than the lines
                    ' of FD02 to FD06.
                    DW = DW & "," & Val(RS("tb1_J0061"))
                    DW = DW & "," & Val(RS("tb1_J0062"))
                    DW = DW & "," & Val(RS("tb1_J0063"))
                    oFile1.WriteLine(CNM_CUT(DW))
                    OUTCNT = OUTCNT + 1

                Loop

            End If
            oFile1.Close()
            oFileOpenFlg = False

        Catch ex As Exception
            Throw New Exception("J07031公FD07 " + ex.Message, ex)
        Finally
            'ファイルがオープンされていたらクローズする
            If oFileOpenFlg Then
                oFile1.Close()
            End If
            '全ファイル数が０で各ファイルファイルのレコード数が０なら!!!ファイルＤＥＬ
            If WB = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' This call's lines are added to the JISCNT running total, like those of the other
                ' five functions.
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

        ' As in the other FD functions, True means the export finished without an exception.
        J07031公FD07 = True
    End Function

End Class
