' Exports rows from two tables as comma-separated lines in Shift-JIS, with one method per output
' record type. Each method picks the rows whose NENDO equals the given year, whose TCD equals the
' numeric value of the given prefecture number and whose HCD is 999. It builds the SQL text, opens
' a StreamWriter on pPATH and runs the query through dbj.ExecuteSql2. It then writes one line per
' row: a key made of the four-digit year, the two-digit TCD, the format digit 9 and a two-digit
' file ID, followed by the selected columns. All methods share the class fields OUTCNT, which each
' resets and counts up per line, and JISCNT, which adds up those counts across calls. J07033公FD01
' alone opens the file for overwrite and may delete it when nothing was written, so calling it
' after an appending method on the same path would discard that method's lines.
Imports System.IO
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Text


Partial Public Class FPDCLASSjH30

    '
    '○[J07032公FD18]
    '
    ' データパス           @PATH
    '
    ' 年度                 @ﾈﾝﾄﾞ
    ' 都道府県番号         ＠ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    '
    '
    Public Function J07032公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' reader stays Nothing until the query has run, so the Finally block can tell whether
        ' there is a reader to dispose.
        Dim reader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim Writedata As String = ""
        Dim Boolret As Boolean = False
        ' True while the writer is open and has not yet been closed on the normal path; the
        ' Finally block closes the writer only then, which releases the file on an exception
        ' without closing it twice.
        Dim WRT_CLOSE_FLG As Boolean = False
        ' While this is True the Finally block never deletes the file, because an empty result
        ' must not remove lines that earlier calls appended.
        Dim APPEND_FLG As Boolean = False

        '-----JISY08A公・JISndata08
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0171 As tb1_J0171"
        SQLSTR = SQLSTR & ",tb1.J0172 As tb1_J0172"
        SQLSTR = SQLSTR & ",tb1.J0173 As tb1_J0173"
        SQLSTR = SQLSTR & ",tb1.J0175 As tb1_J0175"
        SQLSTR = SQLSTR & ",tb1.J0176 As tb1_J0176"
        SQLSTR = SQLSTR & ",tb1.J0177 As tb1_J0177"
        SQLSTR = SQLSTR & ",tb1.J0178 As tb1_J0178"
        SQLSTR = SQLSTR & ",tb1.J0179 As tb1_J0179"
        SQLSTR = SQLSTR & " from JISY08A公 As tb1 "
        ' Single quotes in the year are doubled so the value stays inside its SQL string literal;
        ' an input of O'X becomes 'O''X'.
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the prefecture number into a number before it is spliced into the SQL, so "07"
        ' matches TCD 7, and text that does not start with digits becomes 0.
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' Only HCD 999 rows are read; every method in this class uses the same three conditions
        ' with its own table and columns.
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        Boolret = False

        ' Code page 932 is Shift-JIS, so any Japanese text in the output is written in that
        ' encoding rather than in UTF-8.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' The second argument True opens pPATH in append mode, creating the file if it is absent.
        ' The constructor sits outside the Try, so if it throws, the error carries no method-name
        ' prefix and neither counter changes.
        Dim wf As New StreamWriter(pPATH, True, enc)
        WRT_CLOSE_FLG = True
        APPEND_FLG = True

        Try
            ' OUTCNT is a class field shared by all these methods, so it must be reset here for
            ' JISCNT to receive only this call's lines.
            OUTCNT = 0              '件数初期化

            reader = dbj.ExecuteSql2(SQLSTR)

            ' With no matching rows the loop is skipped, nothing is written and OUTCNT stays 0.
            If reader.HasRows = True Then
                Do While reader.Read() = True

                    ''''''''''''
                    'CSV出力項目   '
                    ''''''''''''
                    Dim W年 As DateTime = reader("tb1_NENDO")
                    ' NENDO is parsed as a date and only its four-digit year is kept, so the
                    ' column must hold text that DateTime.Parse accepts under the current culture;
                    ' anything else throws and aborts this export.
                    Dim W年2 As String = DateTime.Parse(reader("tb1_NENDO")).ToString("yyyy")
                    ' TCD goes through Val and is padded to two digits, so 7 becomes "07" and 13
                    ' stays "13".
                    Dim W都道府県番号 As String = Val(reader("tb1_TCD")).ToString("00")
                    Dim Wフォーマット番号 As String = "9"
                    Dim WファイルID As String = "18"

                    Writedata = ""
                    ' The key parts are joined without separators. With TCD 7 and file ID 18 the
                    ' line starts with the four year digits followed by "07918", and the data
                    ' values follow after commas.
                    Writedata = Writedata & W年2
                    Writedata = Writedata & W都道府県番号
                    Writedata = Writedata & Wフォーマット番号
                    Writedata = Writedata & WファイルID

                    ' Each value passes through Val, so it is written as a plain number, and a
                    ' text value that does not begin with digits becomes 0. J0174 is not selected,
                    ' so this record carries eight values.
                    Writedata = Writedata & "," & Val(reader("tb1_J0171"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0172"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0173"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0175"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0176"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0177"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0178"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0179"))

                    ' The whole line passes through CNM_CUT before it is written, and WriteLine
                    ' adds the line terminator.
                    wf.WriteLine(CNM_CUT(Writedata))

                    OUTCNT += 1
                Loop
            End If
            ' Closing on the normal path flushes buffered text to disk; clearing the flag
            ' afterwards stops the Finally block from closing the writer again.
            wf.Close()
            WRT_CLOSE_FLG = False

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' InnerException, so a caller can tell which record type failed.
            Throw (New Exception("J07032公FD18 " & ex.Message, ex))
        Finally
            If WRT_CLOSE_FLG = True Then
                wf.Close()
            End If
            '出力件数=0件の場合にファイルを削除する
            If APPEND_FLG = False And OUTCNT = 0 And File.Exists(pPATH) Then
                ' Deletion requires a writer opened for overwrite; here APPEND_FLG is True, so
                ' this branch is never taken and the Else branch always runs.
                File.Delete(pPATH)
            Else
                ' The Finally block runs on failure too, so after an exception partway through the
                ' loop JISCNT still includes the lines written before it.
                JISCNT = JISCNT + OUTCNT
            End If

            If reader Is Nothing = False Then
                reader.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped, so the method either returns True
        ' or throws; it never returns False.
        Boolret = True
        Return Boolret

    End Function
    '
    '○[J07032公FD19]
    '
    ' データパス           @PATH
    '
    ' 年度                 @ﾈﾝﾄﾞ
    ' 都道府県番号         ＠ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    '
    '
    Public Function J07032公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim reader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim Writedata As String = ""
        Dim Boolret As Boolean = False
        Dim WRT_CLOSE_FLG As Boolean = False
        Dim APPEND_FLG As Boolean = False

        '-----JISY08A公・JISndata08
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' Only two value columns, J0181 and J0182, make up this record.
        SQLSTR = SQLSTR & ",tb1.J0181 As tb1_J0181"
        SQLSTR = SQLSTR & ",tb1.J0182 As tb1_J0182"
        SQLSTR = SQLSTR & " from JISY08A公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        Boolret = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim wf As New StreamWriter(pPATH, True, enc)
        WRT_CLOSE_FLG = True
        APPEND_FLG = True

        Try
            OUTCNT = 0              '件数初期化

            reader = dbj.ExecuteSql2(SQLSTR)

            If reader.HasRows = True Then
                Do While reader.Read() = True

                    ''''''''''''
                    'CSV出力項目   '
                    ''''''''''''
                    Dim W年 As DateTime = reader("tb1_NENDO")
                    Dim W年2 As String = DateTime.Parse(reader("tb1_NENDO")).ToString("yyyy")
                    Dim W都道府県番号 As String = Val(reader("tb1_TCD")).ToString("00")
                    Dim Wフォーマット番号 As String = "9"
                    ' File ID 19 sets the last two key digits, which tells these lines apart from
                    ' FD18 lines appended to the same file.
                    Dim WファイルID As String = "19"

                    Writedata = ""
                    Writedata = Writedata & W年2
                    Writedata = Writedata & W都道府県番号
                    Writedata = Writedata & Wフォーマット番号
                    Writedata = Writedata & WファイルID

                    Writedata = Writedata & "," & Val(reader("tb1_J0181"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0182"))

                    wf.WriteLine(CNM_CUT(Writedata))

                    OUTCNT += 1
                Loop
            End If
            wf.Close()
            WRT_CLOSE_FLG = False

        Catch ex As Exception
            Throw (New Exception("J07032公FD19 " & ex.Message, ex))
        Finally
            If WRT_CLOSE_FLG = True Then
                wf.Close()
            End If
            '出力件数=0件の場合にファイルを削除する
            If APPEND_FLG = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT keeps growing across calls to any of these methods and is never reset in
                ' this class.
                JISCNT = JISCNT + OUTCNT
            End If

            If reader Is Nothing = False Then
                reader.Dispose()
            End If
        End Try

        Boolret = True
        Return Boolret

    End Function
    '
    '○[J07032公FD20]
    '
    ' データパス           @PATH
    '
    ' 年度                 @ﾈﾝﾄﾞ
    ' 都道府県番号         ＠ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    '
    '
    Public Function J07032公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim reader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim Writedata As String = ""
        Dim Boolret As Boolean = False
        Dim WRT_CLOSE_FLG As Boolean = False
        Dim APPEND_FLG As Boolean = False

        '-----JISY08A公・JISndata08
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' This record carries J0191 to J0193 from the same table as FD18 and FD19.
        SQLSTR = SQLSTR & ",tb1.J0191 As tb1_J0191"
        SQLSTR = SQLSTR & ",tb1.J0192 As tb1_J0192"
        SQLSTR = SQLSTR & ",tb1.J0193 As tb1_J0193"
        SQLSTR = SQLSTR & " from JISY08A公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        Boolret = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim wf As New StreamWriter(pPATH, True, enc)
        WRT_CLOSE_FLG = True
        APPEND_FLG = True

        Try
            OUTCNT = 0              '件数初期化

            reader = dbj.ExecuteSql2(SQLSTR)

            If reader.HasRows = True Then
                Do While reader.Read() = True

                    ''''''''''''
                    'CSV出力項目   '
                    ''''''''''''
                    Dim W年 As DateTime = reader("tb1_NENDO")
                    Dim W年2 As String = DateTime.Parse(reader("tb1_NENDO")).ToString("yyyy")
                    Dim W都道府県番号 As String = Val(reader("tb1_TCD")).ToString("00")
                    Dim Wフォーマット番号 As String = "9"
                    ' File ID 20 ends the key, so with TCD 7 the key ends in "07920".
                    Dim WファイルID As String = "20"

                    Writedata = ""
                    Writedata = Writedata & W年2
                    Writedata = Writedata & W都道府県番号
                    Writedata = Writedata & Wフォーマット番号
                    Writedata = Writedata & WファイルID

                    Writedata = Writedata & "," & Val(reader("tb1_J0191"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0192"))
                    ' J0193 is joined as the reader returns it rather than through Val, so its
                    ' text is written unchanged, unlike the two values before it.
                    Writedata = Writedata & "," & reader("tb1_J0193")

                    wf.WriteLine(CNM_CUT(Writedata))

                    OUTCNT += 1
                Loop
            End If
            wf.Close()
            WRT_CLOSE_FLG = False

        Catch ex As Exception
            Throw (New Exception("J07032公FD20 " & ex.Message, ex))
        Finally
            If WRT_CLOSE_FLG = True Then
                wf.Close()
            End If
            '出力件数=0件の場合にファイルを削除する
            If APPEND_FLG = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If reader Is Nothing = False Then
                reader.Dispose()
            End If
        End Try

        Boolret = True
        Return Boolret

    End Function
    '
    '○[J07033公FD01]
    '
    ' データパス           @PATH
    '
    ' 年度                 @ﾈﾝﾄﾞ
    ' 都道府県番号         ＠ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    '
    '
    Public Function J07033公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim reader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim Writedata As String = ""
        Dim Boolret As Boolean = False
        Dim WRT_CLOSE_FLG As Boolean = False
        Dim APPEND_FLG As Boolean = False

        '-----JISY0932公・JISndata09
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.J0001 As tb1_J0001"
        ' Reads from JISY0932公 instead of JISY08A公, with the same year, prefecture and HCD filter.
        SQLSTR = SQLSTR & " from JISY0932公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        Boolret = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' The second argument False empties an existing file at pPATH or creates a new one, so any
        ' lines already in it are lost. APPEND_FLG stays False, which allows the deletion in the
        ' Finally block.
        Dim wf As New StreamWriter(pPATH, False, enc)
        WRT_CLOSE_FLG = True

        Try
            OUTCNT = 0              '件数初期化

            reader = dbj.ExecuteSql2(SQLSTR)

            If reader.HasRows = True Then
                Do While reader.Read() = True

                    ''''''''''''
                    'CSV出力項目   '
                    ''''''''''''
                    Dim W年 As DateTime = reader("tb1_NENDO")
                    Dim W年2 As String = DateTime.Parse(reader("tb1_NENDO")).ToString("yyyy")
                    Dim W都道府県番号 As String = Val(reader("tb1_TCD")).ToString("00")
                    Dim Wフォーマット番号 As String = "9"
                    ' File ID 01 gives this record a key ending in "901" after the year and
                    ' prefecture digits.
                    Dim WファイルID As String = "01"

                    Writedata = ""
                    Writedata = Writedata & W年2
                    Writedata = Writedata & W都道府県番号
                    Writedata = Writedata & Wフォーマット番号
                    Writedata = Writedata & WファイルID
                    ' J0001 is converted to text, parsed as a Decimal under the current culture
                    ' and written with exactly eight decimals. 1.5 becomes "1.50000000" and
                    ' 0.123456789 rounds to "0.12345679"; text that is not a number throws.
                    Writedata = Writedata & "," & Decimal.Parse(reader("tb1_J0001")).ToString("0.00000000")

                    wf.WriteLine(CNM_CUT(Writedata))

                    OUTCNT += 1
                Loop
            End If
            wf.Close()
            WRT_CLOSE_FLG = False

        Catch ex As Exception
            Throw (New Exception("J07033公FD01 " & ex.Message, ex))
        Finally
            If WRT_CLOSE_FLG = True Then
                wf.Close()
            End If
            '出力件数=0件の場合にファイルを削除する
            If APPEND_FLG = False And OUTCNT = 0 And File.Exists(pPATH) Then
                ' With no rows, the StreamWriter has still created an empty file, and it is
                ' removed here. The same happens when an exception occurs before the first line is
                ' written. After a failure partway through, the partial file is kept.
                File.Delete(pPATH)
            Else
                ' When the file is kept, its line count is added to JISCNT just as in the
                ' appending methods.
                JISCNT = JISCNT + OUTCNT
            End If

            If reader Is Nothing = False Then
                reader.Dispose()
            End If
        End Try

        Boolret = True
        Return Boolret

    End Function
    '
    '○[J07033公FD02]
    '
    ' データパス           @PATH
    '
    ' 年度                 @ﾈﾝﾄﾞ
    ' 都道府県番号         ＠ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    '
    '
    Public Function J07033公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim reader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim Writedata As String = ""
        Dim Boolret As Boolean = False
        Dim WRT_CLOSE_FLG As Boolean = False
        Dim APPEND_FLG As Boolean = False

        '-----JISY0932公・JISndata09
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' J0011 to J0019 without J0014, the same column pattern FD18 reads from the other table.
        SQLSTR = SQLSTR & ",tb1.J0011 As tb1_J0011"
        SQLSTR = SQLSTR & ",tb1.J0012 As tb1_J0012"
        SQLSTR = SQLSTR & ",tb1.J0013 As tb1_J0013"
        SQLSTR = SQLSTR & ",tb1.J0015 As tb1_J0015"
        SQLSTR = SQLSTR & ",tb1.J0016 As tb1_J0016"
        SQLSTR = SQLSTR & ",tb1.J0017 As tb1_J0017"
        SQLSTR = SQLSTR & ",tb1.J0018 As tb1_J0018"
        SQLSTR = SQLSTR & ",tb1.J0019 As tb1_J0019"
        SQLSTR = SQLSTR & " from JISY0932公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        Boolret = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Appends like the J07032 methods; J07033公FD01 is the only method in this class that
        ' replaces the file's contents.
        Dim wf As New StreamWriter(pPATH, True, enc)
        WRT_CLOSE_FLG = True
        APPEND_FLG = True

        Try
            OUTCNT = 0              '件数初期化

            reader = dbj.ExecuteSql2(SQLSTR)

            If reader.HasRows = True Then
                Do While reader.Read() = True

                    ''''''''''''
                    'CSV出力項目   '
                    ''''''''''''
                    Dim W年 As DateTime = reader("tb1_NENDO")
                    Dim W年2 As String = DateTime.Parse(reader("tb1_NENDO")).ToString("yyyy")
                    Dim W都道府県番号 As String = Val(reader("tb1_TCD")).ToString("00")
                    Dim Wフォーマット番号 As String = "9"
                    ' File ID 02 places these lines under the same year and prefecture prefix with
                    ' a key ending in "902".
                    Dim WファイルID As String = "02"

                    Writedata = ""
                    Writedata = Writedata & W年2
                    Writedata = Writedata & W都道府県番号
                    Writedata = Writedata & Wフォーマット番号
                    Writedata = Writedata & WファイルID

                    ' Each of the eight values goes through Val, so empty-looking text becomes 0
                    ' rather than an empty field.
                    Writedata = Writedata & "," & Val(reader("tb1_J0011"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0012"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0013"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0015"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0016"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0017"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0018"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0019"))

                    wf.WriteLine(CNM_CUT(Writedata))

                    OUTCNT += 1
                Loop
            End If
            wf.Close()
            WRT_CLOSE_FLG = False

        Catch ex As Exception
            Throw (New Exception("J07033公FD02 " & ex.Message, ex))
        Finally
            If WRT_CLOSE_FLG = True Then
                wf.Close()
            End If
            '出力件数=0件の場合にファイルを削除する
            If APPEND_FLG = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If reader Is Nothing = False Then
                reader.Dispose()
            End If
        End Try

        Boolret = True
        Return Boolret

    End Function
    '
    '○[J07033公FD03]
    '
    ' データパス           @PATH
    '
    ' 年度                 @ﾈﾝﾄﾞ
    ' 都道府県番号         ＠ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    '
    '
    Public Function J07033公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                     ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim reader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim Writedata As String = ""
        Dim Boolret As Boolean = False
        Dim WRT_CLOSE_FLG As Boolean = False
        Dim APPEND_FLG As Boolean = False

        '-----JISY0932公・JISndata09
        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' J0021 to J0029 without J0024, giving eight values in the same layout as FD02.
        SQLSTR = SQLSTR & ",tb1.J0021 As tb1_J0021"
        SQLSTR = SQLSTR & ",tb1.J0022 As tb1_J0022"
        SQLSTR = SQLSTR & ",tb1.J0023 As tb1_J0023"
        SQLSTR = SQLSTR & ",tb1.J0025 As tb1_J0025"
        SQLSTR = SQLSTR & ",tb1.J0026 As tb1_J0026"
        SQLSTR = SQLSTR & ",tb1.J0027 As tb1_J0027"
        SQLSTR = SQLSTR & ",tb1.J0028 As tb1_J0028"
        SQLSTR = SQLSTR & ",tb1.J0029 As tb1_J0029"
        SQLSTR = SQLSTR & " from JISY0932公 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR = SQLSTR & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQLSTR = SQLSTR & "   and   tb1.HCD=999 "

        Boolret = False

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Appends to pPATH, so this method's lines follow whatever the file already contains.
        Dim wf As New StreamWriter(pPATH, True, enc)
        WRT_CLOSE_FLG = True
        APPEND_FLG = True

        Try
            OUTCNT = 0              '件数初期化

            reader = dbj.ExecuteSql2(SQLSTR)

            If reader.HasRows = True Then
                Do While reader.Read() = True

                    ''''''''''''
                    'CSV出力項目   '
                    ''''''''''''
                    Dim W年 As DateTime = reader("tb1_NENDO")
                    Dim W年2 As String = DateTime.Parse(reader("tb1_NENDO")).ToString("yyyy")
                    Dim W都道府県番号 As String = Val(reader("tb1_TCD")).ToString("00")
                    Dim Wフォーマット番号 As String = "9"
                    ' File ID 03 ends the key, so with TCD 13 the key is the year followed by
                    ' "13903".
                    Dim WファイルID As String = "03"

                    Writedata = ""
                    Writedata = Writedata & W年2
                    Writedata = Writedata & W都道府県番号
                    Writedata = Writedata & Wフォーマット番号
                    Writedata = Writedata & WファイルID

                    Writedata = Writedata & "," & Val(reader("tb1_J0021"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0022"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0023"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0025"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0026"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0027"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0028"))
                    Writedata = Writedata & "," & Val(reader("tb1_J0029"))

                    ' One line is written per matching row; with several rows for the same year
                    ' and prefecture, the file receives several lines with identical keys.
                    wf.WriteLine(CNM_CUT(Writedata))

                    OUTCNT += 1
                Loop
            End If
            wf.Close()
            WRT_CLOSE_FLG = False

        Catch ex As Exception
            Throw (New Exception("J07033公FD03 " & ex.Message, ex))
        Finally
            If WRT_CLOSE_FLG = True Then
                wf.Close()
            End If
            '出力件数=0件の場合にファイルを削除する
            If APPEND_FLG = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' A run with zero rows still reaches this branch and adds 0, because APPEND_FLG
                ' blocks the deletion.
                JISCNT = JISCNT + OUTCNT
            End If

            If reader Is Nothing = False Then
                ' The reader is disposed whether the loop finished or threw, once the writer has
                ' been handled.
                reader.Dispose()
            End If
        End Try

        Boolret = True
        Return Boolret

    End Function

End Class
