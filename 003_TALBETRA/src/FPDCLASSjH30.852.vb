' Exports survey rows whose HCD is 999 for one year and one prefecture code into comma-separated
' text files, with one function per output table number. Each function builds a SELECT against
' JISY093公 or JISY0824公, runs it through dbj.ExecuteSql2, and writes one line per returned row.
' Each line starts with a key made of the four-digit year, the two-digit code, the unit digit 9
' (marked 全国 in the code) and a two-digit table number, followed by the selected values. Tables 15
' to 20 append to the given file, while table 01 overwrites it. Every function resets the shared
' OUTCNT to the lines it writes and adds that count to JISCNT, which therefore accumulates across
' calls; failures come back as exceptions prefixed with the function's name.
Option Strict Off
Option Explicit On
Imports System.IO
Imports TALBETRA.CmnCls
Imports System.Data.Odbc
Imports System.IO.Compression
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Writes table 15: eight columns, J0141 to J0149 without J0144, from JISY093公, appended to
    ''' pPATH. It returns True whenever it returns normally.
    ''' </summary>
    Public Function J07043公FD15(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim objreader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim msSQL As String = ""
        Dim sw1 As StreamWriter
        Dim wLine As String = ""
        ' fg_tran only gates the empty-file deletion in Finally; it is set True before the Try, so
        ' this function never deletes the file.
        Dim fg_tran As Boolean = False
        Dim flg_open As Boolean = False
        msSQL = "select "
        msSQL = msSQL & " tb1.NENDO As tb1_NENDO"
        msSQL = msSQL & ",tb1.TCD As tb1_TCD"
        msSQL = msSQL & ",tb1.J0141 As tb1_J0141"
        msSQL = msSQL & ",tb1.J0142 As tb1_J0142"
        msSQL = msSQL & ",tb1.J0143 As tb1_J0143"
        msSQL = msSQL & ",tb1.J0145 As tb1_J0145"
        msSQL = msSQL & ",tb1.J0146 As tb1_J0146"
        msSQL = msSQL & ",tb1.J0147 As tb1_J0147"
        msSQL = msSQL & ",tb1.J0148 As tb1_J0148"
        msSQL = msSQL & ",tb1.J0149 As tb1_J0149"

        msSQL = msSQL & " from JISY093公 As tb1 "
        ' The year is embedded as a quoted literal with each single quote doubled. The code goes
        ' through Val and CStr, so it reaches the SQL as a number: " 13" becomes 13, and
        ' non-numeric text becomes 0.
        msSQL = msSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        ' The only normal exit sets True at the end; any failure leaves through the rethrow in
        ' Catch instead of returning False.
        J07043公FD15 = False

        ' Every StreamWriter in this file encodes its text with code page 932 (Shift_JIS).
        Dim UTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Append mode keeps existing content. The writer is opened before the Try, so a failure to
        ' open the file propagates unwrapped and leaves OUTCNT and JISCNT untouched.
        sw1 = New StreamWriter(pPATH, True, UTF8)
        flg_open = True
        fg_tran = True
        Try
            ' OUTCNT is shared state, reset here so that it counts only this call's lines; JISCNT
            ' receives it in Finally.
            OUTCNT = 0
            objreader = dbj.ExecuteSql2(msSQL)
            ' With no rows nothing is written, but if the file did not exist, opening it in append
            ' mode has already created it empty.
            If objreader.HasRows = True Then

                ' Reads every row until Read returns False.
                Do Until objreader.Read <> True
                    ' NENDO must parse as a date; for example, a value of 2018/04/01 yields
                    ' "2018". A value that Date.Parse rejects raises an exception, which Catch
                    ' wraps.
                    Dim wYEAR As String = Date.Parse(objreader("tb1_NENDO")).ToString("yyyy") '年度
                    ' Val followed by two-digit formatting turns a code of 1 into "01" and keeps
                    ' 13 as "13".
                    Dim wTCD As String = Val(objreader("tb1_TCD")).ToString("00")  '統一コード
                    Dim w集計単位 As String = "9"  '集計単位=「全国」
                    Dim w概況表番号 As String = "15"   '概況表番号
                    wLine = ""
                    ' The key has no separators: year 2018, code 01, unit 9 and table 15 give
                    ' "201801915". Each value then follows after a comma.
                    wLine = wLine & wYEAR & wTCD & w集計単位 & w概況表番号

                    ' Val yields a Double, so a value stored as the text "007" is written as 7.
                    wLine = wLine & "," & Val(objreader("tb1_J0141"))
                    wLine = wLine & "," & Val(objreader("tb1_J0142"))
                    wLine = wLine & "," & Val(objreader("tb1_J0143"))
                    wLine = wLine & "," & Val(objreader("tb1_J0145"))
                    wLine = wLine & "," & Val(objreader("tb1_J0146"))
                    wLine = wLine & "," & Val(objreader("tb1_J0147"))
                    wLine = wLine & "," & Val(objreader("tb1_J0148"))
                    wLine = wLine & "," & Val(objreader("tb1_J0149"))

                    ' Each finished line passes through CNM_CUT before it is written.
                    sw1.WriteLine(CNM_CUT(wLine))
                    OUTCNT += 1
                Loop
            End If
            ' Closed on the success path, and the flag is cleared so that Finally does not close
            ' the writer a second time.
            sw1.Close()
            flg_open = False
        Catch ex As Exception
            ' Prefixes the function name and keeps the original as the inner exception; the
            ' Finally block runs before the new exception leaves.
            Throw New Exception("J07043公FD15 " & ex.Message, ex)
        Finally
            ' True only when an error skipped the close inside the Try.
            If flg_open = True Then
                sw1.Close()
            End If
            ' Because fg_tran is True here, this condition is never met. The Else branch always
            ' runs and adds this call's count to JISCNT, even when the count is 0 or an error
            ' stopped the loop partway.
            If fg_tran = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            ' Disposes the reader whether or not rows were read; it stays Nothing if ExecuteSql2
            ' threw.
            If objreader IsNot Nothing Then
                objreader.Dispose()
            End If
        End Try

        J07043公FD15 = True
    End Function

    ''' <summary>
    ''' Writes table 16: the two columns J0151 and J0152 from JISY093公, appended to pPATH with the
    ''' same flow and counting as table 15.
    ''' </summary>
    Public Function J07043公FD16(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim objreader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim msSQL As String = ""
        Dim sw1 As StreamWriter
        Dim wLine As String = ""
        Dim fg_tran As Boolean = False
        Dim flg_open As Boolean = False
        msSQL = "select "
        msSQL = msSQL & " tb1.NENDO As tb1_NENDO"
        msSQL = msSQL & ",tb1.TCD As tb1_TCD"
        msSQL = msSQL & ",tb1.J0151 As tb1_J0151"
        msSQL = msSQL & ",tb1.J0152 As tb1_J0152"

        msSQL = msSQL & " from JISY093公 As tb1 "
        ' Same filter as table 15: the quoted year, the numeric code and HCD 999.
        msSQL = msSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        J07043公FD16 = False

        Dim UTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        sw1 = New StreamWriter(pPATH, True, UTF8)
        flg_open = True
        ' Set before the Try, so the deletion branch in Finally can never be taken for this table.
        fg_tran = True
        Try
            OUTCNT = 0
            objreader = dbj.ExecuteSql2(msSQL)
            If objreader.HasRows = True Then

                Do Until objreader.Read <> True
                    Dim wYEAR As String = Date.Parse(objreader("tb1_NENDO")).ToString("yyyy") '年度
                    Dim wTCD As String = Val(objreader("tb1_TCD")).ToString("00")  '統一コード
                    Dim w集計単位 As String = "9"  '集計単位=「全国」
                    ' In a file shared by several appended tables, this number inside the key is
                    ' what tells their lines apart.
                    Dim w概況表番号 As String = "16"   '概況表番号
                    wLine = ""
                    wLine = wLine & wYEAR & wTCD & w集計単位 & w概況表番号

                    wLine = wLine & "," & Val(objreader("tb1_J0151"))
                    wLine = wLine & "," & Val(objreader("tb1_J0152"))

                    ' Each line holds the nine-character key plus two comma-separated values.
                    sw1.WriteLine(CNM_CUT(wLine))
                    OUTCNT += 1
                Loop
            End If
            sw1.Close()
            flg_open = False
        Catch ex As Exception
            Throw New Exception("J07043公FD16 " & ex.Message, ex)
        Finally
            If flg_open = True Then
                sw1.Close()
            End If
            ' Always takes the Else branch here, because fg_tran is True.
            If fg_tran = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If objreader IsNot Nothing Then
                objreader.Dispose()
            End If
        End Try

        J07043公FD16 = True
    End Function

    ''' <summary>
    ''' Writes table 17: eight columns, J0161 to J0169 without J0164, from JISY093公, appended to
    ''' pPATH, in the same shape as table 15.
    ''' </summary>
    Public Function J07043公FD17(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim objreader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim msSQL As String = ""
        Dim sw1 As StreamWriter
        Dim wLine As String = ""
        Dim fg_tran As Boolean = False
        Dim flg_open As Boolean = False
        msSQL = "select "
        msSQL = msSQL & " tb1.NENDO As tb1_NENDO"
        msSQL = msSQL & ",tb1.TCD As tb1_TCD"
        msSQL = msSQL & ",tb1.J0161 As tb1_J0161"
        msSQL = msSQL & ",tb1.J0162 As tb1_J0162"
        msSQL = msSQL & ",tb1.J0163 As tb1_J0163"
        msSQL = msSQL & ",tb1.J0165 As tb1_J0165"
        msSQL = msSQL & ",tb1.J0166 As tb1_J0166"
        msSQL = msSQL & ",tb1.J0167 As tb1_J0167"
        msSQL = msSQL & ",tb1.J0168 As tb1_J0168"
        msSQL = msSQL & ",tb1.J0169 As tb1_J0169"

        msSQL = msSQL & " from JISY093公 As tb1 "
        msSQL = msSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        J07043公FD17 = False

        Dim UTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Append mode, like tables 15, 16, 18, 19 and 20; only table 01 truncates the file.
        sw1 = New StreamWriter(pPATH, True, UTF8)
        flg_open = True
        fg_tran = True
        Try
            OUTCNT = 0
            objreader = dbj.ExecuteSql2(msSQL)
            If objreader.HasRows = True Then

                Do Until objreader.Read <> True
                    ' The year comes from parsing the NENDO value as a date, not from the pﾈﾝﾄﾞ
                    ' argument text.
                    Dim wYEAR As String = Date.Parse(objreader("tb1_NENDO")).ToString("yyyy") '年度
                    Dim wTCD As String = Val(objreader("tb1_TCD")).ToString("00")  '統一コード
                    Dim w集計単位 As String = "9"  '集計単位=「全国」
                    Dim w概況表番号 As String = "17"   '概況表番号
                    wLine = ""
                    wLine = wLine & wYEAR & wTCD & w集計単位 & w概況表番号

                    ' Values keep the column order of the SELECT; if a column is added to the
                    ' query, it also needs a matching line here.
                    wLine = wLine & "," & Val(objreader("tb1_J0161"))
                    wLine = wLine & "," & Val(objreader("tb1_J0162"))
                    wLine = wLine & "," & Val(objreader("tb1_J0163"))
                    wLine = wLine & "," & Val(objreader("tb1_J0165"))
                    wLine = wLine & "," & Val(objreader("tb1_J0166"))
                    wLine = wLine & "," & Val(objreader("tb1_J0167"))
                    wLine = wLine & "," & Val(objreader("tb1_J0168"))
                    wLine = wLine & "," & Val(objreader("tb1_J0169"))

                    sw1.WriteLine(CNM_CUT(wLine))
                    OUTCNT += 1
                Loop
            End If
            sw1.Close()
            flg_open = False
        Catch ex As Exception
            Throw New Exception("J07043公FD17 " & ex.Message, ex)
        Finally
            ' Reached with flg_open True only when an exception skipped the normal close.
            If flg_open = True Then
                sw1.Close()
            End If
            If fg_tran = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If objreader IsNot Nothing Then
                objreader.Dispose()
            End If
        End Try

        J07043公FD17 = True
    End Function

    ''' <summary>
    ''' Writes table 18: eight columns, J0171 to J0179 without J0174, from JISY093公, appended to
    ''' pPATH.
    ''' </summary>
    Public Function J07043公FD18(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim objreader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim msSQL As String = ""
        Dim sw1 As StreamWriter
        Dim wLine As String = ""
        Dim fg_tran As Boolean = False
        Dim flg_open As Boolean = False
        msSQL = "select "
        msSQL = msSQL & " tb1.NENDO As tb1_NENDO"
        msSQL = msSQL & ",tb1.TCD As tb1_TCD"
        msSQL = msSQL & ",tb1.J0171 As tb1_J0171"
        msSQL = msSQL & ",tb1.J0172 As tb1_J0172"
        msSQL = msSQL & ",tb1.J0173 As tb1_J0173"
        msSQL = msSQL & ",tb1.J0175 As tb1_J0175"
        msSQL = msSQL & ",tb1.J0176 As tb1_J0176"
        msSQL = msSQL & ",tb1.J0177 As tb1_J0177"
        msSQL = msSQL & ",tb1.J0178 As tb1_J0178"
        msSQL = msSQL & ",tb1.J0179 As tb1_J0179"

        msSQL = msSQL & " from JISY093公 As tb1 "
        msSQL = msSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        J07043公FD18 = False

        Dim UTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        sw1 = New StreamWriter(pPATH, True, UTF8)
        flg_open = True
        fg_tran = True
        Try
            ' The reset happens only after the file is open; if the open fails, OUTCNT keeps its
            ' previous value.
            OUTCNT = 0
            objreader = dbj.ExecuteSql2(msSQL)
            If objreader.HasRows = True Then

                Do Until objreader.Read <> True
                    Dim wYEAR As String = Date.Parse(objreader("tb1_NENDO")).ToString("yyyy") '年度
                    Dim wTCD As String = Val(objreader("tb1_TCD")).ToString("00")  '統一コード
                    Dim w集計単位 As String = "9"  '集計単位=「全国」
                    Dim w概況表番号 As String = "18"   '概況表番号
                    wLine = ""
                    wLine = wLine & wYEAR & wTCD & w集計単位 & w概況表番号

                    wLine = wLine & "," & Val(objreader("tb1_J0171"))
                    wLine = wLine & "," & Val(objreader("tb1_J0172"))
                    wLine = wLine & "," & Val(objreader("tb1_J0173"))
                    wLine = wLine & "," & Val(objreader("tb1_J0175"))
                    wLine = wLine & "," & Val(objreader("tb1_J0176"))
                    wLine = wLine & "," & Val(objreader("tb1_J0177"))
                    wLine = wLine & "," & Val(objreader("tb1_J0178"))
                    wLine = wLine & "," & Val(objreader("tb1_J0179"))

                    ' A row that reaches this point is counted, so after an error OUTCNT is the
                    ' number of lines already written.
                    sw1.WriteLine(CNM_CUT(wLine))
                    OUTCNT += 1
                Loop
            End If
            sw1.Close()
            flg_open = False
        Catch ex As Exception
            Throw New Exception("J07043公FD18 " & ex.Message, ex)
        Finally
            If flg_open = True Then
                sw1.Close()
            End If
            If fg_tran = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                ' Adds this call's lines, possibly 0, to the running total across calls.
                JISCNT += OUTCNT
            End If
            If objreader IsNot Nothing Then
                objreader.Dispose()
            End If
        End Try

        J07043公FD18 = True
    End Function

    ''' <summary>
    ''' Writes table 19: the two columns J0181 and J0182 from JISY093公, appended to pPATH.
    ''' </summary>
    Public Function J07043公FD19(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim objreader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim msSQL As String = ""
        Dim sw1 As StreamWriter
        Dim wLine As String = ""
        Dim fg_tran As Boolean = False
        Dim flg_open As Boolean = False
        msSQL = "select "
        msSQL = msSQL & " tb1.NENDO As tb1_NENDO"
        msSQL = msSQL & ",tb1.TCD As tb1_TCD"
        msSQL = msSQL & ",tb1.J0181 As tb1_J0181"
        msSQL = msSQL & ",tb1.J0182 As tb1_J0182"

        msSQL = msSQL & " from JISY093公 As tb1 "
        msSQL = msSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        J07043公FD19 = False

        Dim UTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        sw1 = New StreamWriter(pPATH, True, UTF8)
        flg_open = True
        fg_tran = True
        Try
            OUTCNT = 0
            objreader = dbj.ExecuteSql2(msSQL)
            If objreader.HasRows = True Then

                Do Until objreader.Read <> True
                    ' If several rows match, one line is written per row; each one's key is built
                    ' from its own NENDO and TCD.
                    Dim wYEAR As String = Date.Parse(objreader("tb1_NENDO")).ToString("yyyy") '年度
                    Dim wTCD As String = Val(objreader("tb1_TCD")).ToString("00")  '統一コード
                    Dim w集計単位 As String = "9"  '集計単位=「全国」
                    Dim w概況表番号 As String = "19"   '概況表番号
                    wLine = ""
                    wLine = wLine & wYEAR & wTCD & w集計単位 & w概況表番号

                    wLine = wLine & "," & Val(objreader("tb1_J0181"))
                    wLine = wLine & "," & Val(objreader("tb1_J0182"))

                    sw1.WriteLine(CNM_CUT(wLine))
                    OUTCNT += 1
                Loop
            End If
            sw1.Close()
            flg_open = False
        Catch ex As Exception
            ' The caller sees the function name first, then the underlying message.
            Throw New Exception("J07043公FD19 " & ex.Message, ex)
        Finally
            If flg_open = True Then
                sw1.Close()
            End If
            If fg_tran = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If objreader IsNot Nothing Then
                objreader.Dispose()
            End If
        End Try

        J07043公FD19 = True
    End Function

    ''' <summary>
    ''' Writes table 20: three columns, J0191 to J0193, from JISY093公, appended to pPATH. The third
    ''' value is handled differently from the others.
    ''' </summary>
    Public Function J07043公FD20(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim objreader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim msSQL As String = ""
        Dim sw1 As StreamWriter
        Dim wLine As String = ""
        Dim fg_tran As Boolean = False
        Dim flg_open As Boolean = False
        msSQL = "select "
        msSQL = msSQL & " tb1.NENDO As tb1_NENDO"
        msSQL = msSQL & ",tb1.TCD As tb1_TCD"
        msSQL = msSQL & ",tb1.J0191 As tb1_J0191"
        msSQL = msSQL & ",tb1.J0192 As tb1_J0192"
        msSQL = msSQL & ",tb1.J0193 As tb1_J0193"

        msSQL = msSQL & " from JISY093公 As tb1 "
        msSQL = msSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        J07043公FD20 = False

        Dim UTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        sw1 = New StreamWriter(pPATH, True, UTF8)
        flg_open = True
        fg_tran = True
        Try
            OUTCNT = 0
            objreader = dbj.ExecuteSql2(msSQL)
            If objreader.HasRows = True Then

                Do Until objreader.Read <> True
                    Dim wYEAR As String = Date.Parse(objreader("tb1_NENDO")).ToString("yyyy") '年度
                    Dim wTCD As String = Val(objreader("tb1_TCD")).ToString("00")  '統一コード
                    Dim w集計単位 As String = "9"  '集計単位=「全国」
                    Dim w概況表番号 As String = "20"   '概況表番号
                    wLine = ""
                    wLine = wLine & wYEAR & wTCD & w集計単位 & w概況表番号

                    ' The first two values are converted by Val, as in the other tables.
                    wLine = wLine & "," & Val(objreader("tb1_J0191"))
                    wLine = wLine & "," & Val(objreader("tb1_J0192"))
                    ' J0193 is concatenated as the reader returns it, without Val, so it is not
                    ' forced to a Double. Its text is whatever the value's own string conversion
                    ' produces.
                    wLine = wLine & "," & objreader("tb1_J0193")

                    sw1.WriteLine(CNM_CUT(wLine))
                    OUTCNT += 1
                Loop
            End If
            sw1.Close()
            flg_open = False
        Catch ex As Exception
            Throw New Exception("J07043公FD20 " & ex.Message, ex)
        Finally
            If flg_open = True Then
                sw1.Close()
            End If
            If fg_tran = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                ' As in the other appended tables, the count always reaches JISCNT.
                JISCNT += OUTCNT
            End If
            If objreader IsNot Nothing Then
                objreader.Dispose()
            End If
        End Try

        J07043公FD20 = True
    End Function
    'J0706	集落に関する調査
    'J0707	集落推移に関する調査
    'データ無し
    'J0708	集落接触につぃての頻度調査
    '全国調査なし
    'J09041	林産物用材生産概況表
    'J09042公	木材生産概況表
    'J09044公	苗木の生産及び出荷概況表
    'J0908	木材需要者調査
    '全国調査なし

    Public Function J07045公FD01(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes table 01: a single value, J0001, per row from JISY0824公, to a file that it
        ' overwrites instead of appending to.
        Dim objreader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim msSQL As String = ""
        Dim sw1 As StreamWriter
        Dim wLine As String = ""
        Dim fg_tran As Boolean = False
        Dim flg_open As Boolean = False
        msSQL = "select "
        msSQL = msSQL & " tb1.NENDO As tb1_NENDO"
        msSQL = msSQL & ",tb1.TCD As tb1_TCD"
        msSQL = msSQL & ",tb1.J0001 As tb1_J0001"

        msSQL = msSQL & " from JISY0824公 As tb1 "
        ' The filter has the same shape as the JISY093公 queries, applied to the other table.
        msSQL = msSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        J07045公FD01 = False

        Dim UTF8 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Append is False, so any existing file at pPATH is truncated on open. fg_tran is never
        ' set True in this function, which makes the deletion in Finally reachable.
        sw1 = New StreamWriter(pPATH, False, UTF8)
        flg_open = True
        Try
            OUTCNT = 0
            objreader = dbj.ExecuteSql2(msSQL)
            If objreader.HasRows = True Then

                Do Until objreader.Read <> True
                    Dim wYEAR As String = Date.Parse(objreader("tb1_NENDO")).ToString("yyyy") '年度
                    Dim wTCD As String = Val(objreader("tb1_TCD")).ToString("00")  '統一コード
                    Dim w集計単位 As String = "9"  '集計単位=「全国」
                    ' The table number restarts at 01 for this table, so the key does not separate
                    ' it from a JISY093公 table 01.
                    Dim w概況表番号 As String = "01"   '概況表番号
                    wLine = ""
                    wLine = wLine & wYEAR & wTCD & w集計単位 & w概況表番号

                    ' Decimal.Parse followed by this format fixes eight decimal places: 1.5
                    ' becomes "1.50000000", and 0.123456789 becomes "0.12345679". A value that
                    ' does not parse raises an exception, which Catch wraps.
                    wLine = wLine & "," & Decimal.Parse(objreader("tb1_J0001")).ToString("0.00000000")

                    sw1.WriteLine(CNM_CUT(wLine))
                    OUTCNT += 1
                Loop
            End If
            sw1.Close()
            flg_open = False
        Catch ex As Exception
            Throw New Exception("J07045公FD01 " & ex.Message, ex)
        Finally
            If flg_open = True Then
                sw1.Close()
            End If
            ' If no lines were written, either because no rows matched or because an error came
            ' before the first line, the truncated empty file is deleted. Otherwise the count goes
            ' to JISCNT, and a partial file left by a later error is kept.
            If fg_tran = False And OUTCNT = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If objreader IsNot Nothing Then
                objreader.Dispose()
            End If
        End Try

        ' As in the other functions, reaching this line means the export finished without an
        ' exception.
        J07045公FD01 = True
    End Function

End Class
