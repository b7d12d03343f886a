' Exports rows of the JISY082公 table into comma-separated text files encoded in code page 932
' (Shift_JIS), with one function for each fixed code string from "14" to "19". Each function
' builds a SELECT for one NENDO and one TCD, limited to HCD=999. It runs the query through
' dbj.ExecuteSql2 and appends one line per returned row to the file at pPATH, passing each line
' through CNM_CUT first. The functions share the class members OUTCNT, which each call resets and
' uses as its own row count, and JISCNT, which accumulates those counts across calls. Because
' every function opens its file in append mode, calling several of them with the same path puts
' their lines into one file in call order.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30

#Region "総括F表"

    ''' <summary>
    ''' Writes "14" lines from columns J0131–J0133 and J0135–J0139; J0134 is not selected. Any
    ''' failure inside the Try is rethrown with the message prefixed "J07015公FD14 ", so callers see
    ''' either True or an exception. pﾈﾝﾄﾞ must match NENDO in the database and also be readable by
    ''' DateTime.Parse once it comes back. pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is reduced to a number by Val.
    ''' </summary>
    Public Function J07015公FD14(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim sw As StreamWriter
        Dim wR1 As Date
        Dim wR2 As Date
        ' True from the moment the writer is opened until the normal path closes it; the Finally
        ' reads it so the writer is closed once whether or not an error occurs.
        Dim blnioEx As Boolean = False
        Dim blnioOpen As Boolean = False

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0131 As tb1_J0131"
        strSQL = strSQL & ",tb1.J0132 As tb1_J0132"
        strSQL = strSQL & ",tb1.J0133 As tb1_J0133"
        strSQL = strSQL & ",tb1.J0135 As tb1_J0135"
        strSQL = strSQL & ",tb1.J0136 As tb1_J0136"
        strSQL = strSQL & ",tb1.J0137 As tb1_J0137"
        strSQL = strSQL & ",tb1.J0138 As tb1_J0138"
        strSQL = strSQL & ",tb1.J0139 As tb1_J0139"
        strSQL = strSQL & " from JISY082公 As tb1 "
        ' Single quotes in the year are doubled so the value stays one SQL string literal. The TCD
        ' goes through Val, so "13" becomes 13, "07" becomes 7, and non-numeric text becomes 0.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
        & "   and   tb1.HCD=999 "
        ' The normal path overwrites this with True, and a failure leaves by exception, so False
        ' is never actually returned.
        J07015公FD14 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Opens in append mode, creating the file if it is missing. This line sits outside the
        ' Try, so a bad path throws an unwrapped exception, the Finally never runs, and OUTCNT and
        ' JISCNT stay untouched.
        sw = New StreamWriter(pPATH, True, enc)
        blnioEx = True
        '2017/10/26 ﾌｧｲﾙにチェックを入れないとファイルが作成される
        blnioOpen = True
        Try
            ' OUTCNT is a class-level counter shared by all these exports; resetting it here makes
            ' it count only this call's rows before the Finally adds it to JISCNT.
            OUTCNT = 0
            'SQL文の実行
            rd = dbj.ExecuteSql2(strSQL) 'SQL実行
            ' When no row matches, nothing is written and the file keeps whatever it already held,
            ' or stays empty if it was just created.
            If rd.HasRows Then

                While rd.Read
                    '----------項目編集----------
                    wR1 = CDate(rd("tb1_NENDO"))
                    ' Parses NENDO as a date and keeps only its four-digit year, so "2023/04/01"
                    ' becomes "2023". A value that cannot be parsed throws and ends the export
                    ' through the Catch.
                    Dim strNENDO As String = DateTime.Parse(CStr(rd("tb1_NENDO"))).ToString("yyyy")
                    ' Pads TCD to two digits, so 7 becomes "07" and 13 stays "13"; the key has a
                    ' fixed width for codes below 100.
                    Dim strTCD As String = Val(rd("tb1_TCD")).ToString("00")
                    Dim strHYOSHITYPE As String = "9"
                    Dim strFHYOCD As String = "14"
                    strWRT = ""
                    ' The key is year, TCD, "9" and "14" joined with no separator; for year 2023
                    ' and TCD 7 it is "202307914".
                    strWRT = strWRT & strNENDO & strTCD & strHYOSHITYPE & strFHYOCD
                    ' Each value goes through Val and follows a comma, in the same order as the
                    ' SELECT list, so a row yields the key plus eight numeric fields.
                    strWRT = strWRT & "," & Val(rd("tb1_J0131"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0132"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0133"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0135"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0136"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0137"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0138"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0139"))

                    '----------書き込み----------
                    sw.WriteLine(CNM_CUT(strWRT))
                    ' Counts a row only after its line has been handed to the writer, so after an
                    ' error OUTCNT holds the rows already written.
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' Closing here flushes the buffered lines. Clearing blnioEx afterwards keeps the
            ' Finally from closing the writer a second time.
            sw.Close()
            blnioEx = False
        Catch ex As Exception
            ' Keeps the original exception as InnerException. blnioEx is still True on this path,
            ' so the Finally still closes the writer.
            Throw New Exception("J07015公FD14 " & ex.Message, ex)
        Finally
            If blnioEx Then
                sw.Close()
            End If
            '2017/10/26 ﾌｧｲﾙは０件も作成する
            If blnioOpen = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH) '2020/07/15 ０件製作へ戻す
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' rd is still Nothing if ExecuteSql2 threw, so the check avoids a
            ' NullReferenceException inside the Finally.
            If Not rd Is Nothing Then
                rd.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped the Try.
        J07015公FD14 = True


    End Function


    ''' <summary>
    ''' Same flow as J07015公FD14, but writes "15" lines from J0141–J0143 and J0145–J0149, and errors
    ''' are prefixed "J07015公FD15 ".
    ''' </summary>
    Public Function J07015公FD15(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim sw As StreamWriter
        Dim wR1 As Date
        Dim wR2 As Date
        Dim blnioEx As Boolean = False
        Dim blnioOpen As Boolean = False

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0141 As tb1_J0141"
        strSQL = strSQL & ",tb1.J0142 As tb1_J0142"
        strSQL = strSQL & ",tb1.J0143 As tb1_J0143"
        strSQL = strSQL & ",tb1.J0145 As tb1_J0145"
        strSQL = strSQL & ",tb1.J0146 As tb1_J0146"
        strSQL = strSQL & ",tb1.J0147 As tb1_J0147"
        strSQL = strSQL & ",tb1.J0148 As tb1_J0148"
        strSQL = strSQL & ",tb1.J0149 As tb1_J0149"
        strSQL = strSQL & " from JISY082公 As tb1 "
        ' Same filter as J07015公FD14: quote-doubled NENDO, numeric TCD through Val, and HCD fixed
        ' at 999.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
        & "   and   tb1.HCD=999 "

        J07015公FD15 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Append mode lets this output follow lines already written to the same path by the other
        ' exports.
        sw = New StreamWriter(pPATH, True, enc)
        blnioEx = True
        '2017/10/26 ﾌｧｲﾙにチェックを入れないとファイルが作成される
        blnioOpen = True
        Try
            ' Reset so the count added to JISCNT in the Finally covers only this call.
            OUTCNT = 0
            'SQL文の実行

            rd = dbj.ExecuteSql2(strSQL) 'SQL実行
            If rd.HasRows Then

                While rd.Read

                    '----------項目編集----------
                    wR1 = CDate(rd("tb1_NENDO"))
                    Dim strNENDO As String = DateTime.Parse(CStr(rd("tb1_NENDO"))).ToString("yyyy")
                    Dim strTCD As String = Val(rd("tb1_TCD")).ToString("00")
                    Dim strHYOSHITYPE As String = "9"
                    Dim strFHYOCD As String = "15"
                    strWRT = ""
                    ' For year 2023 and TCD 13 the key is "202313915", followed by eight
                    ' comma-separated values.
                    strWRT = strWRT & strNENDO & strTCD & strHYOSHITYPE & strFHYOCD
                    strWRT = strWRT & "," & Val(rd("tb1_J0141"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0142"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0143"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0145"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0146"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0147"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0148"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0149"))

                    '----------書き込み----------
                    sw.WriteLine(CNM_CUT(strWRT))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            ' Normal close; blnioEx is cleared next so the Finally does not close the writer
            ' again.
            sw.Close()
            blnioEx = False
        Catch ex As Exception
            Throw New Exception("J07015公FD15 " & ex.Message, ex)
        Finally

            If blnioEx Then
                sw.Close()
            End If
            '2017/10/26 ﾌｧｲﾙは０件も作成する
            If blnioOpen = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH) '2020/07/15 ０件製作へ戻す
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not rd Is Nothing Then
                rd.Dispose()
            End If
        End Try

        J07015公FD15 = True

    End Function


    ''' <summary>
    ''' Same flow as J07015公FD14, but selects only J0151 and J0152, so each line is the key plus two
    ''' fields, e.g. "202307916,120,45". Errors are prefixed "J07015公FD16 ".
    ''' </summary>
    Public Function J07015公FD16(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim sw As StreamWriter
        Dim wR1 As Date
        Dim wR2 As Date
        Dim blnioEx As Boolean = False
        Dim blnioOpen As Boolean = False

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0151 As tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 As tb1_J0152"
        strSQL = strSQL & " from JISY082公 As tb1 "
        ' The WHERE clause matches the other exports, so all six functions read the same NENDO,
        ' TCD and HCD=999 rows.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
        & "   and   tb1.HCD=999 "

        J07015公FD16 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        sw = New StreamWriter(pPATH, True, enc)
        blnioEx = True
        '2017/10/26 ﾌｧｲﾙにチェックを入れないとファイルが作成される
        blnioOpen = True
        Try
            OUTCNT = 0
            'SQL文の実行

            rd = dbj.ExecuteSql2(strSQL) 'SQL実行
            ' An empty result leaves the file unchanged and adds 0 to JISCNT.
            If rd.HasRows Then

                While rd.Read

                    '----------項目編集----------
                    wR1 = CDate(rd("tb1_NENDO"))
                    Dim strNENDO As String = DateTime.Parse(CStr(rd("tb1_NENDO"))).ToString("yyyy")
                    Dim strTCD As String = Val(rd("tb1_TCD")).ToString("00")
                    Dim strHYOSHITYPE As String = "9"
                    Dim strFHYOCD As String = "16"
                    strWRT = ""
                    ' The two value fields follow the key in SELECT order: J0151 first, then
                    ' J0152.
                    strWRT = strWRT & strNENDO & strTCD & strHYOSHITYPE & strFHYOCD
                    strWRT = strWRT & "," & Val(rd("tb1_J0151"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0152"))

                    '----------書き込み----------
                    sw.WriteLine(CNM_CUT(strWRT))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()
            blnioEx = False
        Catch ex As Exception
            Throw New Exception("J07015公FD16 " & ex.Message, ex)
        Finally

            ' Closes the writer only when an error prevented the normal close.
            If blnioEx Then
                sw.Close()
            End If
            '2017/10/26 ﾌｧｲﾙは０件も作成する
            If blnioOpen = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH) '2020/07/15 ０件製作へ戻す
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not rd Is Nothing Then
                rd.Dispose()
            End If
        End Try

        J07015公FD16 = True

    End Function


    ''' <summary>
    ''' Same flow as J07015公FD14, but writes "17" lines from J0161–J0163 and J0165–J0169 (J0164 is
    ''' skipped). Errors are prefixed "J07015公FD17 ".
    ''' </summary>
    Public Function J07015公FD17(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim sw As StreamWriter
        Dim wR1 As Date
        Dim wR2 As Date
        Dim blnioEx As Boolean = False
        Dim blnioOpen As Boolean = False

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0161 As tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 As tb1_J0162"
        strSQL = strSQL & ",tb1.J0163 As tb1_J0163"
        strSQL = strSQL & ",tb1.J0165 As tb1_J0165"
        strSQL = strSQL & ",tb1.J0166 As tb1_J0166"
        strSQL = strSQL & ",tb1.J0167 As tb1_J0167"
        strSQL = strSQL & ",tb1.J0168 As tb1_J0168"
        strSQL = strSQL & ",tb1.J0169 As tb1_J0169"
        strSQL = strSQL & " from JISY082公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
        & "   and   tb1.HCD=999 "

        J07015公FD17 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' The writer is opened before the query runs, so the file exists even when the query fails
        ' or returns nothing.
        sw = New StreamWriter(pPATH, True, enc)
        blnioEx = True
        '2017/10/26 ﾌｧｲﾙにチェックを入れないとファイルが作成される
        blnioOpen = True
        Try
            OUTCNT = 0
            'SQL文の実行

            rd = dbj.ExecuteSql2(strSQL) 'SQL実行
            If rd.HasRows Then

                While rd.Read

                    '----------項目編集----------
                    wR1 = CDate(rd("tb1_NENDO"))
                    ' A NENDO the database returns in a form DateTime.Parse cannot read throws
                    ' here and is reported with the "J07015公FD17 " prefix.
                    Dim strNENDO As String = DateTime.Parse(CStr(rd("tb1_NENDO"))).ToString("yyyy")
                    Dim strTCD As String = Val(rd("tb1_TCD")).ToString("00")
                    Dim strHYOSHITYPE As String = "9"
                    Dim strFHYOCD As String = "17"
                    strWRT = ""
                    ' For year 2023 and TCD 7 the key is "202307917".
                    strWRT = strWRT & strNENDO & strTCD & strHYOSHITYPE & strFHYOCD
                    strWRT = strWRT & "," & Val(rd("tb1_J0161"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0162"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0163"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0165"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0166"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0167"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0168"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0169"))

                    '----------書き込み----------
                    sw.WriteLine(CNM_CUT(strWRT))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            ' Flushes and closes the file before the counters are settled in the Finally.
            sw.Close()
            blnioEx = False
        Catch ex As Exception
            Throw New Exception("J07015公FD17 " & ex.Message, ex)
        Finally

            If blnioEx Then
                sw.Close()
            End If
            '2017/10/26 ﾌｧｲﾙは０件も作成する
            If blnioOpen = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH) '2020/07/15 ０件製作へ戻す
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not rd Is Nothing Then
                rd.Dispose()
            End If
        End Try

        J07015公FD17 = True

    End Function


    ''' <summary>
    ''' Same flow as J07015公FD14, but writes "18" lines from J0171–J0173 and J0175–J0179 (J0174 is
    ''' skipped). Errors are prefixed "J07015公FD18 ".
    ''' </summary>
    Public Function J07015公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim sw As StreamWriter
        Dim wR1 As Date
        Dim wR2 As Date
        Dim blnioEx As Boolean = False
        Dim blnioOpen As Boolean = False

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0171 As tb1_J0171"
        strSQL = strSQL & ",tb1.J0172 As tb1_J0172"
        strSQL = strSQL & ",tb1.J0173 As tb1_J0173"
        strSQL = strSQL & ",tb1.J0175 As tb1_J0175"
        strSQL = strSQL & ",tb1.J0176 As tb1_J0176"
        strSQL = strSQL & ",tb1.J0177 As tb1_J0177"
        strSQL = strSQL & ",tb1.J0178 As tb1_J0178"
        strSQL = strSQL & ",tb1.J0179 As tb1_J0179"
        strSQL = strSQL & " from JISY082公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
        & "   and   tb1.HCD=999 "

        J07015公FD18 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        sw = New StreamWriter(pPATH, True, enc)
        blnioEx = True
        '2017/10/26 ﾌｧｲﾙにチェックを入れないとファイルが作成される
        blnioOpen = True
        Try
            ' OUTCNT is shared, so these functions must not run at the same time on one instance,
            ' or one call's reset would corrupt another's count.
            OUTCNT = 0
            'SQL文の実行

            rd = dbj.ExecuteSql2(strSQL) 'SQL実行
            If rd.HasRows Then

                While rd.Read
                    '----------項目編集----------
                    wR1 = CDate(rd("tb1_NENDO"))
                    Dim strNENDO As String = DateTime.Parse(CStr(rd("tb1_NENDO"))).ToString("yyyy")
                    Dim strTCD As String = Val(rd("tb1_TCD")).ToString("00")
                    Dim strHYOSHITYPE As String = "9"
                    Dim strFHYOCD As String = "18"
                    strWRT = ""
                    ' For year 2023 and TCD 13 the key is "202313918".
                    strWRT = strWRT & strNENDO & strTCD & strHYOSHITYPE & strFHYOCD
                    strWRT = strWRT & "," & Val(rd("tb1_J0171"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0172"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0173"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0175"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0176"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0177"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0178"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0179"))

                    '----------書き込み----------
                    sw.WriteLine(CNM_CUT(strWRT))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()
            blnioEx = False
        Catch ex As Exception
            ' An error before rd is assigned still reaches the Finally, which skips disposing the
            ' reader.
            Throw New Exception("J07015公FD18 " & ex.Message, ex)
        Finally

            If blnioEx Then
                sw.Close()
            End If
            '2017/10/26 ﾌｧｲﾙは０件も作成する
            If blnioOpen = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH) '2020/07/15 ０件製作へ戻す
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not rd Is Nothing Then
                rd.Dispose()
            End If
        End Try

        J07015公FD18 = True

    End Function


    ''' <summary>
    ''' Same flow as J07015公FD14, but selects only J0181 and J0182, so each line is the key plus two
    ''' fields. Errors are prefixed "J07015公FD19 ".
    ''' </summary>
    Public Function J07015公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rd As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim sw As StreamWriter
        Dim wR1 As Date
        Dim wR2 As Date
        Dim blnioEx As Boolean = False
        Dim blnioOpen As Boolean = False

        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0181 As tb1_J0181"
        strSQL = strSQL & ",tb1.J0182 As tb1_J0182"
        strSQL = strSQL & " from JISY082公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" _
        & "   and   tb1.HCD=999 "
        J07015公FD19 = False
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Append mode: running this after the other five exports on one path places the "19" lines
        ' last.
        sw = New StreamWriter(pPATH, True, enc)
        blnioEx = True
        '2017/10/26 ﾌｧｲﾙにチェックを入れないとファイルが作成される
        blnioOpen = True
        Try
            OUTCNT = 0
            'SQL文の実行

            rd = dbj.ExecuteSql2(strSQL) 'SQL実行
            If rd.HasRows Then

                While rd.Read
                    '----------項目編集----------
                    wR1 = CDate(rd("tb1_NENDO"))
                    Dim strNENDO As String = DateTime.Parse(CStr(rd("tb1_NENDO"))).ToString("yyyy")
                    Dim strTCD As String = Val(rd("tb1_TCD")).ToString("00")
                    Dim strHYOSHITYPE As String = "9"
                    Dim strFHYOCD As String = "19"
                    strWRT = ""
                    ' For year 2023 and TCD 7 the key is "202307919".
                    strWRT = strWRT & strNENDO & strTCD & strHYOSHITYPE & strFHYOCD
                    strWRT = strWRT & "," & Val(rd("tb1_J0181"))
                    strWRT = strWRT & "," & Val(rd("tb1_J0182"))

                    '----------書き込み----------
                    sw.WriteLine(CNM_CUT(strWRT))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()
            blnioEx = False
        Catch ex As Exception
            Throw New Exception("J07015公FD19 " & ex.Message, ex)
        Finally

            If blnioEx Then
                sw.Close()
            End If
            '2017/10/26 ﾌｧｲﾙは０件も作成する
            If blnioOpen = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH) '2020/07/15 ０件製作へ戻す
            Else
                ' JISCNT ends up holding the running total of lines written across all the exports
                ' called on this instance.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not rd Is Nothing Then
                rd.Dispose()
            End If
        End Try

        ' True here means the query ran and every matching row was written.
        J07015公FD19 = True

    End Function

#End Region

End Class
