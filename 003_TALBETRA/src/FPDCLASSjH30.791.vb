' Exports summary rows of two tables, JISY01公 and JISY06公, as comma-separated lines in a Shift JIS
' text file, with one method per item code. Each method builds a SELECT filtered by year, TCD and
' HCD=999 (plus DIV=01 for JISY06公) and reads the rows through dbj.ExecuteSql2. Each row becomes
' one line: a key made of the year, the two-digit TCD, "9" and the item code, followed by the
' selected column values. The methods share the class fields OUTCNT, which is reset on each call,
' and JISCNT, which accumulates across calls. J05H公FD01 overwrites its file and all the others
' append, so when several methods share one path, J05H公FD01 has to run first or it discards the
' lines already written.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    '***************************************************************************************************
    Public Function J01公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes the item "05" line for one year and TCD from columns J0141 to J0144 of JISY01公,
        ' appending to pPATH. A normal exit always returns True, and a failure inside the Try
        ' surfaces as an exception rather than as False.
        Dim RecSet As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim outSTR As String = ""

        'Shift JISで書き込む
        Dim e As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As System.IO.StreamWriter = Nothing
        ' Stays True only while the writer still needs closing. It is cleared after the normal
        ' Close, so Finally closes the writer only when the loop was left by an exception.
        Dim FileOpenf As Boolean = False
        ' When this stays False and no line was written, Finally deletes the file. This method
        ' sets it True before the Try, so it never deletes pPATH, even when it wrote nothing.
        Dim deleteflg As Boolean = False

        SQLSTR = "select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.J0141 As tb1_J0141"
        SQLSTR &= ",tb1.J0142 As tb1_J0142"
        SQLSTR &= ",tb1.J0143 As tb1_J0143"
        SQLSTR &= ",tb1.J0144 As tb1_J0144"
        SQLSTR &= " from JISY01公 As tb1 "
        ' Single quotes in the year are doubled so the value stays inside the SQL string literal.
        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the TCD text into a number, so "13" gives 13, "13a" gives 13 and text with no
        ' leading digits gives 0.
        SQLSTR &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR &= "   and   tb1.HCD=999 "

        J01公FD05 = False                       '失敗
        ' The writer is created before the Try, so a failure to open pPATH propagates unwrapped
        ' and skips the Finally block. True appends to an existing file or creates a new one.
        sw = New System.IO.StreamWriter(pPATH, True, e)
        FileOpenf = True
        deleteflg = True
        Try
            ' OUTCNT is a class field reset on each call, so afterwards it holds this method's
            ' line count only, while JISCNT keeps the running total.
            OUTCNT = 0                          ''ＣＳＶ出力件数（初期化）
            ' The returned reader is disposed in Finally on both the normal and the failing path.
            RecSet = dbj.ExecuteSql2(SQLSTR)
            If RecSet.HasRows Then        '該当データ有り
                Do While RecSet.Read()
                    '明細データ
                    Dim wNENDO As Date = RecSet("tb1_NENDO")
                    ' Only the four-digit year of NENDO goes into the key, so a NENDO of
                    ' 2023-04-01 gives "2023". The value is converted to text and parsed again
                    ' with Date.Parse, so it must be readable as a date in the current culture.
                    Dim nendo As String = Date.Parse(RecSet("tb1_NENDO")).ToString("yyyy")
                    ' TCD is zero-padded to two digits, so 7 becomes "07" and 13 stays "13".
                    Dim tcd As String = Val(RecSet("tb1_TCD")).ToString("00")
                    Dim div As String = "9"
                    Dim kmk As String = "05"

                    outSTR = ""
                    ' With year "2023", TCD "07", division "9" and item "05" the key is
                    ' "202307905". With values 12, 0, 3 and 5 the line is "202307905,12,0,3,5"
                    ' before it goes through CNM_CUT.
                    outSTR = "" & nendo & tcd & div & kmk
                    outSTR &= "," & Val(RecSet("tb1_J0141"))
                    outSTR &= "," & Val(RecSet("tb1_J0142"))
                    outSTR &= "," & Val(RecSet("tb1_J0143"))
                    outSTR &= "," & Val(RecSet("tb1_J0144"))
                    sw.WriteLine(CNM_CUT(outSTR))
                    ' The count rises only after WriteLine returns, so a write failure leaves it
                    ' at the number of lines actually written.
                    OUTCNT = OUTCNT + 1         ''ＣＳＶ出力件数アップ
                Loop
            Else
            End If
            ' Closing here flushes the buffered Shift JIS text. FileOpenf is cleared next so
            ' Finally does not close the writer again.
            sw.Close()
            FileOpenf = False
            ' Leaving the Try with GoTo still runs Finally first, so the counters and the reader
            ' are handled before lbl_exit sets the result.
            GoTo lbl_exit
        Catch ex As Exception
            ' Keeps the original error as InnerException and prefixes the method name. Finally
            ' still runs before the exception leaves the method.
            Throw New System.Exception("J01公FD05 " & ex.Message, ex)
        Finally
            If FileOpenf Then
                sw.Close()
            End If
            ' Because deleteflg is True here, the Else branch is always taken and JISCNT gains
            ' OUTCNT, which is zero when no row matched.
            If deleteflg = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT        ''印字データ件数アップ
            End If
            ' RecSet is still Nothing if ExecuteSql2 failed before returning a reader.
            If RecSet IsNot Nothing Then
                RecSet.Dispose()
            End If
        End Try
