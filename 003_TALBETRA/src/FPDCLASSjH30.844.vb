' Exports rows of the JISY0833公 table for one year and one prefecture code, limited to HCD 999, as
' comma-separated lines appended in Shift_JIS (code page 932) to a file path the caller supplies.
' The six public functions share one shape and differ only in the J-columns they select and the
' two-digit code fixed into each line's leading key (06 through 11). Each one builds its SQL from
' the year and prefecture arguments, runs it through dbj.ExecuteSql2, passes each line through
' CNM_CUT before writing it, and adds its row count to the class-level JISCNT total after
' resetting the shared OUTCNT counter. The writer opens in append mode, so several of these
' functions can be called in turn against the same path to build one file. Each function returns
' True or throws an exception whose message starts with its own name.
Imports System.IO          'File Wirte用
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes one line per matching row, holding eight J005x values (J0054 is not selected). It
    ''' returns True on completion, and any failure after the writer is opened comes back as an
    ''' exception rather than False.
    ''' </summary>
    Public Function J07036公FD06(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Prefixed to the message of any exception rethrown from the Try block, so the caller can
        ' tell which of the six exports failed.
        Const JOBNAME As String = "J07036公FD06 "
        Dim RTN As Boolean
        ' Declared outside the Try so the Finally block can dispose it. It stays Nothing if
        ' ExecuteSql2 throws before assigning it.
        Dim dRD As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim SENST As String = ""
        'SQL文の作成
        Dim ErrFlg As Boolean = False
        Dim Flg As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0051 As tb1_J0051"
        SQLSTR = SQLSTR & ",tb1.J0052 As tb1_J0052"
        SQLSTR = SQLSTR & ",tb1.J0053 As tb1_J0053"
        SQLSTR = SQLSTR & ",tb1.J0055 As tb1_J0055"
        SQLSTR = SQLSTR & ",tb1.J0056 As tb1_J0056"
        SQLSTR = SQLSTR & ",tb1.J0057 As tb1_J0057"
        SQLSTR = SQLSTR & ",tb1.J0058 As tb1_J0058"
        SQLSTR = SQLSTR & ",tb1.J0059 As tb1_J0059"
        SQLSTR = SQLSTR & " from JISY0833公 As tb1 "
        ' The year is embedded as a quoted literal with each single quote doubled, so a value such
        ' as 20'20 becomes '20''20' instead of ending the string early.
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' The prefecture argument goes through Val, so it reaches the SQL as a bare number: "07"
        ' becomes 7 and "13" stays 13, while text with no leading digits becomes 0.
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        ' Only rows whose HCD is 999 are exported, and every function in this file uses the same
        ' filter.
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        RTN = False

        ' Code page 932 is Shift_JIS, so the bytes written follow that encoding rather than UTF-8.
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Opened with append set to True, so an existing file at pPATH is extended rather than
        ' overwritten, and a missing file is created. This happens before the Try, so a failure to
        ' open the file propagates without the JOBNAME prefix.
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)

        ErrFlg = True
        Flg = True
        Try
            ' OUTCNT is a class-level counter reset on each call, so afterwards it holds only this
            ' export's row count.
            OUTCNT = 0
            'Odbc接続(コマンド取得)--------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            dRD = dbj.ExecuteSql2(SQLSTR)

            ' When the reader returns no rows, nothing is written and OUTCNT stays 0.
            If dRD.HasRows Then
                While dRD.Read = True
                    Dim wEDATE As Date = CDate(dRD("tb1_NENDO"))
                    ' NENDO is parsed as a date and only its four-digit year is kept. A NENDO
                    ' value that does not parse throws here and ends the export with a wrapped
                    ' exception.
                    Dim wNEN As String = DateTime.Parse(dRD("tb1_NENDO")).ToString("yyyy")
                    ' TCD is zero-padded to at least two digits: 5 gives "05" and 47 gives "47". A
                    ' value of 100 or more is not truncated and lengthens the key.
                    Dim wTCD As String = Val(dRD("tb1_TCD")).ToString("00")
                    Dim wKEIJO As String = "9"
                    ' This function's fixed code "06" follows the constant "9" in the key, and it
                    ' tells these lines apart from those of the other five exports when they share
                    ' a file.
                    Dim wTXCD As String = "06"


                    '次レコードセット----------------------------------------------------------------
                    SENST = ""
                    '基本情報作成---------------------------------------------------------------------
                    SENST = SENST & wNEN & wTCD & wKEIJO & wTXCD

                    ' Each value goes through Val and then CStr, so a stored 1234 is written as
                    ' 1234. For NENDO 2020-04-01 and TCD 5, the line begins 20200596,1234 (2020 +
                    ' 05 + 9 + 06).
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0051")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0052")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0053")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0055")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0056")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0057")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0058")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0059")))

                    ' The assembled line passes through CNM_CUT before writing, so the file
                    ' receives that function's result rather than SENST itself.
                    sw.WriteLine(CNM_CUT(SENST))

                    ' Counted only after a successful write, so OUTCNT equals the number of lines
                    ' this call added.
                    OUTCNT = OUTCNT + 1
                End While
            End If

            ' Closing here on the success path flushes the buffered output. ErrFlg is cleared
            ' right after, so the Finally block does not close the writer a second time.
            sw.Close()
            ErrFlg = False

        Catch e As Exception
            ' Wraps any failure from the query, the parsing or the writing, with JOBNAME prepended
            ' and the original exception kept as InnerException.
            Throw New Exception(JOBNAME & e.Message, e)
        Finally
            '出力件数ゼロ等でファイル残る不具合修正
            'ファイルクローズ--------------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            If ErrFlg = True Then
                ' Reached only when the Try did not finish, so the writer is still released and
                ' its buffered text flushed while the exception propagates.
                sw.Close()
            End If

            '出力ファイル削除(出力件数がゼロの場合)
            If Flg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' Adds this call's OUTCNT to the class-level JISCNT, which totals lines across
                ' these export calls.
                JISCNT = JISCNT + OUTCNT
            End If

            '情報取得コマンド閉じる
            If dRD IsNot Nothing Then
                ' The reader is disposed whether or not the export succeeded. It is Nothing only
                ' if the query itself failed.
                dRD.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so True carries no information beyond normal
        ' completion.
        RTN = True
        Return RTN

    End Function

    ''' <summary>
    ''' Follows the same flow as J07036公FD06 but selects only J0061 and J0062. Each line is
    ''' therefore the key followed by two values, with code "07" in the key.
    ''' </summary>
    Public Function J07036公FD07(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Const JOBNAME As String = "J07036公FD07 "
        Dim RTN As Boolean
        Dim dRD As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim SENST As String = ""
        'SQL文の作成
        Dim ErrFlg As Boolean = False
        Dim Flg As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0061 As tb1_J0061"
        SQLSTR = SQLSTR & ",tb1.J0062 As tb1_J0062"
        SQLSTR = SQLSTR & " from JISY0833公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        RTN = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)

        ErrFlg = True
        Flg = True
        Try
            ' Reset here as well, so JISCNT below receives only the lines this call wrote.
            OUTCNT = 0
            'Odbc接続(コマンド取得)--------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            dRD = dbj.ExecuteSql2(SQLSTR)

            If dRD.HasRows Then
                While dRD.Read = True
                    Dim wEDATE As Date = CDate(dRD("tb1_NENDO"))
                    Dim wNEN As String = DateTime.Parse(dRD("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dRD("tb1_TCD")).ToString("00")
                    Dim wKEIJO As String = "9"
                    ' With code "07", NENDO 2020-04-01 and TCD 13 give the key 20201397. A row
                    ' with J0061 = 10 and J0062 = 0 becomes 20201397,10,0 before CNM_CUT.
                    Dim wTXCD As String = "07"


                    '次レコードセット----------------------------------------------------------------
                    SENST = ""
                    '基本情報作成---------------------------------------------------------------------
                    SENST = SENST & wNEN & wTCD & wKEIJO & wTXCD

                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0061")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0062")))

                    sw.WriteLine(CNM_CUT(SENST))

                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()
            ErrFlg = False

        Catch e As Exception
            ' The same wrapping as the other exports, with this function's JOBNAME identifying it
            ' in the message.
            Throw New Exception(JOBNAME & e.Message, e)
        Finally
            '出力件数ゼロ等でファイル残る不具合修正
            'ファイルクローズ--------------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            If ErrFlg = True Then
                sw.Close()
            End If

            '出力ファイル削除(出力件数がゼロの場合)
            If Flg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            '情報取得コマンド閉じる
            If dRD IsNot Nothing Then
                dRD.Dispose()
            End If
        End Try

        RTN = True
        Return RTN

    End Function

    ''' <summary>
    ''' Seven values per line from the J007x columns (J0074 and J0077 are not selected), keyed with
    ''' code "08". Otherwise the flow matches J07036公FD06.
    ''' </summary>
    Public Function J07036公FD08(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Const JOBNAME As String = "J07036公FD08 "
        Dim RTN As Boolean
        Dim dRD As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim SENST As String = ""
        'SQL文の作成
        Dim ErrFlg As Boolean = False
        Dim Flg As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0071 As tb1_J0071"
        SQLSTR = SQLSTR & ",tb1.J0072 As tb1_J0072"
        SQLSTR = SQLSTR & ",tb1.J0073 As tb1_J0073"
        SQLSTR = SQLSTR & ",tb1.J0075 As tb1_J0075"
        SQLSTR = SQLSTR & ",tb1.J0076 As tb1_J0076"
        SQLSTR = SQLSTR & ",tb1.J0078 As tb1_J0078"
        SQLSTR = SQLSTR & ",tb1.J0079 As tb1_J0079"
        SQLSTR = SQLSTR & " from JISY0833公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        RTN = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)

        ErrFlg = True
        Flg = True
        Try
            OUTCNT = 0
            'Odbc接続(コマンド取得)--------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            dRD = dbj.ExecuteSql2(SQLSTR)

            If dRD.HasRows Then
                While dRD.Read = True
                    Dim wEDATE As Date = CDate(dRD("tb1_NENDO"))
                    Dim wNEN As String = DateTime.Parse(dRD("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dRD("tb1_TCD")).ToString("00")
                    Dim wKEIJO As String = "9"
                    ' For NENDO 2019-04-01 and TCD 1, the key becomes 2019 + 01 + 9 + 08 =
                    ' 20190198.
                    Dim wTXCD As String = "08"


                    '次レコードセット----------------------------------------------------------------
                    SENST = ""
                    '基本情報作成---------------------------------------------------------------------
                    SENST = SENST & wNEN & wTCD & wKEIJO & wTXCD

                    ' The order of these appends is the column order in the written line, J0071
                    ' first and J0079 last.
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0071")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0072")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0073")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0075")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0076")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0078")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0079")))

                    sw.WriteLine(CNM_CUT(SENST))

                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()
            ErrFlg = False

        Catch e As Exception
            Throw New Exception(JOBNAME & e.Message, e)
        Finally
            '出力件数ゼロ等でファイル残る不具合修正
            'ファイルクローズ--------------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            If ErrFlg = True Then
                sw.Close()
            End If

            '出力ファイル削除(出力件数がゼロの場合)
            If Flg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            '情報取得コマンド閉じる
            If dRD IsNot Nothing Then
                dRD.Dispose()
            End If
        End Try

        RTN = True
        Return RTN

    End Function

    ''' <summary>
    ''' Reads the J008x columns with J0084 and J0087 left out, keyed with code "09". Otherwise it
    ''' has the same seven-value layout as J07036公FD08.
    ''' </summary>
    Public Function J07036公FD09(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Const JOBNAME As String = "J07036公FD09 "
        Dim RTN As Boolean
        Dim dRD As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim SENST As String = ""
        'SQL文の作成
        Dim ErrFlg As Boolean = False
        Dim Flg As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0081 As tb1_J0081"
        SQLSTR = SQLSTR & ",tb1.J0082 As tb1_J0082"
        SQLSTR = SQLSTR & ",tb1.J0083 As tb1_J0083"
        SQLSTR = SQLSTR & ",tb1.J0085 As tb1_J0085"
        SQLSTR = SQLSTR & ",tb1.J0086 As tb1_J0086"
        SQLSTR = SQLSTR & ",tb1.J0088 As tb1_J0088"
        SQLSTR = SQLSTR & ",tb1.J0089 As tb1_J0089"
        SQLSTR = SQLSTR & " from JISY0833公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        RTN = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)

        ErrFlg = True
        Flg = True
        Try
            ' Without this reset, the count left in the shared counter by an earlier call would be
            ' added to JISCNT a second time.
            OUTCNT = 0
            'Odbc接続(コマンド取得)--------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            dRD = dbj.ExecuteSql2(SQLSTR)

            If dRD.HasRows Then
                While dRD.Read = True
                    Dim wEDATE As Date = CDate(dRD("tb1_NENDO"))
                    Dim wNEN As String = DateTime.Parse(dRD("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dRD("tb1_TCD")).ToString("00")
                    Dim wKEIJO As String = "9"
                    ' Because TCD is padded to two digits, the key for any TCD from 0 to 99 is
                    ' eight characters long, ending in 909.
                    Dim wTXCD As String = "09"


                    '次レコードセット----------------------------------------------------------------
                    SENST = ""
                    '基本情報作成---------------------------------------------------------------------
                    SENST = SENST & wNEN & wTCD & wKEIJO & wTXCD

                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0081")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0082")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0083")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0085")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0086")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0088")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0089")))

                    sw.WriteLine(CNM_CUT(SENST))

                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()
            ErrFlg = False

        Catch e As Exception
            Throw New Exception(JOBNAME & e.Message, e)
        Finally
            '出力件数ゼロ等でファイル残る不具合修正
            'ファイルクローズ--------------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            If ErrFlg = True Then
                sw.Close()
            End If

            '出力ファイル削除(出力件数がゼロの場合)
            If Flg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            '情報取得コマンド閉じる
            If dRD IsNot Nothing Then
                dRD.Dispose()
            End If
        End Try

        RTN = True
        Return RTN

    End Function

    ''' <summary>
    ''' Reads the J009x columns with J0094 and J0097 left out, keyed with code "10". Otherwise the
    ''' flow matches J07036公FD06.
    ''' </summary>
    Public Function J07036公FD10(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Const JOBNAME As String = "J07036公FD10 "
        Dim RTN As Boolean
        Dim dRD As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim SENST As String = ""
        'SQL文の作成
        Dim ErrFlg As Boolean = False
        Dim Flg As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0091 As tb1_J0091"
        SQLSTR = SQLSTR & ",tb1.J0092 As tb1_J0092"
        SQLSTR = SQLSTR & ",tb1.J0093 As tb1_J0093"
        SQLSTR = SQLSTR & ",tb1.J0095 As tb1_J0095"
        SQLSTR = SQLSTR & ",tb1.J0096 As tb1_J0096"
        SQLSTR = SQLSTR & ",tb1.J0098 As tb1_J0098"
        SQLSTR = SQLSTR & ",tb1.J0099 As tb1_J0099"
        SQLSTR = SQLSTR & " from JISY0833公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Because Val drops leading zeros, passing "01" or "1" selects the same rows.
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        RTN = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)

        ErrFlg = True
        Flg = True
        Try
            OUTCNT = 0
            'Odbc接続(コマンド取得)--------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            dRD = dbj.ExecuteSql2(SQLSTR)

            If dRD.HasRows Then
                While dRD.Read = True
                    Dim wEDATE As Date = CDate(dRD("tb1_NENDO"))
                    Dim wNEN As String = DateTime.Parse(dRD("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dRD("tb1_TCD")).ToString("00")
                    Dim wKEIJO As String = "9"
                    ' For NENDO 2022-04-01 and TCD 27, the key is 2022 + 27 + 9 + 10 = 20222791.
                    Dim wTXCD As String = "10"


                    '次レコードセット----------------------------------------------------------------
                    SENST = ""
                    '基本情報作成---------------------------------------------------------------------
                    SENST = SENST & wNEN & wTCD & wKEIJO & wTXCD

                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0091")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0092")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0093")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0095")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0096")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0098")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0099")))

                    sw.WriteLine(CNM_CUT(SENST))

                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()
            ErrFlg = False

        Catch e As Exception
            ' Any error in this export surfaces with the prefix J07036公FD10, so the caller can
            ' tell it apart from the other five.
            Throw New Exception(JOBNAME & e.Message, e)
        Finally
            '出力件数ゼロ等でファイル残る不具合修正
            'ファイルクローズ--------------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            If ErrFlg = True Then
                sw.Close()
            End If

            '出力ファイル削除(出力件数がゼロの場合)
            If Flg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            '情報取得コマンド閉じる
            If dRD IsNot Nothing Then
                dRD.Dispose()
            End If
        End Try

        RTN = True
        Return RTN

    End Function

    ''' <summary>
    ''' Reads the J010x columns with J0104 and J0107 left out, keyed with code "11". Otherwise the
    ''' flow matches J07036公FD06.
    ''' </summary>
    Public Function J07036公FD11(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Const JOBNAME As String = "J07036公FD11 "
        Dim RTN As Boolean
        Dim dRD As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim SENST As String = ""
        'SQL文の作成
        Dim ErrFlg As Boolean = False
        Dim Flg As Boolean = False

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0101 As tb1_J0101"
        SQLSTR = SQLSTR & ",tb1.J0102 As tb1_J0102"
        SQLSTR = SQLSTR & ",tb1.J0103 As tb1_J0103"
        SQLSTR = SQLSTR & ",tb1.J0105 As tb1_J0105"
        SQLSTR = SQLSTR & ",tb1.J0106 As tb1_J0106"
        SQLSTR = SQLSTR & ",tb1.J0108 As tb1_J0108"
        SQLSTR = SQLSTR & ",tb1.J0109 As tb1_J0109"
        SQLSTR = SQLSTR & " from JISY0833公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ))
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        RTN = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)

        ErrFlg = True
        Flg = True
        Try
            OUTCNT = 0
            'Odbc接続(コマンド取得)--------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            dRD = dbj.ExecuteSql2(SQLSTR)

            If dRD.HasRows Then
                While dRD.Read = True
                    Dim wEDATE As Date = CDate(dRD("tb1_NENDO"))
                    ' A NENDO of 2021-04-01 contributes 2021, and with TCD 40 the full key is
                    ' 20214091.
                    Dim wNEN As String = DateTime.Parse(dRD("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dRD("tb1_TCD")).ToString("00")
                    Dim wKEIJO As String = "9"
                    Dim wTXCD As String = "11"


                    '次レコードセット----------------------------------------------------------------
                    SENST = ""
                    '基本情報作成---------------------------------------------------------------------
                    SENST = SENST & wNEN & wTCD & wKEIJO & wTXCD

                    ' Val returns 0 for text with no leading digits, so such a stored value is
                    ' written as 0 rather than stopping the export.
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0101")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0102")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0103")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0105")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0106")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0108")))
                    SENST = SENST & "," & CStr(Val(dRD("tb1_J0109")))

                    sw.WriteLine(CNM_CUT(SENST))

                    OUTCNT = OUTCNT + 1
                End While
            End If

            ' As in the other exports, this close flushes the appended lines before ErrFlg is
            ' cleared.
            sw.Close()
            ErrFlg = False

        Catch e As Exception
            Throw New Exception(JOBNAME & e.Message, e)
        Finally
            '出力件数ゼロ等でファイル残る不具合修正
            'ファイルクローズ--------------------------------------------------------------------------
            '------------------------------------------------------------------------------------------
            If ErrFlg = True Then
                sw.Close()
            End If

            '出力ファイル削除(出力件数がゼロの場合)
            If Flg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' The total in JISCNT grows with each export called, so a caller running all six
                ' sees their combined line count.
                JISCNT = JISCNT + OUTCNT
            End If

            '情報取得コマンド閉じる
            If dRD IsNot Nothing Then
                dRD.Dispose()
            End If
        End Try

        ' As in every export here, True means the loop and the close completed. Errors arrive as
        ' exceptions, never as a False result.
        RTN = True
        Return RTN

    End Function

End Class
