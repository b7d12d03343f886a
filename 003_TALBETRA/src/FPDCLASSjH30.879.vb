' Exports rows from several database tables into Shift_JIS comma-separated text files, one table
' and one year/prefecture filter per method. Each method builds a SELECT, opens a StreamWriter on
' pPATH, writes one line per row led by a key of the four-digit year, the two-digit TCD and a
' three-digit code, and then closes the file in Finally. The methods work in pairs on one path:
' the first (JB5CFD01, JB5DFD01, JB61FD01) creates or overwrites the file, and the second
' (JB5CFD02, JB5DFD02, JB61FD02) appends to it, so each first method must run before its partner.
' All of them share the fields OUTCNT (rows written by the current call) and JISCNT (running
' total), and they read through dbj.ExecuteSql2, CNM_CUT and Refer.
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Starts the JB05121 file: it overwrites pPATH and deletes it again if no row is written, so a
    ''' zero-row result leaves no file unless JB5CFD02 later creates one.
    ''' </summary>
    Public Function JB5CFD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim sqlDr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQLWK As String = ""
        Dim OUTREC As String = ""
        Dim fileopen As Boolean = False
        Dim Success_flg As Boolean = False

        SQL = ""
        SQL = SQL & "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.JB0002 As tb1_JB0002"
        SQL = SQL & ",tb1.JB0010 As tb1_JB0010"
        SQL = SQL & ",tb1.JB0011 As tb1_JB0011"
        SQL = SQL & ",tb1.JB0012 As tb1_JB0012"
        SQL = SQL & ",tb1.JB0013 As tb1_JB0013"
        SQL = SQL & ",tb1.JB0014 As tb1_JB0014"
        SQL = SQL & " from JB05121 As tb1 "
        ' NENDO is compared as a quoted string with any single quote doubled, while the prefecture
        ' code passes through Val, so only a number reaches the SQL; for example "13" gives 13 and
        ' "abc" gives 0.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & " ORDER BY NENDO ASC , TCD ASC , JB0002 ASC "

        JB5CFD01 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' The writer is created before Try, so a failure to open pPATH propagates unwrapped and
        ' Finally does not run; passing False truncates any existing file.
        Dim sw As New System.IO.StreamWriter(pPATH, False, enc)
        fileopen = True
        Try

            OUTCNT = 0

            sqlDr = dbj.ExecuteSql2(SQL)

            ' With no rows nothing is written and OUTCNT stays 0, which makes Finally delete the
            ' empty file.
            If sqlDr.HasRows = True Then

                While sqlDr.Read() = True
                    ' CDate throws on a NENDO value that cannot be converted, before any text for
                    ' that row is written; the exception is then wrapped by the Catch below.
                    Dim tb1_NENDO As Date = CDate(sqlDr("tb1_NENDO"))
                    Dim NENDO As String = Date.Parse(sqlDr("tb1_NENDO")).ToString("yyyy")
                    Dim TCD As String = Val(sqlDr("tb1_TCD")).ToString("00")
                    Dim tb1_JB0002 As String = sqlDr("tb1_JB0002")
                    OUTREC = ""
                    ' Key example: TCD 7 and JB0002 12 give "07" and "012", so the key is the year
                    ' followed by "07012".
                    OUTREC = OUTREC & Date.Parse(sqlDr("tb1_NENDO")).ToString("yyyy") & Val(sqlDr("tb1_TCD")).ToString("00") & Val(sqlDr("tb1_JB0002")).ToString("000")

                    ' A null or empty JB0010 yields a bare comma, so the line keeps the same
                    ' column count whether the name is present or not; otherwise the value is
                    ' wrapped in double quotes.
                    If IsDBNull(sqlDr("tb1_JB0010")) = False Then
                        If sqlDr("tb1_JB0010") <> "" Then
                            OUTREC = OUTREC & ",""" & sqlDr("tb1_JB0010") & """"
                        Else
                            OUTREC = OUTREC & ","
                        End If
                    Else
                        OUTREC = OUTREC & ","
                    End If
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0011"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0012"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0013"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0014"))

                    ' Every record passes through CNM_CUT before writing, and OUTCNT counts only
                    ' lines actually written.
                    sw.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            ' Closing here and clearing fileopen stops Finally from closing the writer a second
            ' time.
            sw.Close()
            fileopen = False

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("JB5CFD01 " + ex.Message, ex)
        Finally
            ' The writer must be closed before the Delete below, or the file would still be held
            ' open.
            If fileopen = True Then
                sw.Close()
            End If
            ' Success_flg is never set in this method, so the file is removed exactly when no row
            ' was written; if an exception stops the loop after some rows, the partial file is
            ' kept and those rows are still added to JISCNT.
            If Success_flg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If sqlDr IsNot Nothing Then
                sqlDr.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, so the function returns True whenever it returns
        ' normally.
        JB5CFD01 = True
    End Function

    ''' <summary>
    ''' Appends the JB05122 rows to the file started by JB5CFD01, keyed by HCD, with the same
    ''' six-column layout.
    ''' </summary>
    Public Function JB5CFD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim sqlDr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQLWK As String = ""
        Dim OUTREC As String = ""
        Dim fileopen As Boolean = False
        Dim Success_flg As Boolean = False

        SQL = ""
        SQL = SQL & "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.HCD As tb1_HCD"
        SQL = SQL & ",tb1.JB0911 As tb1_JB0911"
        SQL = SQL & ",tb1.JB0912 As tb1_JB0912"
        SQL = SQL & ",tb1.JB0913 As tb1_JB0913"
        SQL = SQL & ",tb1.JB0914 As tb1_JB0914"
        SQL = SQL & " from JB05122 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

        JB5CFD02 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' True opens in append mode, which also creates pPATH if JB5CFD01 deleted it or never ran.
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)
        fileopen = True
        ' Setting Success_flg here means Finally never deletes the file for this method and always
        ' adds OUTCNT to JISCNT, even for zero rows.
        Success_flg = True
        Try

            OUTCNT = 0

            sqlDr = dbj.ExecuteSql2(SQL)

            If sqlDr.HasRows = True Then

                While sqlDr.Read() = True
                    Dim tb1_NENDO As Date = CDate(sqlDr("tb1_NENDO"))
                    Dim NENDO As String = Date.Parse(sqlDr("tb1_NENDO")).ToString("yyyy")
                    Dim TCD As String = Val(sqlDr("tb1_TCD")).ToString("00")
                    OUTREC = ""
                    OUTREC = OUTREC & Date.Parse(sqlDr("tb1_NENDO")).ToString("yyyy") & Val(sqlDr("tb1_TCD")).ToString("00") & Val(sqlDr("tb1_HCD")).ToString("000")

                    ' An empty second column stands in for the name column written by JB5CFD01,
                    ' keeping both record types at six columns.
                    OUTREC = OUTREC & "," & "" & ""
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0911"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0912"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0913"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0914"))

                    sw.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()
            fileopen = False

        Catch ex As Exception
            Throw New Exception("JB5CFD02 " + ex.Message, ex)
        Finally
            If fileopen = True Then
                sw.Close()
            End If
            If Success_flg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If sqlDr IsNot Nothing Then
                sqlDr.Dispose()
            End If
        End Try

        JB5CFD02 = True
    End Function

    ''' <summary>
    ''' Starts the JB05131 file for codes 1 to 299, replacing HCD with an old code when one is found
    ''' in 保険者マスタ and adding the name from the same table.
    ''' </summary>
    Public Function JB5DFD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim sqlDr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQLWK As String = ""
        Dim OUTREC As String = ""
        Dim fileopen As Boolean = False
        Dim Success_flg As Boolean = False

        SQL = ""
        SQL = SQL & "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.HCD As tb1_HCD"
        SQL = SQL & ",tb1.TCD  As tb1_TCD "
        SQL = SQL & ",tb1.JB0011 As tb1_JB0011"
        SQL = SQL & ",tb1.JB0012 As tb1_JB0012"
        SQL = SQL & " from JB05131 As tb1 "
        ' The literals 001 and 299 are read as the numbers 1 and 299, so only rows with HCD in
        ' that inclusive range are exported.
        SQL = SQL & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " and  tb1.HCD between 001 and 299 "
        SQL = SQL & " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

        JB5DFD01 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, False, enc)
        fileopen = True
        Try

            OUTCNT = 0

            sqlDr = dbj.ExecuteSql2(SQL)

            If sqlDr.HasRows = True Then

                While sqlDr.Read() = True
                    Dim tb1_NENDO As Date = CDate(sqlDr("tb1_NENDO"))
                    Dim NENDO As String = Date.Parse(sqlDr("tb1_NENDO")).ToString("yyyy")
                    Dim TCD As String = Val(sqlDr("tb1_TCD")).ToString("00")

                    ' The old code is matched on HCD and TCD, as the name lookup below also
                    ' matches on TCD.
                    Dim WK_HCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & sqlDr("tb1_HCD") & " and TCD=" & sqlDr("tb1_TCD"))
                    ' A result of "0" is treated the same as no old code.
                    If WK_HCD = "0" Then WK_HCD = ""
                    ' When no old code is found the row's own HCD is used, so every row still gets
                    ' a three-digit code.
                    Dim OUT_HCD As String = If(WK_HCD <> "", WK_HCD, sqlDr("tb1_HCD"))

                    OUTREC = ""
                    ' Example: an old code of 45 gives "045" in the key, even though the query
                    ' filtered on the current HCD.
                    OUTREC = OUTREC & Date.Parse(sqlDr("tb1_NENDO")).ToString("yyyy") & Val(sqlDr("tb1_TCD")).ToString("00") & Val(OUT_HCD).ToString("000")
                    ' The name is looked up by the current HCD, not by OUT_HCD, and is quoted even
                    ' when the lookup returns an empty string.
                    OUTREC = OUTREC & ",""" & Refer("保険者マスタ", "HNM", "TCD=" & sqlDr("tb1_TCD") & " AND " & "HCD" & "=" & sqlDr("tb1_HCD")) & """"
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0011"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0012"))

                    sw.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()
            fileopen = False

        Catch ex As Exception
            Throw New Exception("JB5DFD01 " + ex.Message, ex)
        Finally
            If fileopen = True Then
                sw.Close()
            End If
            If Success_flg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If sqlDr IsNot Nothing Then
                sqlDr.Dispose()
            End If
        End Try

        JB5DFD01 = True
    End Function

    ''' <summary>
    ''' Appends the JB05132 rows to the JB5DFD01 file as four columns: the key, 件数03 and two numeric
    ''' values.
    ''' </summary>
    Public Function JB5DFD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim sqlDr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQLWK As String = ""
        Dim OUTREC As String = ""
        Dim fileopen As Boolean = False
        Dim Success_flg As Boolean = False

        SQL = ""
        SQL = SQL & "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.HCD03 As tb1_HCD03"
        SQL = SQL & ",tb1.件数03 As tb1_件数03"
        SQL = SQL & ",tb1.JB001103 As tb1_JB001103"
        SQL = SQL & ",tb1.JB001203 As tb1_JB001203"
        SQL = SQL & " from JB05132 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' Rows are ordered by HCD03 because HCD03, not HCD, supplies the code in this table's key.
        SQL = SQL & " ORDER BY NENDO ASC , TCD ASC , HCD03 ASC "

        JB5DFD02 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Append mode as in JB5CFD02; because Success_flg is set below, a zero-row result never
        ' deletes the file.
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)
        fileopen = True
        Success_flg = True
        Try

            OUTCNT = 0

            sqlDr = dbj.ExecuteSql2(SQL)

            If sqlDr.HasRows = True Then

                While sqlDr.Read() = True
                    Dim tb1_NENDO As Date = CDate(sqlDr("tb1_NENDO"))
                    Dim NENDO As String = Date.Parse(sqlDr("tb1_NENDO")).ToString("yyyy")
                    Dim TCD As String = Val(sqlDr("tb1_TCD")).ToString("00")
                    Dim tb1_HCD03 As String = sqlDr("tb1_HCD03")
                    OUTREC = ""
                    ' Unlike JB5DFD01, HCD03 is written as it is, with no old-code lookup.
                    OUTREC = OUTREC & Date.Parse(sqlDr("tb1_NENDO")).ToString("yyyy") & Val(sqlDr("tb1_TCD")).ToString("00") & Val(sqlDr("tb1_HCD03")).ToString("000")
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_件数03"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB001103"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB001203"))

                    sw.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()
            fileopen = False

        Catch ex As Exception
            Throw New Exception("JB5DFD02 " + ex.Message, ex)
        Finally
            If fileopen = True Then
                sw.Close()
            End If
            If Success_flg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If sqlDr IsNot Nothing Then
                sqlDr.Dispose()
            End If
        End Try

        JB5DFD02 = True
    End Function

    ''' <summary>
    ''' Starts the JB06011 file from the HCD=999 row for the year and prefecture, writing it under
    ''' the fixed code 901.
    ''' </summary>
    Public Function JB61FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim sqlDr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQLWK As String = ""
        Dim OUTREC As String = ""
        Dim fileopen As Boolean = False
        Dim Success_flg As Boolean = False

        SQL = ""
        SQL = SQL & "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.JB0011 As tb1_JB0011"
        SQL = SQL & ",tb1.JB0012 As tb1_JB0012"
        SQL = SQL & ",tb1.JB0013 As tb1_JB0013"
        SQL = SQL & " from JB06011 As tb1 "
        ' The query has no ORDER BY, so if several HCD=999 rows match, the order of their lines is
        ' not fixed.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        JB61FD01 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, False, enc)
        fileopen = True
        Try

            OUTCNT = 0

            sqlDr = dbj.ExecuteSql2(SQL)

            If sqlDr.HasRows = True Then

                While sqlDr.Read() = True
                    Dim tb1_NENDO As Date = CDate(sqlDr("tb1_NENDO"))
                    OUTREC = ""
                    ' The fixed suffix "901" takes the place of the HCD, so the row is keyed as
                    ' the year, the two-digit TCD and 901.
                    OUTREC = OUTREC & Date.Parse(sqlDr("tb1_NENDO")).ToString("yyyy") & Val(sqlDr("tb1_TCD")).ToString("00") & "901"
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0011"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0012"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0013"))

                    sw.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()
            fileopen = False

        Catch ex As Exception
            Throw New Exception("JB61FD01 " + ex.Message, ex)
        Finally
            If fileopen = True Then
                sw.Close()
            End If
            ' As in JB5CFD01, this method leaves Success_flg False, so a zero-row result deletes
            ' the file and adds nothing to JISCNT.
            If Success_flg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If sqlDr IsNot Nothing Then
                sqlDr.Dispose()
            End If
        End Try

        JB61FD01 = True
    End Function

    ''' <summary>
    ''' Reads the same JB06011 HCD=999 rows as JB61FD01 and appends a second record per row under
    ''' code 902, with seven numeric columns.
    ''' </summary>
    Public Function JB61FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim sqlDr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQLWK As String = ""
        Dim OUTREC As String = ""
        Dim fileopen As Boolean = False
        Dim Success_flg As Boolean = False

        SQL = ""
        SQL = SQL & "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.JB0021 As tb1_JB0021"
        SQL = SQL & ",tb1.JB0022 As tb1_JB0022"
        SQL = SQL & ",tb1.JB0023 As tb1_JB0023"
        SQL = SQL & ",tb1.JB0024 As tb1_JB0024"
        SQL = SQL & ",tb1.JB0025 As tb1_JB0025"
        SQL = SQL & ",tb1.JB0026 As tb1_JB0026"
        SQL = SQL & ",tb1.JB0028 As tb1_JB0028"
        SQL = SQL & " from JB06011 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        JB61FD02 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Appends to the file from JB61FD01; it must run after JB61FD01, whose overwrite would
        ' otherwise discard these lines.
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)
        fileopen = True
        Success_flg = True
        Try

            OUTCNT = 0

            sqlDr = dbj.ExecuteSql2(SQL)

            If sqlDr.HasRows = True Then

                While sqlDr.Read() = True
                    Dim tb1_NENDO As Date = CDate(sqlDr("tb1_NENDO"))
                    OUTREC = ""
                    ' The suffix "902" separates these lines from the "901" lines that JB61FD01
                    ' writes for the same year and prefecture.
                    OUTREC = OUTREC & Date.Parse(sqlDr("tb1_NENDO")).ToString("yyyy") & Val(sqlDr("tb1_TCD")).ToString("00") & "902"
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0021"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0022"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0023"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0024"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0025"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0026"))
                    OUTREC = OUTREC & "," & Val(sqlDr("tb1_JB0028"))

                    sw.WriteLine(CNM_CUT(OUTREC))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()
            fileopen = False

        Catch ex As Exception
            Throw New Exception("JB61FD02 " + ex.Message, ex)
        Finally
            If fileopen = True Then
                sw.Close()
            End If
            ' With Success_flg already True, this branch never deletes, so JISCNT always gains
            ' this call's OUTCNT.
            If Success_flg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If sqlDr IsNot Nothing Then
                sqlDr.Dispose()
            End If
        End Try

        JB61FD02 = True
    End Function

End Class