lbl_exit:
        ' Reached only when the Try completed without an exception.
        J01公FD05 = True                        '成功
    End Function
    '***************************************************************************************************
    Public Function J01公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Follows the same flow as J01公FD05 but writes item "06" from columns J0121 to J0124 of
        ' JISY01公, appending to pPATH.
        Dim RecSet As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim outSTR As String = ""

        'Shift JISで書き込む
        Dim e As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As System.IO.StreamWriter = Nothing
        Dim FileOpenf As Boolean = False
        Dim deleteflg As Boolean = False

        SQLSTR = "select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.J0121 As tb1_J0121"
        SQLSTR &= ",tb1.J0122 As tb1_J0122"
        SQLSTR &= ",tb1.J0123 As tb1_J0123"
        SQLSTR &= ",tb1.J0124 As tb1_J0124"
        SQLSTR &= " from JISY01公 As tb1 "
        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR &= "   and   tb1.HCD=999 "

        J01公FD06 = False                       '失敗
        sw = New System.IO.StreamWriter(pPATH, True, e)
        FileOpenf = True
        ' Set True, so this method never removes pPATH, even when the query returns no rows.
        deleteflg = True
        Try
            OUTCNT = 0                          ''ＣＳＶ出力件数（初期化）
            RecSet = dbj.ExecuteSql2(SQLSTR)
            If RecSet.HasRows Then        '該当データ有り
                Do While RecSet.Read()
                    '明細データ
                    Dim wNENDO As Date = RecSet("tb1_NENDO")
                    Dim nendo As String = Date.Parse(RecSet("tb1_NENDO")).ToString("yyyy")
                    Dim tcd As String = Val(RecSet("tb1_TCD")).ToString("00")
                    Dim div As String = "9"
                    ' With year 2023 and TCD 7 this gives the key "202307906".
                    Dim kmk As String = "06"

                    outSTR = ""
                    outSTR = "" & nendo & tcd & div & kmk
                    outSTR &= "," & Val(RecSet("tb1_J0121"))
                    outSTR &= "," & Val(RecSet("tb1_J0122"))
                    outSTR &= "," & Val(RecSet("tb1_J0123"))
                    outSTR &= "," & Val(RecSet("tb1_J0124"))
                    sw.WriteLine(CNM_CUT(outSTR))
                    OUTCNT = OUTCNT + 1         ''ＣＳＶ出力件数アップ
                Loop
            Else
            End If
            sw.Close()
            FileOpenf = False
            GoTo lbl_exit
        Catch ex As Exception
            Throw New System.Exception("J01公FD06 " & ex.Message, ex)
        Finally
            If FileOpenf Then
                sw.Close()
            End If
            If deleteflg = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' Always reached here, because deleteflg is True, so JISCNT gains this call's
                ' OUTCNT.
                JISCNT = JISCNT + OUTCNT        ''印字データ件数アップ
            End If
            If RecSet IsNot Nothing Then
                RecSet.Dispose()
            End If
        End Try
