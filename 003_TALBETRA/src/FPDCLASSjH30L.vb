' Exports rows of the JISY0932公 and JISY0933公 tables as comma-separated Shift_JIS (code page 932)
' text lines, one method per record kind, for one NENDO value and one TCD, restricted to HCD=999.
' Each method builds a SELECT, opens a StreamWriter on pPATH, reads the rows through
' dbj.ExecuteSql2, and writes one line per row. Each line starts with a key made of the four-digit
' year, the two-digit TCD, "9" and a two-digit kind code, followed by that kind's values. All
' methods share the OUTCNT and JISCNT fields: OUTCNT is reset at the start of every call and
' counts the lines written, and each Finally block adds it to JISCNT, so JISCNT builds up across
' calls. J07034公FD01 truncates pPATH, while every other method appends to it.
Partial Public Class FPDCLASSjH30

        ''' <summary>
        ''' Writes kind-16 lines holding J0151 and J0152 from JISY0932公. The method either throws or
        ''' returns True, so the False assigned before the Try never reaches a caller.
        ''' </summary>
        Public Function J07033公FD16(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim OdDr As System.Data.Odbc.OdbcDataReader = Nothing

            Dim SQLSTR As String = ""
            Dim OUTSTR As String = ""

            Dim swf As Boolean = False
            Dim flOPEN As Boolean = False

            SQLSTR = "select "
            SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
            SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
            SQLSTR = SQLSTR & ",tb1.J0151 As tb1_J0151"
            SQLSTR = SQLSTR & ",tb1.J0152 As tb1_J0152"
            SQLSTR = SQLSTR & " from JISY0932公 As tb1 "
            ' NENDO is embedded as a quoted literal with each single quote doubled. The TCD
            ' argument goes through Val, so it is sent as a bare number: "05" becomes 5, and a
            ' non-numeric string becomes 0.
            SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "

            J07033公FD16 = False
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' The writer is created before the Try, so a failure to open pPATH propagates without
            ' the method-name prefix and leaves OUTCNT and JISCNT untouched. Append mode True
            ' keeps whatever pPATH already holds.
            Dim sw As New System.IO.StreamWriter(pPATH, True, sjis)     '文字コードを指定
            swf = True
            ' Because flOPEN is True from here on, the delete branch in Finally cannot be taken in
            ' this method, and JISCNT always receives OUTCNT.
            flOPEN = True

            Try
                ' OUTCNT is a shared field rather than a local, so after the call it holds only
                ' this method's line count.
                OUTCNT = 0  '件数カウンタの初期化

                OdDr = dbj.ExecuteSql2(SQLSTR)

                ' When no row matches, nothing is written and OUTCNT stays 0, but the file opened
                ' above still exists.
                If OdDr.HasRows = True Then
                    While OdDr.Read = True

                        '年度
                        Dim sNENDO As Date = OdDr("tb1_NENDO")
                        ' The column value must survive both an implicit conversion to Date and a
                        ' Date.Parse of its text. Either failure goes to the Catch, and only the
                        ' year part is kept.
                        sNENDO = Date.Parse(OdDr("tb1_NENDO"))
                        Dim pNENDO As String = sNENDO.ToString("yyyy")

                        '道府県番号
                        Dim pTCD As String = Val(OdDr("tb1_TCD")).ToString("00")

                        'データ区分
                        Dim pKBN1 As String = "9"
                        Dim pKBN2 As String = "16"

                        OUTSTR = ""
                        ' The key is four year digits, the TCD padded by "00", then "9" and the
                        ' kind code. For example, a TCD of 5 gives "05", so the key ends in
                        ' "05916". A TCD above 99 keeps all its digits, which makes the key
                        ' longer.
                        OUTSTR = OUTSTR & pNENDO & pTCD & pKBN1 & pKBN2
                        ' Val yields a Double, and & formats it with its default text with no
                        ' padding, so 12.50 is written as 12.5 and 3.0 as 3.
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0151"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0152"))

                        ' The assembled line passes through CNM_CUT before WriteLine adds the line
                        ' terminator.
                        sw.WriteLine(CNM_CUT(OUTSTR))

                        OUTCNT += 1
                    End While
                End If

                ' On the normal path the writer is closed here and swf is cleared, so Finally does
                ' not close it a second time.
                sw.Close()
                swf = False

            Catch ex As Exception
                ' The message is prefixed with the method name and the original exception is kept
                ' as InnerException. Finally still runs before the new exception leaves the
                ' method.
                Throw New Exception("J07033公FD16 " & ex.Message, ex)
            Finally
                ' The writer must be closed before the delete check, because an open writer still
                ' holds pPATH.
                If swf = True Then
                    sw.Close()
                End If
                ' VB's And does not short-circuit, so File.Exists is evaluated even when the
                ' earlier tests are already False.
                If flOPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                Else
                    ' If an exception occurred mid-loop, OUTCNT holds the rows written before it,
                    ' so JISCNT also counts those partial lines.
                    JISCNT = JISCNT + OUTCNT
                End If
                If OdDr IsNot Nothing Then
                    ' OdDr is still Nothing when ExecuteSql2 itself failed, which is why it is
                    ' checked before Dispose.
                    OdDr.Dispose()
                End If
            End Try
            J07033公FD16 = True
        End Function
        ''' <summary>
        ''' Writes kind-17 lines with eight JISY0932公 values in the order they are selected, using
        ''' the same filter, file handling and counters as J07033公FD16.
        ''' </summary>
        Public Function J07033公FD17(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim OdDr As System.Data.Odbc.OdbcDataReader = Nothing

            Dim SQLSTR As String = ""
            Dim OUTSTR As String = ""

            Dim swf As Boolean = False
            Dim flOPEN As Boolean = False

            SQLSTR = "select "
            SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
            SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
            SQLSTR = SQLSTR & ",tb1.J0161 As tb1_J0161"
            SQLSTR = SQLSTR & ",tb1.J0162 As tb1_J0162"
            SQLSTR = SQLSTR & ",tb1.J0163 As tb1_J0163"
            SQLSTR = SQLSTR & ",tb1.J0165 As tb1_J0165"
            SQLSTR = SQLSTR & ",tb1.J0166 As tb1_J0166"
            SQLSTR = SQLSTR & ",tb1.J0167 As tb1_J0167"
            SQLSTR = SQLSTR & ",tb1.J0168 As tb1_J0168"
            SQLSTR = SQLSTR & ",tb1.J0169 As tb1_J0169"
            SQLSTR = SQLSTR & " from JISY0932公 As tb1 "
            ' The filter is the same as in the other methods: one NENDO, one TCD as a number, and
            ' HCD fixed at 999. Every matching row produces exactly one line.
            SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "

            J07033公FD17 = False
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim sw As New System.IO.StreamWriter(pPATH, True, sjis)     '文字コードを指定
            swf = True
            ' As in J07033公FD16, setting flOPEN here means the output file is kept even when no
            ' rows are written.
            flOPEN = True

            Try
                OUTCNT = 0  '件数カウンタの初期化

                OdDr = dbj.ExecuteSql2(SQLSTR)

                If OdDr.HasRows = True Then
                    While OdDr.Read = True

                        '年度
                        Dim sNENDO As Date = OdDr("tb1_NENDO")
                        ' A NENDO value that cannot be read as a date aborts the whole export,
                        ' including the lines already written by this call.
                        sNENDO = Date.Parse(OdDr("tb1_NENDO"))
                        Dim pNENDO As String = sNENDO.ToString("yyyy")

                        '道府県番号
                        Dim pTCD As String = Val(OdDr("tb1_TCD")).ToString("00")

                        'データ区分
                        Dim pKBN1 As String = "9"
                        ' "17" becomes the last two characters of the key, placing these lines
                        ' apart from the other kinds in a shared file.
                        Dim pKBN2 As String = "17"

                        OUTSTR = ""
                        OUTSTR = OUTSTR & pNENDO & pTCD & pKBN1 & pKBN2
                        ' Val reads a string only up to its first non-numeric character, so
                        ' "12abc" is written as 12.
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0161"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0162"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0163"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0165"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0166"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0167"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0168"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0169"))

                        ' The field order in the line follows the SELECT list, so adding or moving
                        ' a column means changing both places together.
                        sw.WriteLine(CNM_CUT(OUTSTR))

                        OUTCNT += 1
                    End While
                End If

                sw.Close()
                swf = False

            Catch ex As Exception
                ' The method name in the prefix identifies which record kind failed when several
                ' kinds are written to the same file.
                Throw New Exception("J07033公FD17 " & ex.Message, ex)
            Finally
                If swf = True Then
                    sw.Close()
                End If
                If flOPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                Else
                    ' JISCNT grows by this call's line count, and it keeps growing across every
                    ' method called.
                    JISCNT = JISCNT + OUTCNT
                End If
                If OdDr IsNot Nothing Then
                    OdDr.Dispose()
                End If
            End Try
            J07033公FD17 = True
        End Function
        ''' <summary>
        ''' Writes kind-18 lines with eight JISY0932公 values, built exactly like J07033公FD17 apart
        ''' from the columns and the kind code.
        ''' </summary>
        Public Function J07033公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim OdDr As System.Data.Odbc.OdbcDataReader = Nothing

            Dim SQLSTR As String = ""
            Dim OUTSTR As String = ""

            Dim swf As Boolean = False
            Dim flOPEN As Boolean = False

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
            SQLSTR = SQLSTR & " from JISY0932公 As tb1 "
            SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "

            J07033公FD18 = False
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' The file is again opened for appending, so kind-18 lines follow whatever earlier
            ' calls left in pPATH.
            Dim sw As New System.IO.StreamWriter(pPATH, True, sjis)     '文字コードを指定
            swf = True
            flOPEN = True

            Try
                OUTCNT = 0  '件数カウンタの初期化

                OdDr = dbj.ExecuteSql2(SQLSTR)

                If OdDr.HasRows = True Then
                    While OdDr.Read = True

                        '年度
                        Dim sNENDO As Date = OdDr("tb1_NENDO")
                        sNENDO = Date.Parse(OdDr("tb1_NENDO"))
                        Dim pNENDO As String = sNENDO.ToString("yyyy")

                        '道府県番号
                        Dim pTCD As String = Val(OdDr("tb1_TCD")).ToString("00")

                        'データ区分
                        Dim pKBN1 As String = "9"
                        ' Kind code "18" turns a TCD of 13 into a key that ends in "13918".
                        Dim pKBN2 As String = "18"

                        OUTSTR = ""
                        OUTSTR = OUTSTR & pNENDO & pTCD & pKBN1 & pKBN2
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0171"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0172"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0173"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0175"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0176"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0177"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0178"))
                        ' The last value is followed directly by the line terminator, with no
                        ' trailing comma.
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0179"))

                        sw.WriteLine(CNM_CUT(OUTSTR))

                        OUTCNT += 1
                    End While
                End If

                sw.Close()
                swf = False

            Catch ex As Exception
                Throw New Exception("J07033公FD18 " & ex.Message, ex)
            Finally
                If swf = True Then
                    sw.Close()
                End If
                ' flOPEN is True, so this test is always False here and the Else branch runs.
                If flOPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                Else
                    JISCNT = JISCNT + OUTCNT
                End If
                If OdDr IsNot Nothing Then
                    OdDr.Dispose()
                End If
            End Try
            J07033公FD18 = True
        End Function
        ''' <summary>
        ''' Writes kind-19 lines with two JISY0932公 values, J0181 and J0182, laid out like the
        ''' kind-16 lines.
        ''' </summary>
        Public Function J07033公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim OdDr As System.Data.Odbc.OdbcDataReader = Nothing

            Dim SQLSTR As String = ""
            Dim OUTSTR As String = ""

            Dim swf As Boolean = False
            Dim flOPEN As Boolean = False

            SQLSTR = "select "
            SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
            SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
            SQLSTR = SQLSTR & ",tb1.J0181 As tb1_J0181"
            SQLSTR = SQLSTR & ",tb1.J0182 As tb1_J0182"
            SQLSTR = SQLSTR & " from JISY0932公 As tb1 "
            SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "

            J07033公FD19 = False
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim sw As New System.IO.StreamWriter(pPATH, True, sjis)     '文字コードを指定
            swf = True
            flOPEN = True

            Try
                OUTCNT = 0  '件数カウンタの初期化

                OdDr = dbj.ExecuteSql2(SQLSTR)

                If OdDr.HasRows = True Then
                    While OdDr.Read = True

                        '年度
                        Dim sNENDO As Date = OdDr("tb1_NENDO")
                        sNENDO = Date.Parse(OdDr("tb1_NENDO"))
                        Dim pNENDO As String = sNENDO.ToString("yyyy")

                        '道府県番号
                        Dim pTCD As String = Val(OdDr("tb1_TCD")).ToString("00")

                        'データ区分
                        Dim pKBN1 As String = "9"
                        ' "19" is kept as text, so its digits go into the key unchanged.
                        Dim pKBN2 As String = "19"

                        OUTSTR = ""
                        OUTSTR = OUTSTR & pNENDO & pTCD & pKBN1 & pKBN2
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0181"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0182"))

                        ' Each row becomes exactly one line, so OUTCNT below equals the number of
                        ' lines this call added.
                        sw.WriteLine(CNM_CUT(OUTSTR))

                        OUTCNT += 1
                    End While
                End If

                sw.Close()
                swf = False

            Catch ex As Exception
                ' The new exception leaves the method before the final assignment, so no value is
                ' returned on failure.
                Throw New Exception("J07033公FD19 " & ex.Message, ex)
            Finally
                If swf = True Then
                    sw.Close()
                End If
                If flOPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                Else
                    JISCNT = JISCNT + OUTCNT
                End If
                If OdDr IsNot Nothing Then
                    OdDr.Dispose()
                End If
            End Try
            J07033公FD19 = True
        End Function
        ''' <summary>
        ''' Writes kind-20 lines: J0191 and J0192 as numbers, followed by J0193 taken as it comes
        ''' from the reader.
        ''' </summary>
        Public Function J07033公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim OdDr As System.Data.Odbc.OdbcDataReader = Nothing

            Dim SQLSTR As String = ""
            Dim OUTSTR As String = ""

            Dim swf As Boolean = False
            Dim flOPEN As Boolean = False

            SQLSTR = "select "
            SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
            SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
            SQLSTR = SQLSTR & ",tb1.J0191 As tb1_J0191"
            SQLSTR = SQLSTR & ",tb1.J0192 As tb1_J0192"
            SQLSTR = SQLSTR & ",tb1.J0193 As tb1_J0193"
            SQLSTR = SQLSTR & " from JISY0932公 As tb1 "
            SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "

            J07033公FD20 = False
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            Dim sw As New System.IO.StreamWriter(pPATH, True, sjis)     '文字コードを指定
            swf = True
            flOPEN = True

            Try
                OUTCNT = 0  '件数カウンタの初期化

                OdDr = dbj.ExecuteSql2(SQLSTR)

                If OdDr.HasRows = True Then
                    While OdDr.Read = True

                        '年度
                        Dim sNENDO As Date = OdDr("tb1_NENDO")
                        sNENDO = Date.Parse(OdDr("tb1_NENDO"))
                        Dim pNENDO As String = sNENDO.ToString("yyyy")

                        '道府県番号
                        Dim pTCD As String = Val(OdDr("tb1_TCD")).ToString("00")

                        'データ区分
                        Dim pKBN1 As String = "9"
                        ' "20" completes the key, so the line begins with the year, the TCD, then
                        ' "920".
                        Dim pKBN2 As String = "20"

                        OUTSTR = ""
                        OUTSTR = OUTSTR & pNENDO & pTCD & pKBN1 & pKBN2
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0191"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0192"))
                        ' Unlike its neighbours, this value skips Val, so its own text goes into
                        ' the line unchanged. Leading zeros or letters stay, and a comma inside it
                        ' would split into an extra field.
                        OUTSTR = OUTSTR & "," & OdDr("tb1_J0193")

                        sw.WriteLine(CNM_CUT(OUTSTR))

                        OUTCNT += 1
                    End While
                End If

                sw.Close()
                swf = False

            Catch ex As Exception
                Throw New Exception("J07033公FD20 " & ex.Message, ex)
            Finally
                If swf = True Then
                    sw.Close()
                End If
                If flOPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                Else
                    ' This adds the kind-20 count to JISCNT even when it is 0.
                    JISCNT = JISCNT + OUTCNT
                End If
                If OdDr IsNot Nothing Then
                    OdDr.Dispose()
                End If
            End Try
            J07033公FD20 = True
        End Function
        ''' <summary>
        ''' Writes kind-01 lines from JISY0933公 with one value, J0001, at eight decimal places. It
        ''' opens pPATH for overwriting and, unlike the other methods, deletes the file when no
        ''' lines were written.
        ''' </summary>
        Public Function J07034公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim OdDr As System.Data.Odbc.OdbcDataReader = Nothing

            Dim SQLSTR As String = ""
            Dim OUTSTR As String = ""

            Dim swf As Boolean = False
            Dim flOPEN As Boolean = False

            SQLSTR = "select "
            SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
            SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
            SQLSTR = SQLSTR & ",tb1.J0001 As tb1_J0001"
            SQLSTR = SQLSTR & " from JISY0933公 As tb1 "
            SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "

            J07034公FD01 = False
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Append mode False truncates pPATH, so anything already in the file is discarded.
            Dim sw As New System.IO.StreamWriter(pPATH, False, sjis)     '文字コードを指定
            ' flOPEN is left False in this method, which enables the delete branch in Finally.
            swf = True

            Try
                OUTCNT = 0  '件数カウンタの初期化

                OdDr = dbj.ExecuteSql2(SQLSTR)

                If OdDr.HasRows = True Then
                    While OdDr.Read = True

                        '年度
                        Dim sNENDO As Date = OdDr("tb1_NENDO")
                        sNENDO = Date.Parse(OdDr("tb1_NENDO"))
                        Dim pNENDO As String = sNENDO.ToString("yyyy")

                        '道府県番号
                        Dim pTCD As String = Val(OdDr("tb1_TCD")).ToString("00")

                        'データ区分
                        Dim pKBN1 As String = "9"
                        ' "01" keeps its leading zero because it is text, so the key ends in
                        ' "901".
                        Dim pKBN2 As String = "01"

                        OUTSTR = ""
                        OUTSTR = OUTSTR & pNENDO & pTCD & pKBN1 & pKBN2
                        ' Decimal.Parse reads the value's text in the current culture, and the
                        ' format then fixes eight decimals: 1.5 is written as "1.50000000" and
                        ' 0.123456789 as "0.12345679".
                        OUTSTR = OUTSTR & "," & Decimal.Parse(OdDr("tb1_J0001")).ToString("0.00000000")

                        sw.WriteLine(CNM_CUT(OUTSTR))

                        OUTCNT += 1
                    End While
                End If

                sw.Close()
                swf = False

            Catch ex As Exception
                Throw New Exception("J07034公FD01 " & ex.Message, ex)
            Finally
                If swf = True Then
                    sw.Close()
                End If
                ' The file is deleted when no line was written, which covers both a query with no
                ' rows and a failure before the first row. If at least one line was written, the
                ' file is kept even after an exception.
                If flOPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                Else
                    ' JISCNT is updated only when the file is kept; when it is deleted, OUTCNT is
                    ' 0 anyway.
                    JISCNT = JISCNT + OUTCNT
                End If
                If OdDr IsNot Nothing Then
                    OdDr.Dispose()
                End If
            End Try
            J07034公FD01 = True
        End Function
        ''' <summary>
        ''' Writes kind-02 lines with eight JISY0933公 values, appended to pPATH in the same way as
        ''' the JISY0932公 kinds.
        ''' </summary>
        Public Function J07034公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
            Dim OdDr As System.Data.Odbc.OdbcDataReader = Nothing

            Dim SQLSTR As String = ""
            Dim OUTSTR As String = ""

            Dim swf As Boolean = False
            Dim flOPEN As Boolean = False

            SQLSTR = "select "
            SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
            SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
            SQLSTR = SQLSTR & ",tb1.J0011 As tb1_J0011"
            SQLSTR = SQLSTR & ",tb1.J0012 As tb1_J0012"
            SQLSTR = SQLSTR & ",tb1.J0013 As tb1_J0013"
            SQLSTR = SQLSTR & ",tb1.J0015 As tb1_J0015"
            SQLSTR = SQLSTR & ",tb1.J0016 As tb1_J0016"
            SQLSTR = SQLSTR & ",tb1.J0017 As tb1_J0017"
            SQLSTR = SQLSTR & ",tb1.J0018 As tb1_J0018"
            SQLSTR = SQLSTR & ",tb1.J0019 As tb1_J0019"
            SQLSTR = SQLSTR & " from JISY0933公 As tb1 "
            SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and   tb1.HCD=999 "

            J07034公FD02 = False
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Because of append mode, calling this after J07034公FD01 on the same path puts these
            ' lines after FD01's lines instead of replacing them.
            Dim sw As New System.IO.StreamWriter(pPATH, True, sjis)     '文字コードを指定
            swf = True
            ' With flOPEN True, the file is kept even when this kind finds no rows.
            flOPEN = True

            Try
                OUTCNT = 0  '件数カウンタの初期化

                OdDr = dbj.ExecuteSql2(SQLSTR)

                If OdDr.HasRows = True Then
                    While OdDr.Read = True

                        '年度
                        Dim sNENDO As Date = OdDr("tb1_NENDO")
                        sNENDO = Date.Parse(OdDr("tb1_NENDO"))
                        Dim pNENDO As String = sNENDO.ToString("yyyy")

                        '道府県番号
                        Dim pTCD As String = Val(OdDr("tb1_TCD")).ToString("00")

                        'データ区分
                        Dim pKBN1 As String = "9"
                        ' "02" marks these lines in the key, for example "05902" for a TCD of 5.
                        Dim pKBN2 As String = "02"

                        OUTSTR = ""
                        OUTSTR = OUTSTR & pNENDO & pTCD & pKBN1 & pKBN2
                        ' The eight values are written in the order of the SELECT list, each
                        ' through Val, with no fixed decimal places, unlike J0001 in J07034公FD01.
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0011"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0012"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0013"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0015"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0016"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0017"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0018"))
                        OUTSTR = OUTSTR & "," & Val(OdDr("tb1_J0019"))

                        sw.WriteLine(CNM_CUT(OUTSTR))

                        OUTCNT += 1
                    End While
                End If

                sw.Close()
                swf = False

            Catch ex As Exception
                Throw New Exception("J07034公FD02 " & ex.Message, ex)
            Finally
                If swf = True Then
                    sw.Close()
                End If
                If flOPEN = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                    System.IO.File.Delete(pPATH)
                Else
                    ' Here too JISCNT receives this call's count, including any partial count left
                    ' by an exception.
                    JISCNT = JISCNT + OUTCNT
                End If
                If OdDr IsNot Nothing Then
                    OdDr.Dispose()
                End If
            End Try
            ' Reaching this line means every selected row was written and the file was closed.
            J07034公FD02 = True
        End Function
End Class
