' Six near-identical exporters each read the rows of JISY0923公 that match a given NENDO, a numeric
' TCD and HCD 999, and append one comma-separated line per row to a text file written in code page
' 932 (Shift_JIS). Every line starts with a key made of the four-digit year from NENDO, the TCD
' padded to two digits, the digit 9 and the method's own record type, from 12 to 17, followed by
' that method's columns passed through Val. The methods share two class-level counters: OUTCNT is
' reset at the start of each call and counts the lines it writes, and JISCNT receives OUTCNT in
' every Finally block, so it holds a running total across calls. The writer opens in append mode,
' so calling several of these methods with the same path collects their record types in one file.
' Each returns True when it finishes, and failures inside its Try block are rethrown with the
' method name prefixed to the message.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Exports record type 12 with seven values: J0111 to J0113, J0115, J0116, J0118 and J0119.
    ''' pPATH is the output file, pﾈﾝﾄﾞ is matched as text against NENDO, and pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is
    ''' matched as a number against TCD.
    ''' </summary>
    Public Function J07024公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim PODBCDR As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strLINE As String = ""
        Dim fileOpn As Boolean = False
        Dim flgFileNothing As Boolean = False

        'SQL文の設定
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.J0111 As tb1_J0111"
        strSQL &= ",tb1.J0112 As tb1_J0112"
        strSQL &= ",tb1.J0113 As tb1_J0113"
        strSQL &= ",tb1.J0115 As tb1_J0115"
        strSQL &= ",tb1.J0116 As tb1_J0116"
        strSQL &= ",tb1.J0118 As tb1_J0118"
        strSQL &= ",tb1.J0119 As tb1_J0119"
        strSQL &= " from JISY0923公 As tb1 "
        ' The year text is placed inside quotes with each single quote doubled, so a'b is sent as
        ' 'a''b'. The TCD goes through Val, so "13" gives 13, " 7" gives 7 and text with no
        ' leading number gives 0, which leaves a number in that clause.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        '失敗した場合
        J07024公FD12 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' The writer is created before the Try. If the path cannot be opened, the raw exception
        ' reaches the caller without the method-name prefix and without the Finally cleanup. The
        ' True argument appends to an existing file instead of overwriting it.
        Dim objSw As New StreamWriter(pPATH, True, enc)

        fileOpn = True

        ' flgFileNothing is set True here and not changed again. The first test of the delete
        ' condition in the Finally block is therefore false, and the Else branch runs.
        flgFileNothing = True

        Try

            '抽出レコードゼロで初期化
            OUTCNT = 0

            ' The reader is kept in PODBCDR, declared outside the Try, so the Finally block can
            ' dispose it even when a row fails partway through.
            PODBCDR = CType(dbj.ExecuteSql2(strSQL), OdbcDataReader)

            If PODBCDR.HasRows = True Then

                Do While (PODBCDR.Read())

                    ' CDate requires NENDO to convert to a date. A value that does not convert
                    ' throws here, before any line for that row is written, and the Catch wraps
                    ' the exception.
                    Dim wKENSA_NENDO As Date = CDate(PODBCDR("tb1_NENDO"))
                    ' The key year comes from parsing NENDO with DateTime.Parse under the current
                    ' culture and formatting the result with "yyyy". The year is always four
                    ' digits, whatever layout NENDO is stored in.
                    Dim wCountingYear As String = System.DateTime.Parse(PODBCDR("tb1_NENDO")).ToString("yyyy")
                    ' The "00" format pads the TCD to at least two digits: 5 gives "05", while 123
                    ' stays "123" and makes the key one character longer.
                    Dim wTCD As String = Val(PODBCDR("tb1_TCD")).ToString("00")
                    Dim wSystemCode As String = "9"
                    Dim wRecordTypeCode As String = "12"

                    strLINE = ""

                    ' Worked example: with TCD 5, the key is the four-digit year followed by
                    ' "05912", nine characters in total. No separator comes before the first
                    ' comma.
                    strLINE &= wCountingYear _
                        & wTCD _
                        & wSystemCode _
                        & wRecordTypeCode

                    ' Val reads a value up to its first non-numeric character and writes whole
                    ' numbers without decimals. For example, J0111=3 and J0112=0 add ",3,0" to the
                    ' line.
                    strLINE &= "," & Val(PODBCDR("tb1_J0111"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0112"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0113"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0115"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0116"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0118"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0119"))

                    ' CNM_CUT receives the finished line, key and values together, so whatever it
                    ' does applies to the whole record. OUTCNT counts the lines handed to
                    ' WriteLine.
                    objSw.WriteLine(CNM_CUT(strLINE))

                    '出力会員数
                    OUTCNT += 1

                Loop

            End If

            ' Closing inside the Try flushes the buffered lines. Clearing fileOpn stops the
            ' Finally block from closing the writer a second time.
            objSw.Close()
            fileOpn = False

        Catch ex As Exception
            ' The original exception is kept as InnerException. The method-name prefix lets the
            ' caller tell which record type failed.
            Throw New Exception("J07024公FD12 " & ex.Message, ex)
        Finally

            ' This runs only when the Try left before its own Close, so lines written before a
            ' failure are still flushed to the file.
            If fileOpn Then
                'ファイルクローズ
                objSw.Close()
            End If

            ' And evaluates all three operands, so File.Exists is called even when the first test
            ' is false. Control goes to the Else branch, and this call's OUTCNT is added to
            ' JISCNT, including a partial count after a failure.
            If flgFileNothing = False And OUTCNT = 0 And File.Exists(pPATH) Then
                'ファイル削除
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            'オブジェクトの後処理
            If PODBCDR IsNot Nothing Then PODBCDR.Dispose()

        End Try

        ' This line is reached only when no exception left the Try.
        J07024公FD12 = True

    End Function

    ''' <summary>
    ''' Exports record type 13 with two values, J0121 and J0122. Apart from the selected columns and
    ''' the code "13", the flow matches J07024公FD12, so a change to the shared steps has to be
    ''' repeated in every one of these methods.
    ''' </summary>
    Public Function J07024公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim PODBCDR As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strLINE As String = ""
        Dim fileOpn As Boolean = False
        Dim flgFileNothing As Boolean = False

        'SQL文の設定
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.J0121 As tb1_J0121"
        strSQL &= ",tb1.J0122 As tb1_J0122"
        strSQL &= " from JISY0923公 As tb1 "
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        '失敗した場合
        J07024公FD13 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' The file is opened before any row is read, so it is created even when the query returns
        ' no rows, and the delete branch does not remove it.
        Dim objSw As New StreamWriter(pPATH, True, enc)

        fileOpn = True

        flgFileNothing = True

        Try

            '抽出レコードゼロで初期化
            OUTCNT = 0

            PODBCDR = CType(dbj.ExecuteSql2(strSQL), OdbcDataReader)

            ' HasRows guards the loop. With no matching rows, nothing is written and OUTCNT stays
            ' 0, so JISCNT is unchanged.
            If PODBCDR.HasRows = True Then

                Do While (PODBCDR.Read())

                    Dim wKENSA_NENDO As Date = CDate(PODBCDR("tb1_NENDO"))
                    Dim wCountingYear As String = System.DateTime.Parse(PODBCDR("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(PODBCDR("tb1_TCD")).ToString("00")
                    Dim wSystemCode As String = "9"
                    ' For this method, the key ends in "913" after the year and TCD, and each line
                    ' has three fields.
                    Dim wRecordTypeCode As String = "13"

                    strLINE = ""

                    strLINE &= wCountingYear _
                        & wTCD _
                        & wSystemCode _
                        & wRecordTypeCode

                    strLINE &= "," & Val(PODBCDR("tb1_J0121"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0122"))

                    objSw.WriteLine(CNM_CUT(strLINE))

                    '出力会員数
                    OUTCNT += 1

                Loop

            End If

            objSw.Close()
            fileOpn = False

        Catch ex As Exception
            ' The Finally block runs before this new exception leaves the method, so the stream is
            ' closed and the reader disposed first.
            Throw New Exception("J07024公FD13 " & ex.Message, ex)
        Finally

            If fileOpn Then
                'ファイルクローズ
                objSw.Close()
            End If

            If flgFileNothing = False And OUTCNT = 0 And File.Exists(pPATH) Then
                'ファイル削除
                File.Delete(pPATH)
            Else
                ' None of these methods resets JISCNT, so it grows with every call.
                JISCNT += OUTCNT
            End If
            'オブジェクトの後処理
            If PODBCDR IsNot Nothing Then PODBCDR.Dispose()

        End Try

        J07024公FD13 = True

    End Function

    ''' <summary>
    ''' Exports record type 14 with eight values: J0131 to J0133, then J0135 to J0139. J0134 is not
    ''' selected, so the fourth value in the line is J0135.
    ''' </summary>
    Public Function J07024公FD14(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim PODBCDR As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strLINE As String = ""
        Dim fileOpn As Boolean = False
        Dim flgFileNothing As Boolean = False

        'SQL文の設定
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.J0131 As tb1_J0131"
        strSQL &= ",tb1.J0132 As tb1_J0132"
        strSQL &= ",tb1.J0133 As tb1_J0133"
        strSQL &= ",tb1.J0135 As tb1_J0135"
        strSQL &= ",tb1.J0136 As tb1_J0136"
        strSQL &= ",tb1.J0137 As tb1_J0137"
        strSQL &= ",tb1.J0138 As tb1_J0138"
        strSQL &= ",tb1.J0139 As tb1_J0139"
        strSQL &= " from JISY0923公 As tb1 "
        ' The NENDO, TCD and HCD=999 filter is the same in every method. Given the same arguments,
        ' all six read the same rows and differ only in the columns they output.
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        '失敗した場合
        J07024公FD14 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim objSw As New StreamWriter(pPATH, True, enc)

        fileOpn = True

        flgFileNothing = True

        Try

            '抽出レコードゼロで初期化
            OUTCNT = 0

            PODBCDR = CType(dbj.ExecuteSql2(strSQL), OdbcDataReader)

            If PODBCDR.HasRows = True Then

                Do While (PODBCDR.Read())

                    Dim wKENSA_NENDO As Date = CDate(PODBCDR("tb1_NENDO"))
                    ' Parse receives the reader's object value. With Option Strict Off, that value
                    ' is converted to String at run time.
                    Dim wCountingYear As String = System.DateTime.Parse(PODBCDR("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(PODBCDR("tb1_TCD")).ToString("00")
                    Dim wSystemCode As String = "9"
                    ' For this method, the key ends in "914".
                    Dim wRecordTypeCode As String = "14"

                    strLINE = ""

                    strLINE &= wCountingYear _
                        & wTCD _
                        & wSystemCode _
                        & wRecordTypeCode

                    strLINE &= "," & Val(PODBCDR("tb1_J0131"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0132"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0133"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0135"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0136"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0137"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0138"))

                    ' The last value has no trailing comma, so a type 14 line has nine
                    ' comma-separated fields: the key plus eight values.
                    strLINE &= "," & Val(PODBCDR("tb1_J0139"))

                    objSw.WriteLine(CNM_CUT(strLINE))

                    '出力会員数
                    OUTCNT += 1

                Loop

            End If

            objSw.Close()
            fileOpn = False

        Catch ex As Exception
            Throw New Exception("J07024公FD14 " & ex.Message, ex)
        Finally

            If fileOpn Then
                'ファイルクローズ
                objSw.Close()
            End If

            If flgFileNothing = False And OUTCNT = 0 And File.Exists(pPATH) Then
                'ファイル削除
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            'オブジェクトの後処理
            If PODBCDR IsNot Nothing Then PODBCDR.Dispose()

        End Try

        J07024公FD14 = True

    End Function

    ''' <summary>
    ''' Exports record type 15 with eight values, J0141 to J0143 and J0145 to J0149. It uses the
    ''' same nine-field layout as type 14, on the next column block.
    ''' </summary>
    Public Function J07024公FD15(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim PODBCDR As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strLINE As String = ""
        Dim fileOpn As Boolean = False
        Dim flgFileNothing As Boolean = False

        'SQL文の設定
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.J0141 As tb1_J0141"
        strSQL &= ",tb1.J0142 As tb1_J0142"
        strSQL &= ",tb1.J0143 As tb1_J0143"
        strSQL &= ",tb1.J0145 As tb1_J0145"
        strSQL &= ",tb1.J0146 As tb1_J0146"
        strSQL &= ",tb1.J0147 As tb1_J0147"
        strSQL &= ",tb1.J0148 As tb1_J0148"
        strSQL &= ",tb1.J0149 As tb1_J0149"
        strSQL &= " from JISY0923公 As tb1 "
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        '失敗した場合
        J07024公FD15 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim objSw As New StreamWriter(pPATH, True, enc)

        fileOpn = True

        flgFileNothing = True

        Try

            '抽出レコードゼロで初期化
            OUTCNT = 0

            PODBCDR = CType(dbj.ExecuteSql2(strSQL), OdbcDataReader)

            If PODBCDR.HasRows = True Then

                Do While (PODBCDR.Read())

                    Dim wKENSA_NENDO As Date = CDate(PODBCDR("tb1_NENDO"))
                    Dim wCountingYear As String = System.DateTime.Parse(PODBCDR("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(PODBCDR("tb1_TCD")).ToString("00")
                    Dim wSystemCode As String = "9"
                    ' For this method, the key ends in "915".
                    Dim wRecordTypeCode As String = "15"

                    strLINE = ""

                    strLINE &= wCountingYear _
                        & wTCD _
                        & wSystemCode _
                        & wRecordTypeCode

                    strLINE &= "," & Val(PODBCDR("tb1_J0141"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0142"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0143"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0145"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0146"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0147"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0148"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0149"))

                    objSw.WriteLine(CNM_CUT(strLINE))

                    '出力会員数
                    OUTCNT += 1

                Loop

            End If

            objSw.Close()
            fileOpn = False

        Catch ex As Exception
            Throw New Exception("J07024公FD15 " & ex.Message, ex)
        Finally

            If fileOpn Then
                'ファイルクローズ
                objSw.Close()
            End If

            ' OUTCNT is a class field that each of these methods resets, so its value here belongs
            ' to this call only when no other of these methods runs on the same instance at the
            ' same time.
            If flgFileNothing = False And OUTCNT = 0 And File.Exists(pPATH) Then
                'ファイル削除
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            'オブジェクトの後処理
            If PODBCDR IsNot Nothing Then PODBCDR.Dispose()

        End Try

        J07024公FD15 = True

    End Function

    ''' <summary>
    ''' Exports record type 16 with two values, J0151 and J0152. It has the same three-field shape
    ''' as type 13.
    ''' </summary>
    Public Function J07024公FD16(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim PODBCDR As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strLINE As String = ""
        Dim fileOpn As Boolean = False
        Dim flgFileNothing As Boolean = False

        'SQL文の設定
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.J0151 As tb1_J0151"
        strSQL &= ",tb1.J0152 As tb1_J0152"
        strSQL &= " from JISY0923公 As tb1 "
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        '失敗した場合
        J07024公FD16 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim objSw As New StreamWriter(pPATH, True, enc)

        fileOpn = True

        flgFileNothing = True

        Try

            '抽出レコードゼロで初期化
            OUTCNT = 0

            PODBCDR = CType(dbj.ExecuteSql2(strSQL), OdbcDataReader)

            If PODBCDR.HasRows = True Then

                Do While (PODBCDR.Read())

                    Dim wKENSA_NENDO As Date = CDate(PODBCDR("tb1_NENDO"))
                    Dim wCountingYear As String = System.DateTime.Parse(PODBCDR("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(PODBCDR("tb1_TCD")).ToString("00")
                    Dim wSystemCode As String = "9"
                    ' For this method, the key ends in "916".
                    Dim wRecordTypeCode As String = "16"

                    strLINE = ""

                    strLINE &= wCountingYear _
                        & wTCD _
                        & wSystemCode _
                        & wRecordTypeCode

                    strLINE &= "," & Val(PODBCDR("tb1_J0151"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0152"))

                    objSw.WriteLine(CNM_CUT(strLINE))

                    '出力会員数
                    OUTCNT += 1

                Loop

            End If

            objSw.Close()
            fileOpn = False

        Catch ex As Exception
            Throw New Exception("J07024公FD16 " & ex.Message, ex)
        Finally

            If fileOpn Then
                'ファイルクローズ
                objSw.Close()
            End If

            ' With a zero count, JISCNT is unchanged. Otherwise it grows by the number of type 16
            ' lines written.
            If flgFileNothing = False And OUTCNT = 0 And File.Exists(pPATH) Then
                'ファイル削除
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            'オブジェクトの後処理
            If PODBCDR IsNot Nothing Then PODBCDR.Dispose()

        End Try

        J07024公FD16 = True

    End Function

    ''' <summary>
    ''' Exports record type 17 with eight values, J0161 to J0163 and J0165 to J0169. It matches the
    ''' layout of types 14 and 15.
    ''' </summary>
    Public Function J07024公FD17(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim PODBCDR As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strLINE As String = ""
        Dim fileOpn As Boolean = False
        Dim flgFileNothing As Boolean = False

        'SQL文の設定
        strSQL = "select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.J0161 As tb1_J0161"
        strSQL &= ",tb1.J0162 As tb1_J0162"
        strSQL &= ",tb1.J0163 As tb1_J0163"
        strSQL &= ",tb1.J0165 As tb1_J0165"
        strSQL &= ",tb1.J0166 As tb1_J0166"
        strSQL &= ",tb1.J0167 As tb1_J0167"
        strSQL &= ",tb1.J0168 As tb1_J0168"
        strSQL &= ",tb1.J0169 As tb1_J0169"
        strSQL &= " from JISY0923公 As tb1 "
        strSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        '失敗した場合
        J07024公FD17 = False

        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim objSw As New StreamWriter(pPATH, True, enc)

        fileOpn = True

        flgFileNothing = True

        Try

            '抽出レコードゼロで初期化
            OUTCNT = 0

            PODBCDR = CType(dbj.ExecuteSql2(strSQL), OdbcDataReader)

            If PODBCDR.HasRows = True Then

                Do While (PODBCDR.Read())

                    Dim wKENSA_NENDO As Date = CDate(PODBCDR("tb1_NENDO"))
                    Dim wCountingYear As String = System.DateTime.Parse(PODBCDR("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(PODBCDR("tb1_TCD")).ToString("00")
                    Dim wSystemCode As String = "9"
                    ' For this method, the key ends in "917".
                    Dim wRecordTypeCode As String = "17"

                    strLINE = ""

                    strLINE &= wCountingYear _
                        & wTCD _
                        & wSystemCode _
                        & wRecordTypeCode

                    strLINE &= "," & Val(PODBCDR("tb1_J0161"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0162"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0163"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0165"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0166"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0167"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0168"))

                    strLINE &= "," & Val(PODBCDR("tb1_J0169"))

                    objSw.WriteLine(CNM_CUT(strLINE))

                    '出力会員数
                    OUTCNT += 1

                Loop

            End If

            ' The data is flushed only at this Close or at the Close in the Finally block, so the
            ' file is incomplete until this method returns.
            objSw.Close()
            fileOpn = False

        Catch ex As Exception
            Throw New Exception("J07024公FD17 " & ex.Message, ex)
        Finally

            If fileOpn Then
                'ファイルクローズ
                objSw.Close()
            End If

            If flgFileNothing = False And OUTCNT = 0 And File.Exists(pPATH) Then
                'ファイル削除
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            'オブジェクトの後処理
            If PODBCDR IsNot Nothing Then PODBCDR.Dispose()

        End Try

        ' This True is returned only after the Finally block has closed the file, disposed the
        ' reader and updated JISCNT.
        J07024公FD17 = True

    End Function
End Class