lbl_exit:
        J01公FD06 = True                        '成功
    End Function
    '***************************************************************************************************
    Public Function J01公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Follows the same flow as J01公FD05 but writes item "07" from columns J0171 to J0174 of
        ' JISY01公, appending to pPATH.
        Dim RecSet As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim outSTR As String = ""

        'Shift JISで書き込む
        Dim e As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As System.IO.StreamWriter = Nothing
        Dim FileOpenf As Boolean = False
        Dim deleteflg As Boolean = False

        SQLSTR = "select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.J0171 As tb1_J0171"
        SQLSTR &= ",tb1.J0172 As tb1_J0172"
        SQLSTR &= ",tb1.J0173 As tb1_J0173"
        SQLSTR &= ",tb1.J0174 As tb1_J0174"
        SQLSTR &= " from JISY01公 As tb1 "
        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR &= "   and   tb1.HCD=999 "

        J01公FD07 = False                       '失敗
        sw = New System.IO.StreamWriter(pPATH, True, e)
        FileOpenf = True
        deleteflg = True
        Try
            OUTCNT = 0                          ''ＣＳＶ出力件数（初期化）
            RecSet = dbj.ExecuteSql2(SQLSTR)
            If RecSet.HasRows Then        '該当データ有り
                Do While RecSet.Read()
                    '明細データ
                    Dim wNENDO As Date = RecSet("tb1_NENDO")
                    Dim nendo As String = Date.Parse(RecSet("tb1_NENDO")).ToString("yyyy")
                    Dim tcd As String = Val(RecSet("tb1_TCD")).ToString("00")
                    Dim div As String = "9"
                    ' With year 2023 and TCD 13 this gives the key "202313907".
                    Dim kmk As String = "07"

                    outSTR = ""
                    outSTR = "" & nendo & tcd & div & kmk
                    outSTR &= "," & Val(RecSet("tb1_J0171"))
                    outSTR &= "," & Val(RecSet("tb1_J0172"))
                    outSTR &= "," & Val(RecSet("tb1_J0173"))
                    outSTR &= "," & Val(RecSet("tb1_J0174"))
                    sw.WriteLine(CNM_CUT(outSTR))
                    OUTCNT = OUTCNT + 1         ''ＣＳＶ出力件数アップ
                Loop
            Else
            End If
            sw.Close()
            FileOpenf = False
            GoTo lbl_exit
        Catch ex As Exception
            Throw New System.Exception("J01公FD07 " & ex.Message, ex)
        Finally
            If FileOpenf Then
                sw.Close()
            End If
            ' Never true here, because deleteflg was set True before the Try.
            If deleteflg = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT        ''印字データ件数アップ
            End If
            If RecSet IsNot Nothing Then
                RecSet.Dispose()
            End If
        End Try
