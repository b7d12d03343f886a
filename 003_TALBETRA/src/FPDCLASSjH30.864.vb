' Exports yearly aggregate rows from the ODBC tables JISY10B公 and JISY11公 into comma-separated
' text files encoded as Shift-JIS, writing one line for each row that matches the given year, TCD
' and HCD 999. Every method takes the same path: it builds a SELECT, opens a StreamWriter on
' pPATH, resets the shared OUTCNT, reads rows through dbj.ExecuteSql2, and writes each as a key
' followed by the selected columns. The key is the four-digit year, the two-digit TCD, "9" and a
' two-digit block suffix. Each method then closes the writer, adds OUTCNT to the shared JISCNT and
' disposes the reader. Only J10公FD01 overwrites pPATH and may delete it; the others append, so
' calling J10公FD01 first on a shared path starts a fresh file that its siblings extend.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjH30

#Region "J09006公テ゛ータ"

    ''' <summary>
    ''' Writes the J04 block of JISY10B公 for one year and one TCD, appending to pPATH. It returns
    ''' True when it completes; any failure inside the Try reaches the caller as an exception, never
    ''' as a False result.
    ''' </summary>
    Public Function J09006公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs6 As OdbcDataReader = Nothing
        Dim SQLSTR6 As String = ""

        Dim OUTWK As String = ""
        Dim swOUTPUT_START As Boolean = False
        Dim swFlg_Create As Boolean = False

        'J09006公FD04
        'SQL文 条件:年度 (ﾎﾟｲﾝﾄ事項なしの為、全加入者)

        SQLSTR6 = "select "
        ' The tb1_ aliases are the names the loop passes to the reader, so a renamed alias must be
        ' renamed in both places.
        SQLSTR6 = SQLSTR6 & " tb1.NENDO As tb1_NENDO"
        SQLSTR6 = SQLSTR6 & ",tb1.TCD As tb1_TCD"
        SQLSTR6 = SQLSTR6 & ",tb1.J0411 As tb1_J0411"
        SQLSTR6 = SQLSTR6 & ",tb1.J0421 As tb1_J0421"
        SQLSTR6 = SQLSTR6 & ",tb1.J0431 As tb1_J0431"
        SQLSTR6 = SQLSTR6 & ",tb1.J0432 As tb1_J0432"
        SQLSTR6 = SQLSTR6 & ",tb1.J0433 As tb1_J0433"
        SQLSTR6 = SQLSTR6 & " from JISY10B公 As tb1 "
        ' Doubling single quotes keeps pﾈﾝﾄﾞ inside one SQL string literal; a year text containing
        ' an apostrophe is compared as written.
        SQLSTR6 = SQLSTR6 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val keeps only the leading number of the parameter: "13" gives 13, and text with no
        ' leading digits gives 0, which then filters on TCD=0.
        SQLSTR6 = SQLSTR6 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        ' HCD is fixed at 999 here, while the output key uses "9" as its third part regardless of
        ' this filter.
        SQLSTR6 = SQLSTR6 & "   and   tb1.HCD=999 "
        ' This default is always overwritten at the exit label or bypassed by a throw, so callers
        ' never see False.
        J09006公FD04 = False
        'J09006公 **** ﾌｧｲﾙOPEN ****
        Dim sr6Encoding As System.Text.Encoding
        ' Code page 932 is Shift-JIS, so full-width text from the database is written as
        ' double-byte characters.
        sr6Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is created before the Try, so a bad path throws without the method-name
        ' prefix and leaves OUTCNT and JISCNT untouched.
        Dim fsOutFile6 As New System.IO.StreamWriter(pPATH, True, sr6Encoding)
        ' This flag records that the writer is still open, letting Finally close it only when the
        ' normal close below was skipped by an exception.
        swOUTPUT_START = True
        ' Setting this to True means the delete branch in Finally can never run here, so an empty
        ' result leaves pPATH as it was.
        swFlg_Create = True

        Try

            'データセット 1行の件数カウントクリア
            OUTCNT = 0

            ' OUTCNT is a class-level counter reset just above, so it reflects only the rows
            ' written by this call.
            rs6 = dbj.ExecuteSql2(SQLSTR6)

            ' When the query matches nothing, the loop is skipped, nothing is written and OUTCNT
            ' stays 0.
            If rs6.HasRows = True Then

                Do

                    If rs6.Read() = False Then
                        Exit Do
                    End If

                    'データ 作成レコード処理 
                    Dim pWK_Date1 As Date = CDate(rs6("tb1_NENDO"))

                    ' NENDO must parse as a date under the current culture; only its four-digit
                    ' year is kept, and text that fails to parse raises an exception that the
                    ' Catch wraps.
                    Dim pWK_Date2 As String = System.DateTime.Parse(CStr(rs6("tb1_NENDO"))).ToString("yyyy")

                    ' The TCD is zero-padded to two digits: 7 becomes "07" and 13 stays "13",
                    ' while a value of 100 or more would widen the key.
                    Dim wTCD As String = Val(rs6("tb1_TCD")).ToString("00")

                    Dim wHCD As String = ""
                    Dim wHCD2 As String = ""
                    wHCD = "9"
                    ' The suffix "04" identifies this block; J10公FD04 uses the same suffix for a
                    ' different table.
                    wHCD2 = "04"

                    OUTWK = ""
                    ' For a TCD of 7, the key is the four-digit year followed by "07904", which
                    ' gives nine characters in all.
                    OUTWK = OUTWK & pWK_Date2 & wTCD & wHCD & wHCD2

                    ' Val turns each column into a Double, so "3.50" is written as 3.5, and text
                    ' with no leading number is written as 0.
                    OUTWK = OUTWK & "," & Val(rs6("tb1_J0411"))
                    OUTWK = OUTWK & "," & Val(rs6("tb1_J0421"))
                    OUTWK = OUTWK & "," & Val(rs6("tb1_J0431"))
                    ' This column skips Val, so its text reaches the file exactly as the reader
                    ' returns it, including any characters that are not digits.
                    OUTWK = OUTWK & "," & rs6("tb1_J0432")
                    OUTWK = OUTWK & "," & Val(rs6("tb1_J0433"))

                    ' The assembled line goes through CNM_CUT before being written, and WriteLine
                    ' adds the line terminator.
                    fsOutFile6.WriteLine(CNM_CUT(OUTWK))

                    ' Rows written before a later failure stay counted, and Finally still adds
                    ' them to JISCNT.
                    OUTCNT += 1

                Loop

            End If

            'J09006公 **** ﾌｧｲﾙCLOSE ****
            fsOutFile6.Close()
            ' Clearing the flag right after Close stops Finally from closing the writer a second
            ' time.
            swOUTPUT_START = False

            '終了処理
            GoTo J09006公FD04_Exit

        Catch ex As Exception
            ' Prefixing the method name shows which block failed, and the original exception is
            ' kept as InnerException.
            Throw New Exception("J09006公FD04 " & ex.Message, ex)
        Finally

            ' This close runs only on the exception path, flushing any lines already written.
            If swOUTPUT_START = True Then
                fsOutFile6.Close()
            End If

            ' VB's And evaluates all three operands, so File.Exists is always called, but since
            ' swFlg_Create is True the whole condition is False.
            If swFlg_Create = False And OUTCNT = 0 And File.Exists(pPATH) Then
                Call File.Delete(pPATH)
            Else

                ' JISCNT keeps growing across calls, giving a running row total for every block
                ' written so far.
                JISCNT += OUTCNT

            End If

            ' The reader stays Nothing if ExecuteSql2 threw, which is why it is checked before
            ' Dispose.
            If Not (rs6 Is Nothing) Then
                rs6.Dispose()
            End If

        End Try

J09006公FD04_Exit:
        ' This label is reached only when the Try block completes normally.
        J09006公FD04 = True
    End Function

    ''' <summary>
    ''' Works the same way as J09006公FD04 on the same table and filter, but exports the J05 columns
    ''' under the key suffix "05" and appends to pPATH.
    ''' </summary>
    Public Function J09006公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs6 As OdbcDataReader = Nothing
        Dim SQLSTR6 As String = ""

        Dim OUTWK As String = ""
        Dim swOUTPUT_START As Boolean = False
        Dim swFlg_Create As Boolean = False

        'J09006公FD05
        'SQL文 条件:年度 (ﾎﾟｲﾝﾄ事項なしの為、全加入者)

        SQLSTR6 = "select "
        SQLSTR6 = SQLSTR6 & " tb1.NENDO As tb1_NENDO"
        SQLSTR6 = SQLSTR6 & ",tb1.TCD As tb1_TCD"
        SQLSTR6 = SQLSTR6 & ",tb1.J0511 As tb1_J0511"
        SQLSTR6 = SQLSTR6 & ",tb1.J0521 As tb1_J0521"
        SQLSTR6 = SQLSTR6 & ",tb1.J0531 As tb1_J0531"
        SQLSTR6 = SQLSTR6 & ",tb1.J0532 As tb1_J0532"
        SQLSTR6 = SQLSTR6 & ",tb1.J0533 As tb1_J0533"
        SQLSTR6 = SQLSTR6 & " from JISY10B公 As tb1 "
        SQLSTR6 = SQLSTR6 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR6 = SQLSTR6 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR6 = SQLSTR6 & "   and   tb1.HCD=999 "
        J09006公FD05 = False
        'J09006公 **** ﾌｧｲﾙOPEN ****
        Dim sr6Encoding As System.Text.Encoding
        sr6Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fsOutFile6 As New System.IO.StreamWriter(pPATH, True, sr6Encoding)
        swOUTPUT_START = True
        swFlg_Create = True

        Try

            'データセット 1行の件数カウントクリア
            OUTCNT = 0

            rs6 = dbj.ExecuteSql2(SQLSTR6)

            If rs6.HasRows = True Then

                Do

                    If rs6.Read() = False Then
                        Exit Do
                    End If

                    'データ 作成レコード処理 
                    Dim pWK_Date1 As Date = CDate(rs6("tb1_NENDO"))

                    Dim pWK_Date2 As String = System.DateTime.Parse(CStr(rs6("tb1_NENDO"))).ToString("yyyy")

                    Dim wTCD As String = Val(rs6("tb1_TCD")).ToString("00")

                    Dim wHCD As String = ""
                    Dim wHCD2 As String = ""
                    wHCD = "9"
                    ' With suffix "05", a TCD of 13 yields the year followed by "13905".
                    wHCD2 = "05"

                    OUTWK = ""
                    OUTWK = OUTWK & pWK_Date2 & wTCD & wHCD & wHCD2

                    OUTWK = OUTWK & "," & Val(rs6("tb1_J0511"))
                    OUTWK = OUTWK & "," & Val(rs6("tb1_J0521"))
                    OUTWK = OUTWK & "," & Val(rs6("tb1_J0531"))
                    ' Like J0432 in the J04 block, J0532 is concatenated without Val, so its text
                    ' is written as stored.
                    OUTWK = OUTWK & "," & rs6("tb1_J0532")
                    OUTWK = OUTWK & "," & Val(rs6("tb1_J0533"))

                    fsOutFile6.WriteLine(CNM_CUT(OUTWK))

                    OUTCNT += 1

                Loop

            End If

            'J09006公 **** ﾌｧｲﾙCLOSE ****
            fsOutFile6.Close()
            swOUTPUT_START = False

            '終了処理
            GoTo J09006公FD05_Exit

        Catch ex As Exception
            Throw New Exception("J09006公FD05 " & ex.Message, ex)
        Finally

            If swOUTPUT_START = True Then
                fsOutFile6.Close()
            End If

            ' swFlg_Create was set True above, so this method never deletes pPATH, even when it
            ' wrote no rows.
            If swFlg_Create = False And OUTCNT = 0 And File.Exists(pPATH) Then
                Call File.Delete(pPATH)
            Else

                JISCNT += OUTCNT

            End If

            If Not (rs6 Is Nothing) Then
                rs6.Dispose()
            End If

        End Try

J09006公FD05_Exit:
        J09006公FD05 = True
    End Function

#End Region

#Region "J10公テ゛ータ"

    ''' <summary>
    ''' Writes the first JISY11公 block (three numeric columns, suffix "01") and is the only method
    ''' here that truncates pPATH instead of appending.
    ''' </summary>
    Public Function J10公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs10 As OdbcDataReader = Nothing
        Dim SQLSTR10 As String = ""

        Dim OUTWK As String = ""
        Dim swOUTPUT_START As Boolean = False
        Dim swFlg_Create As Boolean = False

        'J10公FD01
        'SQL文 条件:年度 (ﾎﾟｲﾝﾄ事項なしの為、全加入者)

        SQLSTR10 = "select "
        SQLSTR10 = SQLSTR10 & " tb1.NENDO As tb1_NENDO"
        SQLSTR10 = SQLSTR10 & ",tb1.TCD As tb1_TCD"
        SQLSTR10 = SQLSTR10 & ",tb1.J0011 As tb1_J0011"
        SQLSTR10 = SQLSTR10 & ",tb1.J0021 As tb1_J0021"
        SQLSTR10 = SQLSTR10 & ",tb1.J0031 As tb1_J0031"
        SQLSTR10 = SQLSTR10 & " from JISY11公 As tb1 "
        ' The same year, TCD and HCD filter as in the other methods is used, so every block of one
        ' export describes the same rows of JISY11公.
        SQLSTR10 = SQLSTR10 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR10 = SQLSTR10 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR10 = SQLSTR10 & "   and   tb1.HCD=999 "
        J10公FD01 = False
        'J10公 **** ﾌｧｲﾙOPEN ****
        Dim sr10Encoding As System.Text.Encoding
        sr10Encoding = System.Text.Encoding.GetEncoding(932)
        ' Passing False for append truncates an existing file or creates a new one, discarding any
        ' earlier content at pPATH.
        Dim fsOutFile10 As New System.IO.StreamWriter(pPATH, False, sr10Encoding)
        ' swFlg_Create is left False in this method, which enables the delete in Finally.
        swOUTPUT_START = True

        Try

            'データセット 1行の件数カウントクリア
            OUTCNT = 0

            rs10 = dbj.ExecuteSql2(SQLSTR10)

            If rs10.HasRows = True Then

                Do

                    If rs10.Read() = False Then
                        Exit Do
                    End If

                    'データ 作成レコード処理 
                    Dim pWK_Date1 As Date = CDate(rs10("tb1_NENDO"))

                    Dim pWK_Date2 As String = System.DateTime.Parse(CStr(rs10("tb1_NENDO"))).ToString("yyyy")

                    Dim wTCD As String = Val(rs10("tb1_TCD")).ToString("00")

                    Dim wHCD As String = ""
                    Dim wHCD2 As String = ""
                    wHCD = "9"
                    ' Suffix "01" combined with a TCD of 5 gives the year followed by "05901".
                    wHCD2 = "01"

                    OUTWK = ""
                    OUTWK = OUTWK & pWK_Date2 & wTCD & wHCD & wHCD2

                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0011"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0021"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0031"))

                    fsOutFile10.WriteLine(CNM_CUT(OUTWK))

                    OUTCNT += 1

                Loop

            End If

            'J10公 **** ﾌｧｲﾙCLOSE ****
            fsOutFile10.Close()
            swOUTPUT_START = False

            '終了処理
            GoTo J10公FD01_Exit

        Catch ex As Exception
            Throw New Exception("J10公FD01 " & ex.Message, ex)
        Finally

            If swOUTPUT_START = True Then
                fsOutFile10.Close()
            End If

            ' If no row was written, the file this writer just created or truncated is deleted;
            ' this also happens when an exception occurs before the first row.
            If swFlg_Create = False And OUTCNT = 0 And File.Exists(pPATH) Then
                Call File.Delete(pPATH)
            Else

                ' When the file is kept, its rows are added to JISCNT just as in the appending
                ' methods.
                JISCNT += OUTCNT

            End If

            If Not (rs10 Is Nothing) Then
                rs10.Dispose()
            End If

        End Try

J10公FD01_Exit:
        J10公FD01 = True
    End Function

    ''' <summary>
    ''' Appends the second JISY11公 block: twelve numeric columns in paired order under the key
    ''' suffix "02".
    ''' </summary>
    Public Function J10公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs10 As OdbcDataReader = Nothing
        Dim SQLSTR10 As String = ""

        Dim OUTWK As String = ""
        Dim swOUTPUT_START As Boolean = False
        Dim swFlg_Create As Boolean = False

        'J10公FD02
        'SQL文 条件:年度 (ﾎﾟｲﾝﾄ事項なしの為、全加入者)

        SQLSTR10 = "select "
        SQLSTR10 = SQLSTR10 & " tb1.NENDO As tb1_NENDO"
        SQLSTR10 = SQLSTR10 & ",tb1.TCD As tb1_TCD"
        SQLSTR10 = SQLSTR10 & ",tb1.J0041 As tb1_J0041"
        SQLSTR10 = SQLSTR10 & ",tb1.J0042 As tb1_J0042"
        ' The SELECT does not follow column-number order (J0041, J0042, J0201, J0202, J0141, and
        ' so on), and the output fields keep the order of this list.
        SQLSTR10 = SQLSTR10 & ",tb1.J0201 As tb1_J0201"
        SQLSTR10 = SQLSTR10 & ",tb1.J0202 As tb1_J0202"
        SQLSTR10 = SQLSTR10 & ",tb1.J0141 As tb1_J0141"
        SQLSTR10 = SQLSTR10 & ",tb1.J0142 As tb1_J0142"
        SQLSTR10 = SQLSTR10 & ",tb1.J0151 As tb1_J0151"
        SQLSTR10 = SQLSTR10 & ",tb1.J0152 As tb1_J0152"
        SQLSTR10 = SQLSTR10 & ",tb1.J0051 As tb1_J0051"
        SQLSTR10 = SQLSTR10 & ",tb1.J0052 As tb1_J0052"
        SQLSTR10 = SQLSTR10 & ",tb1.J0061 As tb1_J0061"
        SQLSTR10 = SQLSTR10 & ",tb1.J0062 As tb1_J0062"
        SQLSTR10 = SQLSTR10 & " from JISY11公 As tb1 "
        SQLSTR10 = SQLSTR10 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR10 = SQLSTR10 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR10 = SQLSTR10 & "   and   tb1.HCD=999 "
        J10公FD02 = False
        'J10公 **** ﾌｧｲﾙOPEN ****
        Dim sr10Encoding As System.Text.Encoding
        sr10Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fsOutFile10 As New System.IO.StreamWriter(pPATH, True, sr10Encoding)
        swOUTPUT_START = True
        swFlg_Create = True

        Try

            'データセット 1行の件数カウントクリア
            OUTCNT = 0

            rs10 = dbj.ExecuteSql2(SQLSTR10)

            If rs10.HasRows = True Then

                Do

                    If rs10.Read() = False Then
                        Exit Do
                    End If

                    'データ 作成レコード処理 
                    Dim pWK_Date1 As Date = CDate(rs10("tb1_NENDO"))

                    Dim pWK_Date2 As String = System.DateTime.Parse(CStr(rs10("tb1_NENDO"))).ToString("yyyy")

                    Dim wTCD As String = Val(rs10("tb1_TCD")).ToString("00")

                    Dim wHCD As String = ""
                    Dim wHCD2 As String = ""
                    wHCD = "9"
                    ' Suffix "02" follows "01" from J10公FD01 in the same year and TCD key layout.
                    wHCD2 = "02"

                    OUTWK = ""
                    OUTWK = OUTWK & pWK_Date2 & wTCD & wHCD & wHCD2

                    ' The twelve values are written in the same order as the SELECT, so any column
                    ' added to the query must also be added here at the matching position.
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0041"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0042"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0201"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0202"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0141"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0142"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0151"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0152"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0051"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0052"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0061"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0062"))

                    fsOutFile10.WriteLine(CNM_CUT(OUTWK))

                    OUTCNT += 1

                Loop

            End If

            'J10公 **** ﾌｧｲﾙCLOSE ****
            fsOutFile10.Close()
            swOUTPUT_START = False

            '終了処理
            GoTo J10公FD02_Exit

        Catch ex As Exception
            Throw New Exception("J10公FD02 " & ex.Message, ex)
        Finally

            If swOUTPUT_START = True Then
                fsOutFile10.Close()
            End If

            If swFlg_Create = False And OUTCNT = 0 And File.Exists(pPATH) Then
                Call File.Delete(pPATH)
            Else

                JISCNT += OUTCNT

            End If

            If Not (rs10 Is Nothing) Then
                rs10.Dispose()
            End If

        End Try

J10公FD02_Exit:
        J10公FD02 = True
    End Function

    ''' <summary>
    ''' Appends the third JISY11公 block: four numeric columns (J0101, J0102, J0111, J0112) under the
    ''' key suffix "03".
    ''' </summary>
    Public Function J10公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs10 As OdbcDataReader = Nothing
        Dim SQLSTR10 As String = ""

        Dim OUTWK As String = ""
        Dim swOUTPUT_START As Boolean = False
        Dim swFlg_Create As Boolean = False

        'J10公FD03
        'SQL文 条件:年度 (ﾎﾟｲﾝﾄ事項なしの為、全加入者)

        SQLSTR10 = "select "
        SQLSTR10 = SQLSTR10 & " tb1.NENDO As tb1_NENDO"
        SQLSTR10 = SQLSTR10 & ",tb1.TCD As tb1_TCD"
        SQLSTR10 = SQLSTR10 & ",tb1.J0101 As tb1_J0101"
        SQLSTR10 = SQLSTR10 & ",tb1.J0102 As tb1_J0102"
        SQLSTR10 = SQLSTR10 & ",tb1.J0111 As tb1_J0111"
        SQLSTR10 = SQLSTR10 & ",tb1.J0112 As tb1_J0112"
        SQLSTR10 = SQLSTR10 & " from JISY11公 As tb1 "
        SQLSTR10 = SQLSTR10 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR10 = SQLSTR10 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR10 = SQLSTR10 & "   and   tb1.HCD=999 "
        J10公FD03 = False
        'J10公 **** ﾌｧｲﾙOPEN ****
        Dim sr10Encoding As System.Text.Encoding
        sr10Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fsOutFile10 As New System.IO.StreamWriter(pPATH, True, sr10Encoding)
        swOUTPUT_START = True
        ' With swFlg_Create True, a run that matches no rows leaves the file from earlier blocks
        ' intact.
        swFlg_Create = True

        Try

            'データセット 1行の件数カウントクリア
            OUTCNT = 0

            rs10 = dbj.ExecuteSql2(SQLSTR10)

            If rs10.HasRows = True Then

                Do

                    If rs10.Read() = False Then
                        Exit Do
                    End If

                    'データ 作成レコード処理 
                    Dim pWK_Date1 As Date = CDate(rs10("tb1_NENDO"))

                    Dim pWK_Date2 As String = System.DateTime.Parse(CStr(rs10("tb1_NENDO"))).ToString("yyyy")

                    Dim wTCD As String = Val(rs10("tb1_TCD")).ToString("00")

                    Dim wHCD As String = ""
                    Dim wHCD2 As String = ""
                    wHCD = "9"
                    ' Suffix "03" marks this block, so a TCD of 7 gives the year followed by
                    ' "07903".
                    wHCD2 = "03"

                    OUTWK = ""
                    OUTWK = OUTWK & pWK_Date2 & wTCD & wHCD & wHCD2

                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0101"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0102"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0111"))
                    ' Each line carries the key and four values, giving five comma-separated
                    ' fields.
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0112"))

                    fsOutFile10.WriteLine(CNM_CUT(OUTWK))

                    OUTCNT += 1

                Loop

            End If

            'J10公 **** ﾌｧｲﾙCLOSE ****
            fsOutFile10.Close()
            swOUTPUT_START = False

            '終了処理
            GoTo J10公FD03_Exit

        Catch ex As Exception
            Throw New Exception("J10公FD03 " & ex.Message, ex)
        Finally

            If swOUTPUT_START = True Then
                fsOutFile10.Close()
            End If

            If swFlg_Create = False And OUTCNT = 0 And File.Exists(pPATH) Then
                Call File.Delete(pPATH)
            Else

                JISCNT += OUTCNT

            End If

            If Not (rs10 Is Nothing) Then
                rs10.Dispose()
            End If

        End Try

J10公FD03_Exit:
        J10公FD03 = True
    End Function

    ''' <summary>
    ''' Appends the fourth JISY11公 block: six numeric columns under the key suffix "04", the same
    ''' suffix that J09006公FD04 writes from JISY10B公.
    ''' </summary>
    Public Function J10公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs10 As OdbcDataReader = Nothing
        Dim SQLSTR10 As String = ""

        Dim OUTWK As String = ""
        Dim swOUTPUT_START As Boolean = False
        Dim swFlg_Create As Boolean = False

        'J10公FD04
        'SQL文 条件:年度 (ﾎﾟｲﾝﾄ事項なしの為、全加入者)

        SQLSTR10 = "select "
        SQLSTR10 = SQLSTR10 & " tb1.NENDO As tb1_NENDO"
        SQLSTR10 = SQLSTR10 & ",tb1.TCD As tb1_TCD"
        SQLSTR10 = SQLSTR10 & ",tb1.J0161 As tb1_J0161"
        SQLSTR10 = SQLSTR10 & ",tb1.J0162 As tb1_J0162"
        ' J0191 and J0192 come before J0171 and J0172, and the output keeps this order.
        SQLSTR10 = SQLSTR10 & ",tb1.J0191 As tb1_J0191"
        SQLSTR10 = SQLSTR10 & ",tb1.J0192 As tb1_J0192"
        SQLSTR10 = SQLSTR10 & ",tb1.J0171 As tb1_J0171"
        SQLSTR10 = SQLSTR10 & ",tb1.J0172 As tb1_J0172"
        SQLSTR10 = SQLSTR10 & " from JISY11公 As tb1 "
        SQLSTR10 = SQLSTR10 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQLSTR10 = SQLSTR10 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        SQLSTR10 = SQLSTR10 & "   and   tb1.HCD=999 "
        J10公FD04 = False
        'J10公 **** ﾌｧｲﾙOPEN ****
        Dim sr10Encoding As System.Text.Encoding
        sr10Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fsOutFile10 As New System.IO.StreamWriter(pPATH, True, sr10Encoding)
        swOUTPUT_START = True
        swFlg_Create = True

        Try

            'データセット 1行の件数カウントクリア
            OUTCNT = 0

            rs10 = dbj.ExecuteSql2(SQLSTR10)

            If rs10.HasRows = True Then

                Do

                    If rs10.Read() = False Then
                        Exit Do
                    End If

                    'データ 作成レコード処理 
                    Dim pWK_Date1 As Date = CDate(rs10("tb1_NENDO"))

                    Dim pWK_Date2 As String = System.DateTime.Parse(CStr(rs10("tb1_NENDO"))).ToString("yyyy")

                    Dim wTCD As String = Val(rs10("tb1_TCD")).ToString("00")

                    Dim wHCD As String = ""
                    Dim wHCD2 As String = ""
                    wHCD = "9"
                    ' The suffix alone does not tell this block apart from J09006公FD04; only the
                    ' column count (six here against five there) differs.
                    wHCD2 = "04"

                    OUTWK = ""
                    OUTWK = OUTWK & pWK_Date2 & wTCD & wHCD & wHCD2

                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0161"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0162"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0191"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0192"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0171"))
                    OUTWK = OUTWK & "," & Val(rs10("tb1_J0172"))

                    fsOutFile10.WriteLine(CNM_CUT(OUTWK))

                    OUTCNT += 1

                Loop

            End If

            'J10公 **** ﾌｧｲﾙCLOSE ****
            fsOutFile10.Close()
            swOUTPUT_START = False

            '終了処理
            GoTo J10公FD04_Exit

        Catch ex As Exception
            ' The wrapped message starts with "J10公FD04", which separates it from J09006公FD04 when
            ' a caller logs failures.
            Throw New Exception("J10公FD04 " & ex.Message, ex)
        Finally

            If swOUTPUT_START = True Then
                fsOutFile10.Close()
            End If

            If swFlg_Create = False And OUTCNT = 0 And File.Exists(pPATH) Then
                Call File.Delete(pPATH)
            Else

                JISCNT += OUTCNT

            End If

            If Not (rs10 Is Nothing) Then
                rs10.Dispose()
            End If

        End Try

J10公FD04_Exit:
        ' As in the other methods, True signals normal completion; the row count is reported only
        ' through OUTCNT and JISCNT.
        J10公FD04 = True
    End Function

#End Region

End Class
