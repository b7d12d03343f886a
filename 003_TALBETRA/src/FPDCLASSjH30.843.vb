' Six export functions each select the HCD=999 rows of one table for a given NENDO and TCD, and
' write each row as one Shift-JIS line to the file at pPATH. J07035公FD20 reads JISY0823公 and the
' five J07036公 functions read JISY0833公. Every line starts with a key built from the four-digit
' NENDO year, the two-digit TCD, the digit 9 and a two-character code fixed per function (20, or
' 01 to 05), then comma-separated column values, and it passes through CNM_CUT before being
' written. J07036公FD01 opens pPATH in overwrite mode while the others append, so when they share a
' path FD01 must run first or it discards lines already written. Each call resets the shared
' counter OUTCNT to its own line count and adds it to the running total JISCNT.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class FPDCLASSjH30
    'データベースオブジェクト
    'データ連番

    Public Function J07035公FD20(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' RD stays Nothing until ExecuteSql2 returns, so the Finally block disposes a reader only
        ' when the query actually produced one.
        Dim RD As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wrddata As String = ""
        ' OutFileOpen is set once the writer opens and cleared after the normal Close, so the
        ' Finally block closes the writer only on the error path.
        Dim OutFileOpen As Boolean = False
        ' HaveData steers the cleanup in Finally: while it is False and no line was written, the
        ' file is deleted. This function sets it True before the Try, so its file is kept even
        ' when the query returns no rows.
        Dim HaveData As Boolean = False

        '抽出データ実行
        sql = "select "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ",tb1.TCD As tb1_TCD"
        sql = sql & ",tb1.J0191 As tb1_J0191"
        sql = sql & ",tb1.J0192 As tb1_J0192"
        sql = sql & ",tb1.J0193 As tb1_J0193"
        sql = sql & " from JISY0823公 As tb1 "
        ' NENDO goes into the SQL as a quoted literal with single quotes doubled, e.g. O'X becomes
        ' 'O''X', so the value cannot end the literal early.
        sql = sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        ' Val keeps only the leading number of the parameter text, so "13" gives 13 and text with
        ' no leading digits gives 0; only a number is placed in the SQL.
        sql = sql & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        sql = sql & "  and   tb1.HCD=999 "

        ' The False set here is replaced by True at the end. Any error leaves through the Throw in
        ' Catch instead, so a call that returns at all returns True and failure reaches the caller
        ' as an exception.
        J07035公FD20 = False
        ' Code page 932 is Shift-JIS, the encoding of every line written to the output file.
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode adds lines after whatever the file already holds and creates the file if it
        ' is absent. The writer opens before the Try, so an error here reaches the caller
        ' unwrapped and skips the Finally cleanup.
        Dim writer As New System.IO.StreamWriter(pPATH, True, sjis)
        OutFileOpen = True
        HaveData = True

        Try
            ' OUTCNT is reset per call so it counts only this function's lines before Finally adds
            ' it to JISCNT.
            OUTCNT = 0
            RD = dbj.ExecuteSql2(sql)
            ' With no rows the loop is skipped, nothing is appended and OUTCNT stays 0.
            If RD.HasRows = True Then
                While RD.Read
                    ' Assigning the column to a Date converts it first, so a NENDO value that is
                    ' not a date throws here and stops the whole export with the wrapped
                    ' exception.
                    Dim W_NENDO As Date = RD("tb1_NENDO")
                    ' The year comes from parsing the column's text form, e.g. a NENDO of
                    ' 2023-04-01 gives 2023.
                    Dim G_NENDO As String = DateTime.Parse(RD("tb1_NENDO")).ToString("yyyy")
                    ' TCD is padded to at least two digits: 7 gives 07 and 13 stays 13, while 123
                    ' would widen the key to three digits.
                    Dim G_TCD As String = Val(RD("tb1_TCD")).ToString("00")
                    Dim G_KEY1 As String = "9"
                    Dim G_KEY2 As String = "20"
                    wrddata = ""
                    ' Key order is year, TCD, 9, 20. NENDO 2023 with TCD 7 gives 202307920, and
                    ' with J0191=5 and J0192=3 the line continues ,5,3 and then J0193.
                    wrddata = wrddata & G_NENDO
                    wrddata = wrddata & G_TCD
                    wrddata = wrddata & G_KEY1
                    wrddata = wrddata & G_KEY2
                    ' Val reads the leading number of the column value, so a stored 12 is written
                    ' as 12 and a value with no leading digits as 0.
                    wrddata = wrddata & "," & Val(RD("tb1_J0191"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0192"))
                    ' J0193 is appended as the column's own text without Val, so its content is
                    ' written as stored.
                    wrddata = wrddata & "," & RD("tb1_J0193")

                    ' Every row goes through CNM_CUT before it is written, and each written line
                    ' is counted in OUTCNT.
                    writer.WriteLine(CNM_CUT(wrddata))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            ' The normal path closes the writer here, flushing the buffered lines, and clears
            ' OutFileOpen so Finally does not close it a second time.
            writer.Close()
            OutFileOpen = False

        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' InnerException, so the caller can tell which export failed.
            Throw New Exception("J07035公FD20 " & ex.Message, ex)
        Finally
            ' On the error path the writer is still open. It is closed here first so the file
            ' handle is released before the delete check below.
            If OutFileOpen = True Then
                writer.Close()
            End If
            ' HaveData is True in this function, so this branch always adds OUTCNT to JISCNT and
            ' never deletes the file.
            If HaveData = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed whether or not the export succeeded.
            If RD IsNot Nothing Then
                RD.Dispose()
            End If
        End Try
        J07035公FD20 = True
    End Function

    ''' <summary>
    ''' Exports the single J0001 value of JISY0833公 under key code 01, and is the only function here
    ''' that overwrites pPATH instead of appending.
    ''' </summary>
    Public Function J07036公FD01(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RD As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wrddata As String = ""
        Dim OutFileOpen As Boolean = False
        Dim HaveData As Boolean = False

        '抽出データ実行
        sql = "select "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ",tb1.TCD As tb1_TCD"
        sql = sql & ",tb1.J0001 As tb1_J0001"
        sql = sql & " from JISY0833公 As tb1 "
        sql = sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        sql = sql & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        sql = sql & "  and   tb1.HCD=999 "

        J07036公FD01 = False
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' False truncates an existing file, so this call starts a fresh output file and any lines
        ' already at pPATH are lost.
        Dim writer As New System.IO.StreamWriter(pPATH, False, sjis)
        ' HaveData is left False in this function, which enables the empty-file deletion in
        ' Finally.
        OutFileOpen = True

        Try
            OUTCNT = 0
            RD = dbj.ExecuteSql2(sql)
            If RD.HasRows = True Then
                While RD.Read
                    Dim W_NENDO As Date = RD("tb1_NENDO")
                    Dim G_NENDO As String = DateTime.Parse(RD("tb1_NENDO")).ToString("yyyy")
                    Dim G_TCD As String = Val(RD("tb1_TCD")).ToString("00")
                    Dim G_KEY1 As String = "9"
                    Dim G_KEY2 As String = "01"
                    wrddata = ""
                    wrddata = wrddata & G_NENDO
                    wrddata = wrddata & G_TCD
                    wrddata = wrddata & G_KEY1
                    wrddata = wrddata & G_KEY2
                    ' J0001 is parsed as a Decimal from its text form and written with eight
                    ' decimals. For NENDO 2023, TCD 1 and J0001 1.5, the line is
                    ' 202301901,1.50000000.
                    wrddata = wrddata & "," & Decimal.Parse(RD("tb1_J0001")).ToString("0.00000000")

                    writer.WriteLine(CNM_CUT(wrddata))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            writer.Close()
            OutFileOpen = False

        Catch ex As Exception
            Throw New Exception("J07036公FD01 " & ex.Message, ex)
        Finally
            If OutFileOpen = True Then
                writer.Close()
            End If
            ' With HaveData False, a call that wrote no line deletes the file it just created or
            ' truncated, even when an error came before the first row. If lines were written,
            ' their count is added to JISCNT.
            If HaveData = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RD IsNot Nothing Then
                RD.Dispose()
            End If
        End Try
        J07036公FD01 = True
    End Function

    ''' <summary>
    ''' Exports eight J001x columns of JISY0833公 under key code 02, appending to pPATH.
    ''' </summary>
    Public Function J07036公FD02(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RD As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wrddata As String = ""
        Dim OutFileOpen As Boolean = False
        Dim HaveData As Boolean = False

        '抽出データ実行
        sql = "select "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ",tb1.TCD As tb1_TCD"
        ' The columns run from J0011 to J0019 with J0014 not selected, so each line holds eight
        ' values after the key.
        sql = sql & ",tb1.J0011 As tb1_J0011"
        sql = sql & ",tb1.J0012 As tb1_J0012"
        sql = sql & ",tb1.J0013 As tb1_J0013"
        sql = sql & ",tb1.J0015 As tb1_J0015"
        sql = sql & ",tb1.J0016 As tb1_J0016"
        sql = sql & ",tb1.J0017 As tb1_J0017"
        sql = sql & ",tb1.J0018 As tb1_J0018"
        sql = sql & ",tb1.J0019 As tb1_J0019"
        sql = sql & " from JISY0833公 As tb1 "
        sql = sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        sql = sql & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        sql = sql & "  and   tb1.HCD=999 "

        J07036公FD02 = False
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer As New System.IO.StreamWriter(pPATH, True, sjis)
        OutFileOpen = True
        HaveData = True

        Try
            OUTCNT = 0
            RD = dbj.ExecuteSql2(sql)
            If RD.HasRows = True Then
                While RD.Read
                    Dim W_NENDO As Date = RD("tb1_NENDO")
                    Dim G_NENDO As String = DateTime.Parse(RD("tb1_NENDO")).ToString("yyyy")
                    Dim G_TCD As String = Val(RD("tb1_TCD")).ToString("00")
                    Dim G_KEY1 As String = "9"
                    ' Code 02 marks this function's lines, giving keys like 202307902 for NENDO
                    ' 2023 and TCD 7.
                    Dim G_KEY2 As String = "02"
                    wrddata = ""
                    wrddata = wrddata & G_NENDO
                    wrddata = wrddata & G_TCD
                    wrddata = wrddata & G_KEY1
                    wrddata = wrddata & G_KEY2
                    wrddata = wrddata & "," & Val(RD("tb1_J0011"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0012"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0013"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0015"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0016"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0017"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0018"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0019"))

                    writer.WriteLine(CNM_CUT(wrddata))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            writer.Close()
            OutFileOpen = False

        Catch ex As Exception
            Throw New Exception("J07036公FD02 " & ex.Message, ex)
        Finally
            If OutFileOpen = True Then
                writer.Close()
            End If
            ' HaveData is True, so the file is always kept and OUTCNT is added to JISCNT, even
            ' when zero lines were appended.
            If HaveData = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RD IsNot Nothing Then
                RD.Dispose()
            End If
        End Try
        J07036公FD02 = True
    End Function

    ''' <summary>
    ''' Same flow as J07036公FD02, but it reads columns J0021 to J0029 and writes key code 03.
    ''' </summary>
    Public Function J07036公FD03(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RD As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wrddata As String = ""
        Dim OutFileOpen As Boolean = False
        Dim HaveData As Boolean = False

        '抽出データ実行
        sql = "select "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ",tb1.TCD As tb1_TCD"
        ' J0024 is not selected, so each line again carries eight values in the order listed.
        sql = sql & ",tb1.J0021 As tb1_J0021"
        sql = sql & ",tb1.J0022 As tb1_J0022"
        sql = sql & ",tb1.J0023 As tb1_J0023"
        sql = sql & ",tb1.J0025 As tb1_J0025"
        sql = sql & ",tb1.J0026 As tb1_J0026"
        sql = sql & ",tb1.J0027 As tb1_J0027"
        sql = sql & ",tb1.J0028 As tb1_J0028"
        sql = sql & ",tb1.J0029 As tb1_J0029"
        sql = sql & " from JISY0833公 As tb1 "
        sql = sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        sql = sql & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        sql = sql & "  and   tb1.HCD=999 "

        J07036公FD03 = False
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer As New System.IO.StreamWriter(pPATH, True, sjis)
        OutFileOpen = True
        HaveData = True

        Try
            OUTCNT = 0
            RD = dbj.ExecuteSql2(sql)
            If RD.HasRows = True Then
                While RD.Read
                    Dim W_NENDO As Date = RD("tb1_NENDO")
                    Dim G_NENDO As String = DateTime.Parse(RD("tb1_NENDO")).ToString("yyyy")
                    Dim G_TCD As String = Val(RD("tb1_TCD")).ToString("00")
                    Dim G_KEY1 As String = "9"
                    ' Code 03 gives keys like 202307903 for NENDO 2023 and TCD 7.
                    Dim G_KEY2 As String = "03"
                    wrddata = ""
                    wrddata = wrddata & G_NENDO
                    wrddata = wrddata & G_TCD
                    wrddata = wrddata & G_KEY1
                    wrddata = wrddata & G_KEY2
                    wrddata = wrddata & "," & Val(RD("tb1_J0021"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0022"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0023"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0025"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0026"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0027"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0028"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0029"))

                    writer.WriteLine(CNM_CUT(wrddata))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            writer.Close()
            OutFileOpen = False

        Catch ex As Exception
            Throw New Exception("J07036公FD03 " & ex.Message, ex)
        Finally
            If OutFileOpen = True Then
                writer.Close()
            End If
            ' Because HaveData is True, an empty result leaves the file in place and adds 0 to
            ' JISCNT.
            If HaveData = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RD IsNot Nothing Then
                RD.Dispose()
            End If
        End Try
        J07036公FD03 = True
    End Function

    ''' <summary>
    ''' Same flow as J07036公FD02, but it reads columns J0031 to J0039 and writes key code 04.
    ''' </summary>
    Public Function J07036公FD04(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RD As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wrddata As String = ""
        Dim OutFileOpen As Boolean = False
        Dim HaveData As Boolean = False

        '抽出データ実行
        sql = "select "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ",tb1.TCD As tb1_TCD"
        ' J0034 is not selected; the eight values follow the key in the order listed.
        sql = sql & ",tb1.J0031 As tb1_J0031"
        sql = sql & ",tb1.J0032 As tb1_J0032"
        sql = sql & ",tb1.J0033 As tb1_J0033"
        sql = sql & ",tb1.J0035 As tb1_J0035"
        sql = sql & ",tb1.J0036 As tb1_J0036"
        sql = sql & ",tb1.J0037 As tb1_J0037"
        sql = sql & ",tb1.J0038 As tb1_J0038"
        sql = sql & ",tb1.J0039 As tb1_J0039"
        sql = sql & " from JISY0833公 As tb1 "
        sql = sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        sql = sql & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        sql = sql & "  and   tb1.HCD=999 "

        J07036公FD04 = False
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer As New System.IO.StreamWriter(pPATH, True, sjis)
        OutFileOpen = True
        HaveData = True

        Try
            OUTCNT = 0
            RD = dbj.ExecuteSql2(sql)
            If RD.HasRows = True Then
                While RD.Read
                    Dim W_NENDO As Date = RD("tb1_NENDO")
                    Dim G_NENDO As String = DateTime.Parse(RD("tb1_NENDO")).ToString("yyyy")
                    Dim G_TCD As String = Val(RD("tb1_TCD")).ToString("00")
                    Dim G_KEY1 As String = "9"
                    ' Code 04 gives keys like 202307904 for NENDO 2023 and TCD 7.
                    Dim G_KEY2 As String = "04"
                    wrddata = ""
                    wrddata = wrddata & G_NENDO
                    wrddata = wrddata & G_TCD
                    wrddata = wrddata & G_KEY1
                    wrddata = wrddata & G_KEY2
                    wrddata = wrddata & "," & Val(RD("tb1_J0031"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0032"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0033"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0035"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0036"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0037"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0038"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0039"))

                    writer.WriteLine(CNM_CUT(wrddata))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            writer.Close()
            OutFileOpen = False

        Catch ex As Exception
            Throw New Exception("J07036公FD04 " & ex.Message, ex)
        Finally
            If OutFileOpen = True Then
                writer.Close()
            End If
            ' The file is kept and OUTCNT is added to JISCNT on every path, because HaveData is
            ' True.
            If HaveData = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RD IsNot Nothing Then
                RD.Dispose()
            End If
        End Try
        J07036公FD04 = True
    End Function

    ''' <summary>
    ''' Same flow as J07036公FD02, but it reads columns J0041 to J0049 and writes key code 05.
    ''' </summary>
    Public Function J07036公FD05(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RD As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wrddata As String = ""
        Dim OutFileOpen As Boolean = False
        Dim HaveData As Boolean = False

        '抽出データ実行
        sql = "select "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ",tb1.TCD As tb1_TCD"
        ' J0044 is not selected; the eight values follow the key in the order listed.
        sql = sql & ",tb1.J0041 As tb1_J0041"
        sql = sql & ",tb1.J0042 As tb1_J0042"
        sql = sql & ",tb1.J0043 As tb1_J0043"
        sql = sql & ",tb1.J0045 As tb1_J0045"
        sql = sql & ",tb1.J0046 As tb1_J0046"
        sql = sql & ",tb1.J0047 As tb1_J0047"
        sql = sql & ",tb1.J0048 As tb1_J0048"
        sql = sql & ",tb1.J0049 As tb1_J0049"
        sql = sql & " from JISY0833公 As tb1 "
        sql = sql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        sql = sql & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        sql = sql & "  and   tb1.HCD=999 "

        J07036公FD05 = False
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim writer As New System.IO.StreamWriter(pPATH, True, sjis)
        OutFileOpen = True
        HaveData = True

        Try
            OUTCNT = 0
            RD = dbj.ExecuteSql2(sql)
            If RD.HasRows = True Then
                While RD.Read
                    Dim W_NENDO As Date = RD("tb1_NENDO")
                    Dim G_NENDO As String = DateTime.Parse(RD("tb1_NENDO")).ToString("yyyy")
                    Dim G_TCD As String = Val(RD("tb1_TCD")).ToString("00")
                    Dim G_KEY1 As String = "9"
                    ' Code 05 gives keys like 202307905 for NENDO 2023 and TCD 7.
                    Dim G_KEY2 As String = "05"
                    wrddata = ""
                    wrddata = wrddata & G_NENDO
                    wrddata = wrddata & G_TCD
                    wrddata = wrddata & G_KEY1
                    wrddata = wrddata & G_KEY2
                    wrddata = wrddata & "," & Val(RD("tb1_J0041"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0042"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0043"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0045"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0046"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0047"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0048"))
                    wrddata = wrddata & "," & Val(RD("tb1_J0049"))

                    writer.WriteLine(CNM_CUT(wrddata))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            writer.Close()
            OutFileOpen = False

        Catch ex As Exception
            Throw New Exception("J07036公FD05 " & ex.Message, ex)
        Finally
            If OutFileOpen = True Then
                writer.Close()
            End If
            ' HaveData is True, so this branch never deletes the appended file and always adds
            ' OUTCNT to JISCNT.
            If HaveData = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RD IsNot Nothing Then
                RD.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped; the lines are already flushed and counted by
        ' this point.
        J07036公FD05 = True
    End Function
End Class