lbl_exit:
        J01公FD07 = True                        '成功
    End Function
    '***************************************************************************************************
    Public Function J05H公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes item "01" for JISY06公 rows with DIV=01: eight values from J0011 to J0013, J0016,
        ' J0021 to J0023 and J0026. Unlike the other methods, it truncates pPATH and leaves
        ' deleteflg False, so a run that writes no line removes the file.
        Dim RecSet As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim outSTR As String = ""

        'Shift JISで書き込む
        Dim e As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As System.IO.StreamWriter = Nothing
        Dim FileOpenf As Boolean = False
        Dim deleteflg As Boolean = False

        SQLSTR = "select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.J0011 As tb1_J0011"
        SQLSTR &= ",tb1.J0012 As tb1_J0012"
        SQLSTR &= ",tb1.J0013 As tb1_J0013"
        SQLSTR &= ",tb1.J0016 As tb1_J0016"
        SQLSTR &= ",tb1.J0021 As tb1_J0021"
        SQLSTR &= ",tb1.J0022 As tb1_J0022"
        SQLSTR &= ",tb1.J0023 As tb1_J0023"
        SQLSTR &= ",tb1.J0026 As tb1_J0026"
        SQLSTR &= " from JISY06公 As tb1 "
        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR &= "   and   tb1.HCD=999 "
        ' The DIV=01 filter is shared by all three JISY06公 methods.
        SQLSTR &= "   and   tb1.DIV=01 "

        J05H公FD01 = False                       '失敗
        ' False overwrites any existing file at pPATH and discards lines from earlier calls.
        ' deleteflg is not set here, unlike in every other method of this class.
        sw = New System.IO.StreamWriter(pPATH, False, e)
        FileOpenf = True
        Try
            OUTCNT = 0                          ''ＣＳＶ出力件数（初期化）
            RecSet = dbj.ExecuteSql2(SQLSTR)
            If RecSet.HasRows Then        '該当データ有り
                Do While RecSet.Read()
                    '明細データ
                    Dim wNENDO As Date = RecSet("tb1_NENDO")
                    Dim nendo As String = Date.Parse(RecSet("tb1_NENDO")).ToString("yyyy")
                    Dim tcd As String = Val(RecSet("tb1_TCD")).ToString("00")
                    Dim div As String = "9"
                    Dim kmk As String = "01"

                    outSTR = ""
                    ' With year 2023 and TCD 1 the key is "202301901", followed by eight
                    ' comma-separated values.
                    outSTR = "" & nendo & tcd & div & kmk
                    outSTR &= "," & Val(RecSet("tb1_J0011"))
                    outSTR &= "," & Val(RecSet("tb1_J0012"))
                    outSTR &= "," & Val(RecSet("tb1_J0013"))
                    outSTR &= "," & Val(RecSet("tb1_J0016"))
                    outSTR &= "," & Val(RecSet("tb1_J0021"))
                    outSTR &= "," & Val(RecSet("tb1_J0022"))
                    outSTR &= "," & Val(RecSet("tb1_J0023"))
                    outSTR &= "," & Val(RecSet("tb1_J0026"))
                    sw.WriteLine(CNM_CUT(outSTR))
                    OUTCNT = OUTCNT + 1         ''ＣＳＶ出力件数アップ
                Loop
            Else
            End If
            sw.Close()
            FileOpenf = False
            GoTo lbl_exit
        Catch ex As Exception
            Throw New System.Exception("J05H公FD01 " & ex.Message, ex)
        Finally
            If FileOpenf Then
                sw.Close()
            End If
            ' Since deleteflg is False, a call that wrote no line deletes the empty file it just
            ' created, including when it failed before the first line. Otherwise OUTCNT is added
            ' to JISCNT.
            If deleteflg = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT        ''印字データ件数アップ
            End If
            If RecSet IsNot Nothing Then
                RecSet.Dispose()
            End If
        End Try
lbl_exit:
        J05H公FD01 = True                        '成功
    End Function
    '***************************************************************************************************
    Public Function J05H公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes item "02" for JISY06公 rows with DIV=01, appending to pPATH. Each line carries
        ' only two values, J0032 and J0042, after the key.
        Dim RecSet As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim outSTR As String = ""

        'Shift JISで書き込む
        Dim e As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As System.IO.StreamWriter = Nothing
        Dim FileOpenf As Boolean = False
        Dim deleteflg As Boolean = False

        SQLSTR = "select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.J0032 As tb1_J0032"
        SQLSTR &= ",tb1.J0042 As tb1_J0042"
        SQLSTR &= " from JISY06公 As tb1 "
        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR &= "   and   tb1.HCD=999 "
        SQLSTR &= "   and   tb1.DIV=01 "

        J05H公FD02 = False                       '失敗
        ' Appends, so with a shared path its lines follow those of J05H公FD01.
        sw = New System.IO.StreamWriter(pPATH, True, e)
        FileOpenf = True
        deleteflg = True
        Try
            OUTCNT = 0                          ''ＣＳＶ出力件数（初期化）
            RecSet = dbj.ExecuteSql2(SQLSTR)
            If RecSet.HasRows Then        '該当データ有り
                Do While RecSet.Read()
                    '明細データ
                    Dim wNENDO As Date = RecSet("tb1_NENDO")
                    Dim nendo As String = Date.Parse(RecSet("tb1_NENDO")).ToString("yyyy")
                    Dim tcd As String = Val(RecSet("tb1_TCD")).ToString("00")
                    Dim div As String = "9"
                    Dim kmk As String = "02"

                    outSTR = ""
                    outSTR = "" & nendo & tcd & div & kmk
                    outSTR &= "," & Val(RecSet("tb1_J0032"))
                    ' With year 2023, TCD 1, and values 4 and 6 the line is "202301902,4,6" before
                    ' it goes through CNM_CUT.
                    outSTR &= "," & Val(RecSet("tb1_J0042"))
                    sw.WriteLine(CNM_CUT(outSTR))
                    OUTCNT = OUTCNT + 1         ''ＣＳＶ出力件数アップ
                Loop
            Else
            End If
            sw.Close()
            FileOpenf = False
            GoTo lbl_exit
        Catch ex As Exception
            Throw New System.Exception("J05H公FD02 " & ex.Message, ex)
        Finally
            If FileOpenf Then
                sw.Close()
            End If
            ' Never true here, because deleteflg was set True before the Try.
            If deleteflg = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT        ''印字データ件数アップ
            End If
            If RecSet IsNot Nothing Then
                RecSet.Dispose()
            End If
        End Try
