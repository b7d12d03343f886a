' Exports summary rows from the JISY10A公 and JISY10B公 tables to Shift_JIS comma-separated text
' files, with one method for each table and column group. Each method builds a SELECT for one
' NENDO and one TCD, with HCD fixed at 999, and opens a writer on pPATH. It turns every returned
' row into a key plus five values, passes each line through CNM_CUT, and writes it. All methods
' share two counters: OUTCNT is reset and counted on each call, then added to JISCNT, so JISCNT
' totals the lines written across calls. J09006公FD01 overwrites pPATH while every other method
' appends, so when callers share one path, FD01 has to run first or it discards the lines the
' others wrote.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every J03xx row of JISY10A公 for the given year and TCD has been appended
    ''' to pPATH; any failure surfaces as an exception, never as a False result.
    ''' </summary>
    Public Function J09005公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim STR As String = ""

        Dim fileOpenFlag As Boolean = False
        Dim jisyFlag As Boolean = False

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.J0311 As tb1_J0311"
        SQL = SQL & ",tb1.J0321 As tb1_J0321"
        SQL = SQL & ",tb1.J0331 As tb1_J0331"
        SQL = SQL & ",tb1.J0332 As tb1_J0332"
        SQL = SQL & ",tb1.J0333 As tb1_J0333"
        SQL = SQL & " from JISY10A公 As tb1 "
        ' Single quotes in pﾈﾝﾄﾞ are doubled so the value stays inside its SQL string literal,
        ' while the TCD goes in as the number Val yields: "13" becomes 13, and text with no
        ' leading digits becomes 0.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J09005公FD03 = False

        ' Code page 932 is Shift_JIS, so every line is written in that encoding.
        Dim SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' True appends to an existing file or creates it if absent; because the writer is built
        ' before the Try, an error opening pPATH escapes without the method-name prefix and
        ' without the Finally block running.
        Dim objWriter As New System.IO.StreamWriter(
            pPATH,
            True,
            SJIS)
        fileOpenFlag = True
        ' Setting jisyFlag stops the Finally block from deleting pPATH even when this call writes
        ' nothing, since an appended file may already hold lines from earlier calls.
        jisyFlag = True

        Try

            ' OUTCNT is reset per call so that the Finally block adds only this call's lines to
            ' JISCNT.
            OUTCNT = 0

            rs = dbj.ExecuteSql2(SQL)

            ' An empty result skips the loop, leaving the file exactly as it was before the call.
            If rs.HasRows = True Then
                Do Until rs.Read() = False

                    Dim wNENDO As Date = rs("tb1_NENDO")

                    ' The NENDO value is parsed again and formatted with "yyyy", so only its
                    ' four-digit year reaches the key.
                    Dim wNENDOYYYY As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")

                    ' The "00" format pads the TCD to two digits, so 7 becomes "07" and 13 stays
                    ' "13"; a three-digit value keeps all three digits and lengthens the key.
                    Dim wTCD As String = Val(rs("tb1_TCD")).ToString("00")

                    Dim wHCD As String = "9"
                    Dim wサービスCD As String = "03"

                    STR = ""
                    ' The key parts are joined with no separator (year, two-digit TCD, the literal
                    ' "9", then the service code), so TCD 7 gives the year followed by "07903".
                    STR = STR & wNENDOYYYY & wTCD & wHCD & wサービスCD
                    ' Val turns each numeric column into a Double before concatenation, so the
                    ' value is written in its default text form.
                    STR = STR & "," & Val(rs("tb1_J0311"))
                    STR = STR & "," & Val(rs("tb1_J0321"))
                    STR = STR & "," & Val(rs("tb1_J0331"))
                    ' Unlike its neighbours, J0332 is appended as read, without Val, so its text
                    ' is kept rather than converted to a number.
                    STR = STR & "," & rs("tb1_J0332")
                    STR = STR & "," & Val(rs("tb1_J0333"))

                    objWriter.WriteLine(CNM_CUT(STR))
                    ' OUTCNT counts only lines already written, so after an error it holds the
                    ' number written before the failure.
                    OUTCNT += 1
                Loop

            End If

            ' Closing inside the Try flushes the buffered lines; clearing fileOpenFlag afterwards
            ' keeps the Finally block from closing the writer a second time.
            objWriter.Close()

            '閉じた
            fileOpenFlag = False

        Catch ex As Exception
            ' The inner exception is kept and the method name leads the message, which shows which
            ' export failed; the Finally block still runs before the exception leaves.
            Throw New Exception("J09005公FD03 " & ex.Message, ex)

        Finally

            If fileOpenFlag = True Then
                objWriter.Close()
            End If
            ' jisyFlag is always True in this method, so the delete branch is never taken and
            ' OUTCNT is added to JISCNT, including a partial count when an error cut the loop
            ' short.
            If jisyFlag = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            ' The reader is disposed last, whether or not the query succeeded; it stays Nothing if
            ' ExecuteSql2 threw.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        '正常終了
        J09005公FD03 = True

    End Function

    ''' <summary>
    ''' Same flow as J09005公FD03, but it appends the J04xx columns of JISY10A公 and puts service code
    ''' "04" in the key.
    ''' </summary>
    Public Function J09005公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim STR As String = ""

        Dim fileOpenFlag As Boolean = False
        Dim jisyFlag As Boolean = False

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.J0411 As tb1_J0411"
        SQL = SQL & ",tb1.J0421 As tb1_J0421"
        SQL = SQL & ",tb1.J0431 As tb1_J0431"
        SQL = SQL & ",tb1.J0432 As tb1_J0432"
        SQL = SQL & ",tb1.J0433 As tb1_J0433"
        SQL = SQL & " from JISY10A公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J09005公FD04 = False

        Dim SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(
            pPATH,
            True,
            SJIS)
        fileOpenFlag = True
        jisyFlag = True

        Try

            OUTCNT = 0

            rs = dbj.ExecuteSql2(SQL)

            If rs.HasRows = True Then
                Do Until rs.Read() = False

                    Dim wNENDO As Date = rs("tb1_NENDO")

                    Dim wNENDOYYYY As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")

                    Dim wTCD As String = Val(rs("tb1_TCD")).ToString("00")

                    Dim wHCD As String = "9"
                    ' With TCD 13 the key becomes the year followed by "13904".
                    Dim wサービスCD As String = "04"

                    STR = ""
                    STR = STR & wNENDOYYYY & wTCD & wHCD & wサービスCD
                    STR = STR & "," & Val(rs("tb1_J0411"))
                    STR = STR & "," & Val(rs("tb1_J0421"))
                    STR = STR & "," & Val(rs("tb1_J0431"))
                    ' J0432 is written as read, without Val, the same as the other x32 columns.
                    STR = STR & "," & rs("tb1_J0432")
                    STR = STR & "," & Val(rs("tb1_J0433"))

                    objWriter.WriteLine(CNM_CUT(STR))
                    OUTCNT += 1
                Loop

            End If

            objWriter.Close()

            '閉じた
            fileOpenFlag = False

        Catch ex As Exception
            Throw New Exception("J09005公FD04 " & ex.Message, ex)

        Finally

            If fileOpenFlag = True Then
                objWriter.Close()
            End If
            ' With jisyFlag set, the file is never deleted here and this call's count always
            ' reaches JISCNT.
            If jisyFlag = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        '正常終了
        J09005公FD04 = True

    End Function

    ''' <summary>
    ''' Appends the J05xx columns of JISY10A公 under service code "05", otherwise matching the other
    ''' appending exports.
    ''' </summary>
    Public Function J09005公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim STR As String = ""

        Dim fileOpenFlag As Boolean = False
        Dim jisyFlag As Boolean = False

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.J0511 As tb1_J0511"
        SQL = SQL & ",tb1.J0521 As tb1_J0521"
        SQL = SQL & ",tb1.J0531 As tb1_J0531"
        SQL = SQL & ",tb1.J0532 As tb1_J0532"
        SQL = SQL & ",tb1.J0533 As tb1_J0533"
        SQL = SQL & " from JISY10A公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J09005公FD05 = False

        Dim SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(
            pPATH,
            True,
            SJIS)
        fileOpenFlag = True
        jisyFlag = True

        Try

            OUTCNT = 0

            rs = dbj.ExecuteSql2(SQL)

            If rs.HasRows = True Then
                Do Until rs.Read() = False

                    Dim wNENDO As Date = rs("tb1_NENDO")

                    Dim wNENDOYYYY As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")

                    ' TCD 5 formats as "05", so with the "9" and "05" that follow, the key ends in
                    ' "05905".
                    Dim wTCD As String = Val(rs("tb1_TCD")).ToString("00")

                    Dim wHCD As String = "9"
                    Dim wサービスCD As String = "05"

                    STR = ""
                    STR = STR & wNENDOYYYY & wTCD & wHCD & wサービスCD
                    STR = STR & "," & Val(rs("tb1_J0511"))
                    STR = STR & "," & Val(rs("tb1_J0521"))
                    STR = STR & "," & Val(rs("tb1_J0531"))
                    ' J0532 keeps its text unconverted.
                    STR = STR & "," & rs("tb1_J0532")
                    STR = STR & "," & Val(rs("tb1_J0533"))

                    objWriter.WriteLine(CNM_CUT(STR))
                    OUTCNT += 1
                Loop

            End If

            objWriter.Close()

            '閉じた
            fileOpenFlag = False

        Catch ex As Exception
            Throw New Exception("J09005公FD05 " & ex.Message, ex)

        Finally

            If fileOpenFlag = True Then
                objWriter.Close()
            End If
            ' The delete branch cannot run here because jisyFlag was set after the writer opened.
            If jisyFlag = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        '正常終了
        J09005公FD05 = True

    End Function

    ''' <summary>
    ''' Writes the J01xx columns of JISY10B公 under service code "01"; unlike the other methods, it
    ''' starts pPATH afresh.
    ''' </summary>
    Public Function J09006公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim STR As String = ""

        Dim fileOpenFlag As Boolean = False
        Dim jisyFlag As Boolean = False

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.J0111 As tb1_J0111"
        SQL = SQL & ",tb1.J0121 As tb1_J0121"
        SQL = SQL & ",tb1.J0131 As tb1_J0131"
        SQL = SQL & ",tb1.J0132 As tb1_J0132"
        SQL = SQL & ",tb1.J0133 As tb1_J0133"
        SQL = SQL & " from JISY10B公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J09006公FD01 = False

        Dim SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' False overwrites any existing content, so lines already in pPATH from earlier calls are
        ' lost.
        Dim objWriter As New System.IO.StreamWriter(
            pPATH,
            False,
            SJIS)
        ' jisyFlag is left False here, which lets the Finally block delete pPATH when this call
        ' writes no line.
        fileOpenFlag = True


        Try

            OUTCNT = 0

            rs = dbj.ExecuteSql2(SQL)

            If rs.HasRows = True Then
                Do Until rs.Read() = False

                    Dim wNENDO As Date = rs("tb1_NENDO")

                    Dim wNENDOYYYY As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")

                    Dim wTCD As String = Val(rs("tb1_TCD")).ToString("00")

                    Dim wHCD As String = "9"
                    Dim wサービスCD As String = "01"

                    STR = ""
                    STR = STR & wNENDOYYYY & wTCD & wHCD & wサービスCD
                    STR = STR & "," & Val(rs("tb1_J0111"))
                    STR = STR & "," & Val(rs("tb1_J0121"))
                    STR = STR & "," & Val(rs("tb1_J0131"))
                    ' J0132 is appended as text, the same as the x32 columns in the other methods.
                    STR = STR & "," & rs("tb1_J0132")
                    STR = STR & "," & Val(rs("tb1_J0133"))

                    objWriter.WriteLine(CNM_CUT(STR))
                    OUTCNT += 1
                Loop

            End If

            objWriter.Close()

            '閉じた
            fileOpenFlag = False

        Catch ex As Exception
            Throw New Exception("J09006公FD01 " & ex.Message, ex)

        Finally

            ' The writer is closed before the delete check so the file is no longer held open when
            ' File.Delete runs.
            If fileOpenFlag = True Then
                objWriter.Close()
            End If
            ' Trace: no rows leaves OUTCNT at 0 with jisyFlag False, so the newly emptied file is
            ' deleted and JISCNT is unchanged; three rows keep the file and add 3 to JISCNT. If
            ' ExecuteSql2 throws, OUTCNT is still 0 and the file is removed as well.
            If jisyFlag = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        '正常終了
        J09006公FD01 = True

    End Function

    ''' <summary>
    ''' Appends the J02xx columns of JISY10B公 under service code "02" after whatever J09006公FD01
    ''' left in pPATH.
    ''' </summary>
    Public Function J09006公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim STR As String = ""

        Dim fileOpenFlag As Boolean = False
        Dim jisyFlag As Boolean = False

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.J0211 As tb1_J0211"
        SQL = SQL & ",tb1.J0221 As tb1_J0221"
        SQL = SQL & ",tb1.J0231 As tb1_J0231"
        SQL = SQL & ",tb1.J0232 As tb1_J0232"
        SQL = SQL & ",tb1.J0233 As tb1_J0233"
        SQL = SQL & " from JISY10B公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J09006公FD02 = False

        Dim SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(
            pPATH,
            True,
            SJIS)
        fileOpenFlag = True
        ' Unlike J09006公FD01, this method sets jisyFlag, so an empty result keeps the lines FD01
        ' wrote instead of deleting the file.
        jisyFlag = True

        Try

            OUTCNT = 0

            rs = dbj.ExecuteSql2(SQL)

            If rs.HasRows = True Then
                Do Until rs.Read() = False

                    Dim wNENDO As Date = rs("tb1_NENDO")

                    Dim wNENDOYYYY As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")

                    Dim wTCD As String = Val(rs("tb1_TCD")).ToString("00")

                    Dim wHCD As String = "9"
                    Dim wサービスCD As String = "02"

                    STR = ""
                    STR = STR & wNENDOYYYY & wTCD & wHCD & wサービスCD
                    STR = STR & "," & Val(rs("tb1_J0211"))
                    STR = STR & "," & Val(rs("tb1_J0221"))
                    STR = STR & "," & Val(rs("tb1_J0231"))
                    ' J0232 is written without Val.
                    STR = STR & "," & rs("tb1_J0232")
                    STR = STR & "," & Val(rs("tb1_J0233"))

                    objWriter.WriteLine(CNM_CUT(STR))
                    OUTCNT += 1
                Loop

            End If

            objWriter.Close()

            '閉じた
            fileOpenFlag = False

        Catch ex As Exception
            Throw New Exception("J09006公FD02 " & ex.Message, ex)

        Finally

            If fileOpenFlag = True Then
                objWriter.Close()
            End If
            ' Never deletes here; an empty result only adds 0 to JISCNT.
            If jisyFlag = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        '正常終了
        J09006公FD02 = True

    End Function

    ''' <summary>
    ''' Reads the same J03xx columns as J09005公FD03, but from JISY10B公; both methods build identical
    ''' keys for the same year and TCD, so their lines can be told apart only by the file they are
    ''' appended to.
    ''' </summary>
    Public Function J09006公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim STR As String = ""

        Dim fileOpenFlag As Boolean = False
        Dim jisyFlag As Boolean = False

        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"
        SQL = SQL & ",tb1.J0311 As tb1_J0311"
        SQL = SQL & ",tb1.J0321 As tb1_J0321"
        SQL = SQL & ",tb1.J0331 As tb1_J0331"
        SQL = SQL & ",tb1.J0332 As tb1_J0332"
        SQL = SQL & ",tb1.J0333 As tb1_J0333"
        SQL = SQL & " from JISY10B公 As tb1 "
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J09006公FD03 = False

        Dim SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim objWriter As New System.IO.StreamWriter(
            pPATH,
            True,
            SJIS)
        fileOpenFlag = True
        jisyFlag = True

        Try

            OUTCNT = 0

            rs = dbj.ExecuteSql2(SQL)

            If rs.HasRows = True Then
                Do Until rs.Read() = False

                    Dim wNENDO As Date = rs("tb1_NENDO")

                    Dim wNENDOYYYY As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")

                    Dim wTCD As String = Val(rs("tb1_TCD")).ToString("00")

                    Dim wHCD As String = "9"
                    ' Service code "03" matches J09005公FD03, so this key carries no mark of its
                    ' source table.
                    Dim wサービスCD As String = "03"

                    STR = ""
                    STR = STR & wNENDOYYYY & wTCD & wHCD & wサービスCD
                    STR = STR & "," & Val(rs("tb1_J0311"))
                    STR = STR & "," & Val(rs("tb1_J0321"))
                    STR = STR & "," & Val(rs("tb1_J0331"))
                    ' J0332 is appended as read, without Val.
                    STR = STR & "," & rs("tb1_J0332")
                    STR = STR & "," & Val(rs("tb1_J0333"))

                    objWriter.WriteLine(CNM_CUT(STR))
                    OUTCNT += 1
                Loop

            End If

            objWriter.Close()

            '閉じた
            fileOpenFlag = False

        Catch ex As Exception
            Throw New Exception("J09006公FD03 " & ex.Message, ex)

        Finally

            If fileOpenFlag = True Then
                objWriter.Close()
            End If
            ' jisyFlag is True, so pPATH survives an empty result and JISCNT grows by this call's
            ' count, or by the partial count if writing failed partway.
            If jisyFlag = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        '正常終了
        J09006公FD03 = True

    End Function


End Class
