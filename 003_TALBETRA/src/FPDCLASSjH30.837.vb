' Six functions, one per record number 03 through 08, each read the JISY0933公 rows that match a
' NENDO value, a numeric TCD and HCD 999. For each row they append one comma-separated Shift_JIS
' line to the text file at pPATH. A line starts with a key made of the four-digit year, the
' two-digit TCD, the digit 9 and the record number, followed by that function's values, each
' passed through Val. The class fields OUTCNT (reset per call, incremented per line) and JISCNT
' (accumulating OUTCNT) are shared by all six. Because the file is opened for appending, calling
' several with one path stacks their lines in call order.
Partial Public Class FPDCLASSjH30

    '******************************************************************
    '*　関　数　名　：　J07034公FD03
    '******************************************************************
    Public Function J07034公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader from dbj.ExecuteSql2; it stays Nothing until the query runs, so the Finally block
        ' can tell whether there is anything to dispose.
        Dim odR As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Holds one output line at a time and is cleared before each row, so values from an
        ' earlier row never carry into the next line.
        Dim wstrArray As String = ""
        ' True while fs2 is open and not yet closed by the normal path; the Finally block uses it
        ' to close the writer after an exception.
        Dim flgTran As Boolean = False
        ' Checked in the Finally block together with OUTCNT to choose between deleting the file
        ' and adding OUTCNT to JISCNT.
        Dim flgHead As Boolean = False


        ' The year and TCD columns feed the line key, and the eight count columns that follow are
        ' written in this same order; J0024 is not read.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0021 As tb1_J0021"
        strSQL = strSQL & ",tb1.J0022 As tb1_J0022"
        strSQL = strSQL & ",tb1.J0023 As tb1_J0023"
        strSQL = strSQL & ",tb1.J0025 As tb1_J0025"
        strSQL = strSQL & ",tb1.J0026 As tb1_J0026"
        strSQL = strSQL & ",tb1.J0027 As tb1_J0027"
        strSQL = strSQL & ",tb1.J0028 As tb1_J0028"
        strSQL = strSQL & ",tb1.J0029 As tb1_J0029"
        strSQL = strSQL & " from JISY0933公 As tb1 "

        ' Single quotes in the year are doubled so the value stays one SQL string literal, e.g.
        ' 2016'x becomes '2016''x'.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' TCD is compared as a number: Val keeps the leading numeric part of the text, so "13"
        ' gives 13, "07" gives 7 and text with no leading digits gives 0.
        strSQL = strSQL & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & ""
        ' HCD is fixed at 999 in every function of this class, so only rows carrying that HCD are
        ' exported.
        strSQL = strSQL & "   and   tb1.HCD=" & 999 & " "

        'データ０時には￥０で出力
        J07034公FD03 = False

        Dim wEnc As System.Text.Encoding
        ' Code page 932 is Shift_JIS, so the Japanese code page is used for the file rather than
        ' UTF-8.
        wEnc = System.Text.Encoding.GetEncoding(932)
        ' True opens the file for appending and creates it if absent; it is opened before the Try,
        ' so a failure here propagates without the function-name prefix and the Finally block does
        ' not run.
        Dim fs2 As New System.IO.StreamWriter(pPATH, True, wEnc)

        ' Marks the writer as open before anything inside the Try can fail.
        flgTran = True
        flgHead = True
        Try

            ' OUTCNT is a class field shared by all these functions; resetting it here makes it
            ' count only lines written by this call.
            OUTCNT = 0

            'SQL文の実行
            odR = dbj.ExecuteSql2(strSQL)


            ' With no matching row the loop is skipped and the file is left as it was, apart from
            ' being created if it did not exist.
            If odR.HasRows Then
                ' Read moves to the next row and returns False after the last, ending the loop;
                ' each row produces exactly one line.
                Do Until Not odR.Read

                    ' NENDO is converted straight to Date; a value that cannot convert raises an
                    ' exception that the Catch below rewraps.
                    Dim DATEX As Date = odR("tb1_NENDO")

                    ' The year key comes from parsing NENDO as a date and keeping only its
                    ' four-digit year, e.g. a NENDO falling in 2016 gives "2016".
                    Dim wNEN As String = Date.Parse(odR("tb1_NENDO")).ToString("yyyy")
                    ' Val returns a Double and the "00" format pads it to at least two digits: TCD
                    ' 1 gives "01", 13 gives "13", while 123 stays "123".
                    Dim wTCD As String = Val(odR("tb1_TCD")).ToString("00")
                    Dim wKBN As String = "9"
                    ' This record number is what tells this function's lines (03) apart from those
                    ' of the other functions written to the same file.
                    Dim wNO As String = "03"

                    ' Key example: year 2016, TCD 1, digit 9 and record 03 join with no separator
                    ' into 201601903, and the counts follow after commas.
                    wstrArray = ""
                    wstrArray = wstrArray & wNEN
                    wstrArray = wstrArray & wTCD
                    wstrArray = wstrArray & wKBN
                    wstrArray = wstrArray & wNO

                    ' Each value goes through Val and CStr, so a stored 12 is written as 12 and
                    ' text without a leading number is written as 0.
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0021")))    '保険料診療報酬明細書件数　療養の給付（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0022")))    '内　電算入力件数　療養の給付（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0023")))    '内　点検対象件数　療養の給付（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0025")))    'Ａ．枚数　療養の給付（枚）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0026")))    '内　電算入力枚数　療養の給付（枚）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0027")))    '内　点検対象枚数　療養の給付（枚）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0028")))    'Ｂ．文書照会対象件数　療養の給付（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0029")))    '内　保険者再審査依頼件数　療養の給付（件）
                    '2017/07/13⑫----------------------------------------------------start
                    fs2.WriteLine(CNM_CUT(wstrArray))
                    '2017/07/13⑫----------------------------------------------------end

                    OUTCNT += 1

                Loop    'Until Not odR.Read
            End If


            ' Closing here flushes the buffered lines to disk before flgTran is cleared, so the
            ' Finally block does not close the writer a second time.
            fs2.Close()
            flgTran = False

        Catch ex As Exception
            ' The message gets the function name prefixed and the original is kept as the inner
            ' exception, so the caller can tell which record type failed.
            Throw New Exception("J07034公FD03 " & ex.Message, ex)

        Finally
            ' flgTran is still True here only when an exception skipped the Close above; closing
            ' releases the file and flushes the lines already written.
            If flgTran = True Then fs2.Close()

            ' VB's And does not short-circuit, so File.Exists is evaluated even when the earlier
            ' conditions already fail.
            If flgHead = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT keeps growing across calls, so after several functions append to one file
                ' it holds the total lines they wrote; this also runs while an exception is being
                ' rethrown.
                JISCNT += OUTCNT
            End If

            ' The reader is disposed whether or not the export succeeded; if ExecuteSql2 failed,
            ' odR is still Nothing and this step is skipped.
            If IsNothing(odR) = False Then odR.Dispose()

        End Try

        ' Reached only when no exception escaped, so a caller gets either True or an exception,
        ' never False.
        J07034公FD03 = True

    End Function


    '******************************************************************
    '*　関　数　名　：　J07034公FD04
    '******************************************************************
    Public Function J07034公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim odR As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim wstrArray As String = ""
        Dim flgTran As Boolean = False
        Dim flgHead As Boolean = False


        ' Same query shape as J07034公FD03, reading J0031–J0039 without J0034 for record 04.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0031 As tb1_J0031"
        strSQL = strSQL & ",tb1.J0032 As tb1_J0032"
        strSQL = strSQL & ",tb1.J0033 As tb1_J0033"
        strSQL = strSQL & ",tb1.J0035 As tb1_J0035"
        strSQL = strSQL & ",tb1.J0036 As tb1_J0036"
        strSQL = strSQL & ",tb1.J0037 As tb1_J0037"
        strSQL = strSQL & ",tb1.J0038 As tb1_J0038"
        strSQL = strSQL & ",tb1.J0039 As tb1_J0039"
        strSQL = strSQL & " from JISY0933公 As tb1 "

        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL = strSQL & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & ""
        strSQL = strSQL & "   and   tb1.HCD=" & 999 & " "

        'データ０時には￥０で出力
        J07034公FD04 = False

        Dim wEnc As System.Text.Encoding
        wEnc = System.Text.Encoding.GetEncoding(932)
        ' Appends to the file the other record functions may already have written, so record 04
        ' lines follow theirs when called in that order.
        Dim fs2 As New System.IO.StreamWriter(pPATH, True, wEnc)

        flgTran = True
        flgHead = True
        Try

            ' Without this reset JISCNT would receive the previous function's count a second time
            ' in the Finally block.
            OUTCNT = 0

            'SQL文の実行
            odR = dbj.ExecuteSql2(strSQL)


            If odR.HasRows Then
                Do Until Not odR.Read

                    Dim DATEX As Date = odR("tb1_NENDO")

                    Dim wNEN As String = Date.Parse(odR("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(odR("tb1_TCD")).ToString("00")
                    Dim wKBN As String = "9"
                    ' Only the record number differs from the other functions; year, TCD and the
                    ' digit 9 are built the same way.
                    Dim wNO As String = "04"

                    wstrArray = ""
                    wstrArray = wstrArray & wNEN
                    wstrArray = wstrArray & wTCD
                    wstrArray = wstrArray & wKBN
                    wstrArray = wstrArray & wNO

                    ' The eight values are written in the order selected, so a change to the
                    ' column list needs the matching change in these lines.
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0031")))    '保険料診療報酬明細書件数　入院（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0032")))    '内　電算入力件数　入院（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0033")))    '内　点検対象件数　入院（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0035")))    'Ａ．枚数　入院（枚）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0036")))    '内　電算入力枚数　入院（枚）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0037")))    '内　点検対象枚数　入院（枚）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0038")))    'Ｂ．文書照会対象件数　入院（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0039")))    '内　保険者再審査依頼件数　入院（件）
                    '2017/07/13⑫----------------------------------------------------start
                    fs2.WriteLine(CNM_CUT(wstrArray))
                    '2017/07/13⑫----------------------------------------------------end

                    OUTCNT += 1

                Loop    'Until Not odR.Read
            End If


            fs2.Close()
            flgTran = False

        Catch ex As Exception
            ' The prefix J07034公FD04 identifies this record type in the rethrown message.
            Throw New Exception("J07034公FD04 " & ex.Message, ex)

        Finally
            If flgTran = True Then fs2.Close()

            If flgHead = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If IsNothing(odR) = False Then odR.Dispose()

        End Try

        ' As in the other functions, True is returned only after the Finally block has run without
        ' an escaping exception.
        J07034公FD04 = True

    End Function

    '******************************************************************
    '*　関　数　名　：　J07034公FD05
    '******************************************************************
    Public Function J07034公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim odR As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim wstrArray As String = ""
        Dim flgTran As Boolean = False
        Dim flgHead As Boolean = False


        ' Same query shape again, reading J0041–J0049 without J0044 for record 05.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0041 As tb1_J0041"
        strSQL = strSQL & ",tb1.J0042 As tb1_J0042"
        strSQL = strSQL & ",tb1.J0043 As tb1_J0043"
        strSQL = strSQL & ",tb1.J0045 As tb1_J0045"
        strSQL = strSQL & ",tb1.J0046 As tb1_J0046"
        strSQL = strSQL & ",tb1.J0047 As tb1_J0047"
        strSQL = strSQL & ",tb1.J0048 As tb1_J0048"
        strSQL = strSQL & ",tb1.J0049 As tb1_J0049"
        strSQL = strSQL & " from JISY0933公 As tb1 "

        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL = strSQL & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & ""
        strSQL = strSQL & "   and   tb1.HCD=" & 999 & " "

        'データ０時には￥０で出力
        J07034公FD05 = False

        Dim wEnc As System.Text.Encoding
        wEnc = System.Text.Encoding.GetEncoding(932)
        Dim fs2 As New System.IO.StreamWriter(pPATH, True, wEnc)

        flgTran = True
        flgHead = True
        Try

            ' Reset before the query so that an exception during it leaves OUTCNT at 0 and adds
            ' nothing to JISCNT.
            OUTCNT = 0

            'SQL文の実行
            odR = dbj.ExecuteSql2(strSQL)


            ' An empty result writes nothing but still leaves the appended file in place.
            If odR.HasRows Then
                Do Until Not odR.Read

                    Dim DATEX As Date = odR("tb1_NENDO")

                    Dim wNEN As String = Date.Parse(odR("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(odR("tb1_TCD")).ToString("00")
                    Dim wKBN As String = "9"
                    ' Record 05 key example: year 2016 and TCD 27 give 201627905.
                    Dim wNO As String = "05"

                    wstrArray = ""
                    wstrArray = wstrArray & wNEN
                    wstrArray = wstrArray & wTCD
                    wstrArray = wstrArray & wKBN
                    wstrArray = wstrArray & wNO

                    ' Eight values follow the key, in the same order as the select list above.
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0041")))    '保険料診療報酬明細書件数　外来（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0042")))    '内　電算入力件数　外来（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0043")))    '内　点検対象件数　外来（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0045")))    'Ａ．枚数　外来（枚）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0046")))    '内　電算入力枚数　外来（枚）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0047")))    '内　点検対象枚数　外来（枚）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0048")))    'Ｂ．文書照会対象件数　外来（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0049")))    '内　保険者再審査依頼件数　外来（件）
                    '2017/07/13⑫----------------------------------------------------start
                    fs2.WriteLine(CNM_CUT(wstrArray))
                    '2017/07/13⑫----------------------------------------------------end

                    OUTCNT += 1

                Loop    'Until Not odR.Read
            End If


            fs2.Close()
            flgTran = False

        Catch ex As Exception
            Throw New Exception("J07034公FD05 " & ex.Message, ex)

        Finally
            If flgTran = True Then fs2.Close()

            ' The delete or accumulate choice uses OUTCNT as left by this call, including a
            ' partial count if a later row failed.
            If flgHead = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            ' Disposing the reader here frees it even when the rethrown exception leaves the
            ' function.
            If IsNothing(odR) = False Then odR.Dispose()

        End Try

        J07034公FD05 = True

    End Function

    '******************************************************************
    '*　関　数　名　：　J07034公FD06
    '******************************************************************
    Public Function J07034公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim odR As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim wstrArray As String = ""
        Dim flgTran As Boolean = False
        Dim flgHead As Boolean = False


        ' Same query shape, reading J0051–J0059 without J0054 for record 06.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0051 As tb1_J0051"
        strSQL = strSQL & ",tb1.J0052 As tb1_J0052"
        strSQL = strSQL & ",tb1.J0053 As tb1_J0053"
        strSQL = strSQL & ",tb1.J0055 As tb1_J0055"
        strSQL = strSQL & ",tb1.J0056 As tb1_J0056"
        strSQL = strSQL & ",tb1.J0057 As tb1_J0057"
        strSQL = strSQL & ",tb1.J0058 As tb1_J0058"
        strSQL = strSQL & ",tb1.J0059 As tb1_J0059"
        strSQL = strSQL & " from JISY0933公 As tb1 "

        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL = strSQL & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & ""
        strSQL = strSQL & "   and   tb1.HCD=" & 999 & " "

        'データ０時には￥０で出力
        J07034公FD06 = False

        Dim wEnc As System.Text.Encoding
        wEnc = System.Text.Encoding.GetEncoding(932)
        Dim fs2 As New System.IO.StreamWriter(pPATH, True, wEnc)

        flgTran = True
        flgHead = True
        Try

            OUTCNT = 0

            'SQL文の実行
            odR = dbj.ExecuteSql2(strSQL)


            ' HasRows guards the loop, so the column reads below run only for rows that exist.
            If odR.HasRows Then
                Do Until Not odR.Read

                    Dim DATEX As Date = odR("tb1_NENDO")

                    Dim wNEN As String = Date.Parse(odR("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(odR("tb1_TCD")).ToString("00")
                    Dim wKBN As String = "9"
                    ' Record number 06 sets these lines apart within the shared output file.
                    Dim wNO As String = "06"

                    wstrArray = ""
                    wstrArray = wstrArray & wNEN
                    wstrArray = wstrArray & wTCD
                    wstrArray = wstrArray & wKBN
                    wstrArray = wstrArray & wNO

                    ' Eight values are written, each reduced to its numeric value by Val.
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0051")))    '保険料診療報酬明細書件数　訪問看護療養（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0052")))    '内　電算入力件数　訪問看護療養（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0053")))    '内　点検対象件数　訪問看護療養（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0055")))    'Ａ．枚数　訪問看護療養（枚）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0056")))    '内　電算入力枚数　訪問看護療養（枚）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0057")))    '内　点検対象枚数　訪問看護療養（枚）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0058")))    'Ｂ．文書照会対象件数　訪問看護療養（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0059")))    '内　保険者再審査依頼件数　訪問看護療養（件）
                    '2017/07/13⑫----------------------------------------------------start
                    fs2.WriteLine(CNM_CUT(wstrArray))
                    '2017/07/13⑫----------------------------------------------------end

                    OUTCNT += 1

                Loop    'Until Not odR.Read
            End If


            fs2.Close()
            flgTran = False

        Catch ex As Exception
            Throw New Exception("J07034公FD06 " & ex.Message, ex)

        Finally
            ' Closing after a failure keeps the file from staying locked for the next function
            ' that appends to the same path.
            If flgTran = True Then fs2.Close()

            If flgHead = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If IsNothing(odR) = False Then odR.Dispose()

        End Try

        ' Returns True once the rows are written and the file is closed.
        J07034公FD06 = True

    End Function

    '******************************************************************
    '*　関　数　名　：　J07034公FD07
    '******************************************************************
    Public Function J07034公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim odR As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim wstrArray As String = ""
        Dim flgTran As Boolean = False
        Dim flgHead As Boolean = False


        ' Reads only J0061 and J0062, so record 07 lines carry two values after the key.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0061 As tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 As tb1_J0062"
        strSQL = strSQL & " from JISY0933公 As tb1 "

        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL = strSQL & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & ""
        strSQL = strSQL & "   and   tb1.HCD=" & 999 & " "

        'データ０時には￥０で出力
        J07034公FD07 = False

        Dim wEnc As System.Text.Encoding
        wEnc = System.Text.Encoding.GetEncoding(932)
        Dim fs2 As New System.IO.StreamWriter(pPATH, True, wEnc)

        flgTran = True
        flgHead = True
        Try

            ' Counts only this call's lines; JISCNT receives them in the Finally block.
            OUTCNT = 0

            'SQL文の実行
            odR = dbj.ExecuteSql2(strSQL)


            If odR.HasRows Then
                Do Until Not odR.Read

                    Dim DATEX As Date = odR("tb1_NENDO")

                    Dim wNEN As String = Date.Parse(odR("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(odR("tb1_TCD")).ToString("00")
                    Dim wKBN As String = "9"
                    ' Record number 07 goes into the key after the digit 9.
                    Dim wNO As String = "07"

                    wstrArray = ""
                    wstrArray = wstrArray & wNEN
                    wstrArray = wstrArray & wTCD
                    wstrArray = wstrArray & wKBN
                    wstrArray = wstrArray & wNO

                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0061")))    '保険者請求内訳書件数　前期高齢者（件）
                    ' With only two values, a record 07 line looks like 201601907,5,1200 for year
                    ' 2016, TCD 1 and values 5 and 1200.
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0062")))    '保険者請求内訳書明細金額　前期高齢者（点）
                    '2017/07/13⑫----------------------------------------------------start
                    fs2.WriteLine(CNM_CUT(wstrArray))
                    '2017/07/13⑫----------------------------------------------------end

                    OUTCNT += 1

                Loop    'Until Not odR.Read
            End If


            fs2.Close()
            flgTran = False

        Catch ex As Exception
            ' The prefix J07034公FD07 names this record type in the rethrown message.
            Throw New Exception("J07034公FD07 " & ex.Message, ex)

        Finally
            If flgTran = True Then fs2.Close()

            If flgHead = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' Adds the two-value lines of this call to the running total.
                JISCNT += OUTCNT
            End If

            If IsNothing(odR) = False Then odR.Dispose()

        End Try

        J07034公FD07 = True

    End Function

    '******************************************************************
    '*　関　数　名　：　J07034公FD08
    '******************************************************************
    Public Function J07034公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim odR As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim wstrArray As String = ""
        Dim flgTran As Boolean = False
        Dim flgHead As Boolean = False


        ' Reads seven columns, J0071–J0079 without J0074 and J0077, for record 08.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0071 As tb1_J0071"
        strSQL = strSQL & ",tb1.J0072 As tb1_J0072"
        strSQL = strSQL & ",tb1.J0073 As tb1_J0073"
        strSQL = strSQL & ",tb1.J0075 As tb1_J0075"
        strSQL = strSQL & ",tb1.J0076 As tb1_J0076"
        strSQL = strSQL & ",tb1.J0078 As tb1_J0078"
        strSQL = strSQL & ",tb1.J0079 As tb1_J0079"
        strSQL = strSQL & " from JISY0933公 As tb1 "

        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        strSQL = strSQL & "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & ""
        strSQL = strSQL & "   and   tb1.HCD=" & 999 & " "

        'データ０時には￥０で出力
        J07034公FD08 = False

        Dim wEnc As System.Text.Encoding
        wEnc = System.Text.Encoding.GetEncoding(932)
        Dim fs2 As New System.IO.StreamWriter(pPATH, True, wEnc)

        flgTran = True
        flgHead = True
        Try

            ' Reset so JISCNT does not add the count of an earlier function again.
            OUTCNT = 0

            'SQL文の実行
            odR = dbj.ExecuteSql2(strSQL)


            If odR.HasRows Then
                Do Until Not odR.Read

                    Dim DATEX As Date = odR("tb1_NENDO")

                    Dim wNEN As String = Date.Parse(odR("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(odR("tb1_TCD")).ToString("00")
                    Dim wKBN As String = "9"
                    ' Record number 08 is the last of the six record types in this class.
                    Dim wNO As String = "08"

                    wstrArray = ""
                    wstrArray = wstrArray & wNEN
                    wstrArray = wstrArray & wTCD
                    wstrArray = wstrArray & wKBN
                    wstrArray = wstrArray & wNO

                    ' Seven values follow the key, in the order selected above.
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0071")))    '１．本体　前期高齢者（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0072")))    '　　　　　同　　（点）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0073")))    '２．食事　前期高齢者（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0075")))    '３．訪問看護療養　前期高齢者（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0076")))    '　　　　　　　　同　　（点）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0078")))    '　療養費　前期高齢者（件）
                    wstrArray = wstrArray & "," & CStr(Val(odR("tb1_J0079")))    '　　　　　同　　（点）
                    '2017/07/13⑫----------------------------------------------------start
                    fs2.WriteLine(CNM_CUT(wstrArray))
                    '2017/07/13⑫----------------------------------------------------end

                    OUTCNT += 1

                Loop    'Until Not odR.Read
            End If


            ' Flushes and closes before flgTran is cleared, so the Finally block skips a second
            ' Close.
            fs2.Close()
            flgTran = False

        Catch ex As Exception
            Throw New Exception("J07034公FD08 " & ex.Message, ex)

        Finally
            If flgTran = True Then fs2.Close()

            If flgHead = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' After the six functions have appended to one file, JISCNT reflects the combined
                ' lines they wrote.
                JISCNT += OUTCNT
            End If

            If IsNothing(odR) = False Then odR.Dispose()

        End Try

        ' Returns True only when no exception has left the function.
        J07034公FD08 = True

    End Function

End Class