lbl_exit:
        J05H公FD02 = True                        '成功
    End Function
    '***************************************************************************************************
    Public Function J05H公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes item "03" for JISY06公 rows with DIV=01 from J0051 to J0053, J0056, J0061 to J0063
        ' and J0066, in the same eight-value layout as J05H公FD01.
        Dim RecSet As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim outSTR As String = ""

        'Shift JISで書き込む
        Dim e As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As System.IO.StreamWriter = Nothing
        Dim FileOpenf As Boolean = False
        Dim deleteflg As Boolean = False

        SQLSTR = "select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.J0051 As tb1_J0051"
        SQLSTR &= ",tb1.J0052 As tb1_J0052"
        SQLSTR &= ",tb1.J0053 As tb1_J0053"
        SQLSTR &= ",tb1.J0056 As tb1_J0056"
        SQLSTR &= ",tb1.J0061 As tb1_J0061"
        SQLSTR &= ",tb1.J0062 As tb1_J0062"
        SQLSTR &= ",tb1.J0063 As tb1_J0063"
        SQLSTR &= ",tb1.J0066 As tb1_J0066"
        SQLSTR &= " from JISY06公 As tb1 "
        SQLSTR &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR &= "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR &= "   and   tb1.HCD=999 "
        SQLSTR &= "   and   tb1.DIV=01 "

        J05H公FD03 = False                       '失敗
        ' Appends, so an empty result leaves an existing file untouched.
        sw = New System.IO.StreamWriter(pPATH, True, e)
        FileOpenf = True
        deleteflg = True
        Try
            OUTCNT = 0                          ''ＣＳＶ出力件数（初期化）
            RecSet = dbj.ExecuteSql2(SQLSTR)
            If RecSet.HasRows Then        '該当データ有り
                Do While RecSet.Read()
                    '明細データ
                    Dim wNENDO As Date = RecSet("tb1_NENDO")
                    Dim nendo As String = Date.Parse(RecSet("tb1_NENDO")).ToString("yyyy")
                    Dim tcd As String = Val(RecSet("tb1_TCD")).ToString("00")
                    Dim div As String = "9"
                    ' With year 2023 and TCD 1 this gives the key "202301903".
                    Dim kmk As String = "03"

                    outSTR = ""
                    outSTR = "" & nendo & tcd & div & kmk
                    outSTR &= "," & Val(RecSet("tb1_J0051"))
                    outSTR &= "," & Val(RecSet("tb1_J0052"))
                    outSTR &= "," & Val(RecSet("tb1_J0053"))
                    outSTR &= "," & Val(RecSet("tb1_J0056"))
                    outSTR &= "," & Val(RecSet("tb1_J0061"))
                    outSTR &= "," & Val(RecSet("tb1_J0062"))
                    outSTR &= "," & Val(RecSet("tb1_J0063"))
                    outSTR &= "," & Val(RecSet("tb1_J0066"))
                    sw.WriteLine(CNM_CUT(outSTR))
                    OUTCNT = OUTCNT + 1         ''ＣＳＶ出力件数アップ
                Loop
            Else
            End If
            sw.Close()
            FileOpenf = False
            GoTo lbl_exit
        Catch ex As Exception
            Throw New System.Exception("J05H公FD03 " & ex.Message, ex)
        Finally
            If FileOpenf Then
                sw.Close()
            End If
            If deleteflg = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                ' Always reached here, so JISCNT gains this call's OUTCNT.
                JISCNT = JISCNT + OUTCNT        ''印字データ件数アップ
            End If
            If RecSet IsNot Nothing Then
                RecSet.Dispose()
            End If
        End Try
lbl_exit:
        ' Reached only after the loop and the Finally block have completed without an exception.
        J05H公FD03 = True                        '成功
    End Function
    '***************************************************************************************************

End Class
