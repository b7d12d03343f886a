' Seven methods each read rows from table JB06012 for one NENDO and one TCD, limited to HCD=888,
' and append them as Shift_JIS (code page 932) CSV lines to the file at pPATH. Each line starts
' with a key made of the four-digit year of NENDO, the TCD padded to two digits and a fixed code
' from 801 to 807 that differs per method, followed by that method's columns converted with Val.
' The file is opened for append, so calling several methods with the same path builds one file
' whose lines are grouped by method in call order. Each call resets OUTCNT to the lines it wrote
' and adds that count to JISCNT. Any failure inside the query or write loop is rethrown with the
' method name prefixed to the message.
Imports TALBETRA.CmnMod
Imports TALBETRA.FPDCLASS
Imports System.IO
Imports System.Text
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' JB62.csv(保険者別所得に係る保険税賦課状況(医療給付費分)) 
    ''' </summary>
    ''' <param name="pPATH">出力先パス</param>
    Public Function JB62FD21(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' OdrRD starts as Nothing so the Finally block can tell whether the query ever returned a
        ' reader before disposing it.
        Dim OdrRD As OdbcDataReader = Nothing
        Dim SQL As String = ""                              'SQL 2011/09/01
        Dim str As String = ""                              '印字文字列 2011/09/01
        Dim fClose As Boolean = False                       'ファイルクローズフラグ 2011/09/01

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.JB0014 As tb1_JB0014"
        SQL = SQL & ",tb1.JB0015 As tb1_JB0015"
        SQL = SQL & ",tb1.JB0016 As tb1_JB0016"
        SQL = SQL & ",tb1.JB0017 As tb1_JB0017"
        SQL = SQL & ",tb1.JB0018 As tb1_JB0018"
        SQL = SQL & " from JB06012 As tb1 "
        ' The year goes in as a quoted literal with single quotes doubled, so it cannot end the
        ' literal early. The prefecture number goes through Val and is written unquoted: "05"
        ' becomes 5, "12a" becomes 12 and non-numeric text becomes 0.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                  & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=888 "

        Dim bRtn As Boolean = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is created before the Try, so a bad path or locked file throws here without
        ' the JB62FD21 prefix and without running the Finally block. In append mode an absent file
        ' is created, and it stays even when no rows match.
        Dim writer As New StreamWriter(pPATH, True, sjis)

        ' fClose marks the writer as still open. It is cleared only after the normal Close, so the
        ' Finally block closes the writer only when an exception skipped that step.
        fClose = True
        Dim fw As Boolean = True
        Try
            ' OUTCNT is reset on each call, so after return it holds only this method's line
            ' count, not a running total.
            OUTCNT = 0
            OdrRD = dbj.ExecuteSql2(SQL)                    '2011/09/01
            ' With no matching rows the loop is skipped and nothing is written, but the method
            ' still completes and returns True.
            If OdrRD.HasRows = True Then
                While OdrRD.Read                            '(データが取得できた場合)
                    Dim DtWork As DateTime = OdrRD("tb1_NENDO")

                    str = ""
                    ' Example: NENDO 2021/04/01 and TCD 5 give 2021 from the parsed date and 05
                    ' from Val(5).ToString("00"), so the key is 202105801. The trailing 801 is
                    ' this method's fixed code.
                    str = str & DateTime.Parse(OdrRD("tb1_NENDO")).ToString("yyyy") & Val(OdrRD("tb1_TCD")).ToString("00") & "801"
                    ' Each amount passes through Val, so the field holds a Double in default
                    ' format; a stored 1234 is written as 1234.
                    str = str & "," & Val(OdrRD("tb1_JB0014"))
                    str = str & "," & Val(OdrRD("tb1_JB0015"))
                    str = str & "," & Val(OdrRD("tb1_JB0016"))
                    str = str & "," & Val(OdrRD("tb1_JB0017"))
                    str = str & "," & Val(OdrRD("tb1_JB0018"))

                    ' The whole line passes through CNM_CUT before it is written, and OUTCNT
                    ' counts each line that reaches the file.
                    writer.WriteLine(CNM_CUT(str))
                    OUTCNT += 1

                End While
            End If

            writer.Close()
            ' Clearing the flag after a successful Close keeps the Finally block from closing the
            ' writer a second time.
            fClose = False
        Catch ex As Exception '                             '例外が発生した時
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so a caller can tell which of the seven sections failed.
            Throw New Exception("JB62FD21 " & ex.Message, ex)
        Finally
            If fClose = True Then
                writer.Close()
            End If

            ' fw is set True at its declaration and never changed, so the Else branch runs on
            ' every call, including failed ones. JISCNT therefore grows by however many lines were
            ' written before any error.
            If fw = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed in Finally so it is released on both the success and the
            ' failure paths.
            If OdrRD IsNot Nothing Then OdrRD.Dispose()
        End Try

        ' Reaching this point means no exception escaped, so the result is always True. Failure
        ' shows only as a thrown exception.
        bRtn = True
        Return bRtn

    End Function

    ''' <summary>
    ''' JB62.csv(保険者別所得に係る保険税賦課状況(後期高齢者支援金分))
    ''' </summary>
    ''' <param name="pPATH">出力先パス</param>
    Public Function JB62FD22(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim OdrRD As OdbcDataReader = Nothing
        Dim SQL As String = ""                              'SQL 2011/09/01
        Dim str As String = ""                              '印字文字列 2011/09/01
        Dim fClose As Boolean = False                       'ファイルクローズフラグ 2011/09/01

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        ' This section reads JB0021, JB0022 and JB0024 through JB0028, so each line carries seven
        ' amounts in this order after the key.
        SQL = SQL & ",tb1.JB0021 As tb1_JB0021"
        SQL = SQL & ",tb1.JB0022 As tb1_JB0022"
        SQL = SQL & ",tb1.JB0024 As tb1_JB0024"
        SQL = SQL & ",tb1.JB0025 As tb1_JB0025"
        SQL = SQL & ",tb1.JB0026 As tb1_JB0026"
        SQL = SQL & ",tb1.JB0027 As tb1_JB0027"
        SQL = SQL & ",tb1.JB0028 As tb1_JB0028"
        SQL = SQL & " from JB06012 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                  & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=888 "

        Dim bRtn As Boolean = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Appending to the same pPATH as the other JB62 methods places these lines after any
        ' already written there.
        Dim writer As New StreamWriter(pPATH, True, sjis)

        fClose = True
        Dim fw As Boolean = True
        Try
            ' OUTCNT is overwritten here, so a caller that needs the previous section's count must
            ' read it before calling this method.
            OUTCNT = 0
            OdrRD = dbj.ExecuteSql2(SQL)                    '2011/09/01
            If OdrRD.HasRows = True Then
                While OdrRD.Read                            '(データが取得できた場合)
                    Dim DtWork As DateTime = OdrRD("tb1_NENDO")

                    str = ""
                    ' The key is built as in JB62FD21 but ends in 802, e.g. 202105802, so lines
                    ' from each section stay distinct in the shared file.
                    str = str & DateTime.Parse(OdrRD("tb1_NENDO")).ToString("yyyy") & Val(OdrRD("tb1_TCD")).ToString("00") & "802"
                    str = str & "," & Val(OdrRD("tb1_JB0021"))
                    str = str & "," & Val(OdrRD("tb1_JB0022"))
                    str = str & "," & Val(OdrRD("tb1_JB0024"))
                    str = str & "," & Val(OdrRD("tb1_JB0025"))
                    str = str & "," & Val(OdrRD("tb1_JB0026"))
                    str = str & "," & Val(OdrRD("tb1_JB0027"))
                    str = str & "," & Val(OdrRD("tb1_JB0028"))

                    writer.WriteLine(CNM_CUT(str))
                    OUTCNT += 1

                End While
            End If

            writer.Close()
            fClose = False
        Catch ex As Exception '                             '例外が発生した時
            ' Only failures inside the Try get the JB62FD22 prefix; a failure to open the file
            ' above propagates unchanged.
            Throw New Exception("JB62FD22 " & ex.Message, ex)
        Finally
            If fClose = True Then
                writer.Close()
            End If

            If fw = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' Lines written by this section are added to JISCNT here, in the same way as in
                ' the other six methods.
                JISCNT = JISCNT + OUTCNT
            End If

            If OdrRD IsNot Nothing Then OdrRD.Dispose()
        End Try

        bRtn = True
        Return bRtn

    End Function

    ''' <summary>
    ''' JB62.csv(保険者別所得に係る保険税賦課状況(介護納付金分))
    ''' </summary>
    ''' <param name="pPATH">出力先パス</param>
    Public Function JB62FD23(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim OdrRD As OdbcDataReader = Nothing
        Dim SQL As String = ""                              'SQL 2011/09/01
        Dim str As String = ""                              '印字文字列 2011/09/01
        Dim fClose As Boolean = False                       'ファイルクローズフラグ 2011/09/01

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        ' This section reads JB0031, JB0032 and JB0034 through JB0038, giving seven amounts per
        ' line in this order.
        SQL = SQL & ",tb1.JB0031 As tb1_JB0031"
        SQL = SQL & ",tb1.JB0032 As tb1_JB0032"
        SQL = SQL & ",tb1.JB0034 As tb1_JB0034"
        SQL = SQL & ",tb1.JB0035 As tb1_JB0035"
        SQL = SQL & ",tb1.JB0036 As tb1_JB0036"
        SQL = SQL & ",tb1.JB0037 As tb1_JB0037"
        SQL = SQL & ",tb1.JB0038 As tb1_JB0038"
        SQL = SQL & " from JB06012 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                  & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=888 "

        Dim bRtn As Boolean = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer As New StreamWriter(pPATH, True, sjis)

        fClose = True
        Dim fw As Boolean = True
        Try
            ' OUTCNT restarts at zero for this section, independent of the counts of the earlier
            ' calls.
            OUTCNT = 0
            OdrRD = dbj.ExecuteSql2(SQL)                    '2011/09/01
            If OdrRD.HasRows = True Then
                While OdrRD.Read                            '(データが取得できた場合)
                    Dim DtWork As DateTime = OdrRD("tb1_NENDO")

                    str = ""
                    ' The key ends in 803; with NENDO 2021/04/01 and TCD 5 a line starts
                    ' 202105803.
                    str = str & DateTime.Parse(OdrRD("tb1_NENDO")).ToString("yyyy") & Val(OdrRD("tb1_TCD")).ToString("00") & "803"
                    str = str & "," & Val(OdrRD("tb1_JB0031"))
                    str = str & "," & Val(OdrRD("tb1_JB0032"))
                    str = str & "," & Val(OdrRD("tb1_JB0034"))
                    str = str & "," & Val(OdrRD("tb1_JB0035"))
                    str = str & "," & Val(OdrRD("tb1_JB0036"))
                    str = str & "," & Val(OdrRD("tb1_JB0037"))
                    str = str & "," & Val(OdrRD("tb1_JB0038"))

                    writer.WriteLine(CNM_CUT(str))
                    OUTCNT += 1

                End While
            End If

            writer.Close()
            fClose = False
        Catch ex As Exception '                             '例外が発生した時
            ' The message gains the prefix JB62FD23 while the inner exception keeps the original
            ' stack trace.
            Throw New Exception("JB62FD23 " & ex.Message, ex)
        Finally
            If fClose = True Then
                writer.Close()
            End If

            If fw = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If OdrRD IsNot Nothing Then OdrRD.Dispose()
        End Try

        bRtn = True
        Return bRtn

    End Function

    ''' <summary>
    ''' JB62.csv(保険者別所得に係る保険税賦課状況(保健事業支援・予防・健康づくり納付金分))
    ''' </summary>
    ''' <param name="pPATH">出力先パス</param>
    Public Function JB62FD24(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim OdrRD As OdbcDataReader = Nothing
        Dim SQL As String = ""                              'SQL 2011/09/01
        Dim str As String = ""                              '印字文字列 2011/09/01
        Dim fClose As Boolean = False                       'ファイルクローズフラグ 2011/09/01

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        ' Only one amount column is read, so each line is the key plus a single field.
        SQL = SQL & ",tb1.JB0041 As tb1_JB0041"
        SQL = SQL & " from JB06012 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                  & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=888 "

        Dim bRtn As Boolean = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer As New StreamWriter(pPATH, True, sjis)

        fClose = True
        Dim fw As Boolean = True
        Try
            OUTCNT = 0
            OdrRD = dbj.ExecuteSql2(SQL)                    '2011/09/01
            If OdrRD.HasRows = True Then
                While OdrRD.Read                            '(データが取得できた場合)
                    Dim DtWork As DateTime = OdrRD("tb1_NENDO")

                    str = ""
                    str = str & DateTime.Parse(OdrRD("tb1_NENDO")).ToString("yyyy") & Val(OdrRD("tb1_TCD")).ToString("00") & "804"
                    str = str & "," & Val(OdrRD("tb1_JB0041"))

                    writer.WriteLine(CNM_CUT(str))
                    OUTCNT += 1

                End While
            End If

            writer.Close()
            fClose = False
        Catch ex As Exception '                             '例外が発生した時
            Throw New Exception("JB62FD24 " & ex.Message, ex)
        Finally
            If fClose = True Then
                writer.Close()
            End If

            ' The counter update works as in JB62FD21, so a section with no rows adds zero to
            ' JISCNT.
            If fw = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If OdrRD IsNot Nothing Then OdrRD.Dispose()
        End Try

        bRtn = True
        Return bRtn

    End Function

    ''' <summary>
    ''' JB62.csv(保険者別所得に係る保険税賦課状況(保険者努力支援分の事業費))
    ''' </summary>
    ''' <param name="pPATH">出力先パス</param>
    Public Function JB62FD25(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim OdrRD As OdbcDataReader = Nothing
        Dim SQL As String = ""                              'SQL 2011/09/01
        Dim str As String = ""                              '印字文字列 2011/09/01
        Dim fClose As Boolean = False                       'ファイルクローズフラグ 2011/09/01

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        ' Like JB62FD24, this section reads a single amount, here JB0051.
        SQL = SQL & ",tb1.JB0051 As tb1_JB0051"
        SQL = SQL & " from JB06012 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                  & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=888 "

        Dim bRtn As Boolean = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer As New StreamWriter(pPATH, True, sjis)

        fClose = True
        Dim fw As Boolean = True
        Try
            OUTCNT = 0
            OdrRD = dbj.ExecuteSql2(SQL)                    '2011/09/01
            If OdrRD.HasRows = True Then
                While OdrRD.Read                            '(データが取得できた場合)
                    Dim DtWork As DateTime = OdrRD("tb1_NENDO")

                    str = ""
                    ' The key ends in 805, followed by one Val-converted field.
                    str = str & DateTime.Parse(OdrRD("tb1_NENDO")).ToString("yyyy") & Val(OdrRD("tb1_TCD")).ToString("00") & "805"
                    str = str & "," & Val(OdrRD("tb1_JB0051"))

                    writer.WriteLine(CNM_CUT(str))
                    OUTCNT += 1

                End While
            End If

            writer.Close()
            fClose = False
        Catch ex As Exception '                             '例外が発生した時
            ' Errors from the query, the read loop or CNM_CUT all reach this Catch and are wrapped
            ' with the method name.
            Throw New Exception("JB62FD25 " & ex.Message, ex)
        Finally
            If fClose = True Then
                writer.Close()
            End If

            If fw = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If OdrRD IsNot Nothing Then OdrRD.Dispose()
        End Try

        bRtn = True
        Return bRtn

    End Function

    ''' <summary>
    ''' JB62.csv(保険者別所得に係る保険税賦課状況(保険者努力支援分の保険税))
    ''' </summary>
    ''' <param name="pPATH">出力先パス</param>
    Public Function JB62FD26(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim OdrRD As OdbcDataReader = Nothing
        Dim SQL As String = ""                              'SQL 2011/09/01
        Dim str As String = ""                              '印字文字列 2011/09/01
        Dim fClose As Boolean = False                       'ファイルクローズフラグ 2011/09/01

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        ' A single amount, JB0061, is read for this section.
        SQL = SQL & ",tb1.JB0061 As tb1_JB0061"
        SQL = SQL & " from JB06012 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                  & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=888 "

        Dim bRtn As Boolean = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer As New StreamWriter(pPATH, True, sjis)

        fClose = True
        Dim fw As Boolean = True
        Try
            OUTCNT = 0
            OdrRD = dbj.ExecuteSql2(SQL)                    '2011/09/01
            If OdrRD.HasRows = True Then
                While OdrRD.Read                            '(データが取得できた場合)
                    Dim DtWork As DateTime = OdrRD("tb1_NENDO")

                    str = ""
                    ' The key ends in 806; with TCD 47 the middle part is 47, and only values of
                    ' 100 or more would widen beyond two digits.
                    str = str & DateTime.Parse(OdrRD("tb1_NENDO")).ToString("yyyy") & Val(OdrRD("tb1_TCD")).ToString("00") & "806"
                    str = str & "," & Val(OdrRD("tb1_JB0061"))

                    writer.WriteLine(CNM_CUT(str))
                    OUTCNT += 1

                End While
            End If

            writer.Close()
            fClose = False
        Catch ex As Exception '                             '例外が発生した時
            ' Callers see the JB62FD26 prefix, which separates this failure from those of the 805
            ' and 807 sections.
            Throw New Exception("JB62FD26 " & ex.Message, ex)
        Finally
            If fClose = True Then
                writer.Close()
            End If

            If fw = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If OdrRD IsNot Nothing Then OdrRD.Dispose()
        End Try

        bRtn = True
        Return bRtn

    End Function

    ''' <summary>
    ''' JB62.csv(保険者別所得に係る保険税賦課状況(任意給付等))
    ''' </summary>
    ''' <param name="pPATH">出力先パス</param>
    Public Function JB62FD27(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim OdrRD As OdbcDataReader = Nothing
        Dim SQL As String = ""                              'SQL 2011/09/01
        Dim str As String = ""                              '印字文字列 2011/09/01
        Dim fClose As Boolean = False                       'ファイルクローズフラグ 2011/09/01

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        ' This section reads six columns, JB0073 through JB0078, written in this order after the
        ' key.
        SQL = SQL & ",tb1.JB0073 As tb1_JB0073"
        SQL = SQL & ",tb1.JB0074 As tb1_JB0074"
        SQL = SQL & ",tb1.JB0075 As tb1_JB0075"
        SQL = SQL & ",tb1.JB0076 As tb1_JB0076"
        SQL = SQL & ",tb1.JB0077 As tb1_JB0077"
        SQL = SQL & ",tb1.JB0078 As tb1_JB0078"
        SQL = SQL & " from JB06012 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                  & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=888 "

        Dim bRtn As Boolean = False

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer As New StreamWriter(pPATH, True, sjis)

        fClose = True
        Dim fw As Boolean = True
        Try
            OUTCNT = 0
            OdrRD = dbj.ExecuteSql2(SQL)                    '2011/09/01
            If OdrRD.HasRows = True Then
                While OdrRD.Read                            '(データが取得できた場合)
                    Dim DtWork As DateTime = OdrRD("tb1_NENDO")

                    str = ""
                    ' The key ends in 807, the last code in the 801 to 807 series used by these
                    ' methods.
                    str = str & DateTime.Parse(OdrRD("tb1_NENDO")).ToString("yyyy") & Val(OdrRD("tb1_TCD")).ToString("00") & "807"
                    str = str & "," & Val(OdrRD("tb1_JB0073"))
                    str = str & "," & Val(OdrRD("tb1_JB0074"))
                    str = str & "," & Val(OdrRD("tb1_JB0075"))
                    str = str & "," & Val(OdrRD("tb1_JB0076"))
                    str = str & "," & Val(OdrRD("tb1_JB0077"))
                    str = str & "," & Val(OdrRD("tb1_JB0078"))

                    writer.WriteLine(CNM_CUT(str))
                    OUTCNT += 1

                End While
            End If

            writer.Close()
            fClose = False
        Catch ex As Exception '                             '例外が発生した時
            Throw New Exception("JB62FD27 " & ex.Message, ex)
        Finally
            If fClose = True Then
                writer.Close()
            End If

            If fw = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' After this final section, JISCNT includes the lines from every JB62 method
                ' called with the same counters.
                JISCNT = JISCNT + OUTCNT
            End If

            If OdrRD IsNot Nothing Then OdrRD.Dispose()
        End Try

        ' As in the other six methods, True is returned whenever no exception escaped.
        bRtn = True
        Return bRtn

    End Function
End Class
