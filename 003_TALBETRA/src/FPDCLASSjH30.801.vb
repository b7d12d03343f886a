' Exports rows of JISY092公 and JISY082公 that match a NENDO value, a numeric TCD and HCD=999 as
' comma-separated Shift_JIS lines in a bulk file. Each method opens a StreamWriter on pPATH,
' queries through dbj.ExecuteSql2 and writes one line per row. Each line is a key (year, two-digit
' TCD, "9" and a two-digit code fixed per method) followed by the selected values. The J07013
' methods append, so successive calls on one path accumulate lines, while J07015公FD01 truncates
' the file and deletes it again if no row was written. Every call resets the shared OUTCNT and
' adds it to JISCNT on exit.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes one line per matching JISY092公 row with code 15 and the eight J014x values. The
    ''' result is True on every normal exit, and any failure surfaces as an exception carrying the
    ''' method name instead.
    ''' </summary>
    Public Function J07013公FD15(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String,
                             ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim SR As IO.StreamWriter = Nothing
        ' True while SR is open and still owed a Close; the Finally block uses it to close the
        ' writer only when the normal path did not.
        Dim fl空 As Boolean = False
        ' When True, the file is never deleted in Finally, even if no row was written, because
        ' lines from earlier appends may already be in it.
        Dim fl追記 As Boolean = False

        ' Code page 932 is the Windows Shift_JIS page, and every line is written in it.
        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        'バルクファイルオープン
        SR = New IO.StreamWriter(pPATH, True, enc)
        ' The writer is opened before the Try, so a failure to open it (bad path, locked file)
        ' propagates without the method-name prefix and without running Finally. Append mode
        ' creates the file if it is missing and otherwise writes after its existing content.
        fl空 = True
        fl追記 = True

        'データ取得
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0141 As tb1_J0141"
        strSQL += ",tb1.J0142 As tb1_J0142"
        strSQL += ",tb1.J0143 As tb1_J0143"
        strSQL += ",tb1.J0145 As tb1_J0145"
        strSQL += ",tb1.J0146 As tb1_J0146"
        strSQL += ",tb1.J0147 As tb1_J0147"
        strSQL += ",tb1.J0148 As tb1_J0148"
        strSQL += ",tb1.J0149 As tb1_J0149"
        strSQL += " from JISY092公 As tb1 "
        ' NENDO is quoted with its single quotes doubled, so O'X becomes 'O''X'. TCD goes in
        ' unquoted through Val, which reads only the leading number: "13" and "13a" both give 13,
        ' and non-numeric text gives 0.
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" &
                  "   and   tb1.HCD=999 "

        J07013公FD15 = False
        Try
            ' OUTCNT is not local: it is zeroed here for each call and read by the deletion test
            ' and the JISCNT total in Finally.
            OUTCNT = 0
            RS = dbj.ExecuteSql2(strSQL)
            ' With no matching row, the loop is skipped and OUTCNT stays 0; in this append method
            ' that still leaves the file in place.
            If RS.HasRows Then
                Do Until RS.Read = False
                    Dim tprDT As Date = RS("tb1_NENDO")
                    ' Only the year of NENDO is kept. The reader value is turned into text and
                    ' parsed as a date, so a date in April 2021 yields "2021"; a value that does
                    ' not parse raises FormatException, which the Catch rewraps.
                    Dim adDT As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    ' Format "00" pads to at least two digits, so 7 becomes "07"; values of 100 or
                    ' more keep all their digits and lengthen the key.
                    Dim tmpTCD As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim tmpHCD As String = "9"
                    Dim tmpCCD As String = "15"
                    strWRT = ""
                    ' The key is year, TCD, "9" and "15" run together, so year 2021 with TCD 13
                    ' gives "202113915".
                    strWRT += adDT
                    strWRT += tmpTCD
                    strWRT += tmpHCD
                    strWRT += tmpCCD
                    ' Each value passes through Val, so it is written as a plain number in select
                    ' order; for example, "12.50" becomes 12.5.
                    strWRT += "," & Val(RS("tb1_J0141"))
                    strWRT += "," & Val(RS("tb1_J0142"))
                    strWRT += "," & Val(RS("tb1_J0143"))
                    strWRT += "," & Val(RS("tb1_J0145"))
                    strWRT += "," & Val(RS("tb1_J0146"))
                    strWRT += "," & Val(RS("tb1_J0147"))
                    strWRT += "," & Val(RS("tb1_J0148"))
                    strWRT += "," & Val(RS("tb1_J0149"))

                    'レコード書込
                    SR.WriteLine(CNM_CUT(strWRT))
                    ' Counted only after WriteLine returns, so OUTCNT equals the number of lines
                    ' handed to the writer.
                    OUTCNT += 1
                Loop
            End If
            ' Closing here flushes the buffered lines; clearing fl空 right after stops Finally from
            ' closing a second time.
            SR.Close()
            fl空 = False
        Catch ex As Exception
            ' Rewraps any error with the method name in front of its message and keeps the
            ' original as InnerException; Finally still runs before the exception leaves the
            ' method.
            Throw New Exception("J07013公FD15 " & ex.Message, ex)
        Finally
            ' fl空 is still True here only when something failed between opening and the normal
            ' Close, so the writer is released even on error.
            If fl空 = True Then
                SR.Close()
            End If
            'ファイル削除
            If fl追記 = False _
            And OUTCNT = 0 _
            And IO.File.Exists(pPATH) = True Then
                ' In this method fl追記 is always True, so this branch is not taken; only
                ' J07015公FD01, which opens in overwrite mode, can reach it.
                IO.File.Delete(pPATH)
            Else
                ' Lines written before a failure are still added to JISCNT, because this runs
                ' whether or not the Try finished.
                JISCNT += OUTCNT
            End If
            ' RS stays Nothing when ExecuteSql2 itself threw, hence the guard.
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Same flow as J07013公FD15 with code 16 and only J0151 and J0152, so a line looks like
    ''' "202113916,3,4".
    ''' </summary>
    Public Function J07013公FD16(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String,
                             ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim SR As IO.StreamWriter = Nothing
        Dim fl空 As Boolean = False
        Dim fl追記 As Boolean = False

        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        'バルクファイルオープン
        SR = New IO.StreamWriter(pPATH, True, enc)
        fl空 = True
        fl追記 = True

        'データ取得
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0151 As tb1_J0151"
        strSQL += ",tb1.J0152 As tb1_J0152"
        strSQL += " from JISY092公 As tb1 "
        ' The filter is identical to the FD15 query; only the selected columns differ, so each of
        ' these methods reads the same JISY092公 rows.
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" &
                  "   and   tb1.HCD=999 "

        J07013公FD16 = False
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(strSQL)
            If RS.HasRows Then
                Do Until RS.Read = False
                    Dim tprDT As Date = RS("tb1_NENDO")
                    Dim adDT As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim tmpTCD As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim tmpHCD As String = "9"
                    Dim tmpCCD As String = "16"
                    strWRT = ""
                    strWRT += adDT
                    strWRT += tmpTCD
                    strWRT += tmpHCD
                    strWRT += tmpCCD
                    ' The two values follow the key in select order, so every line has exactly
                    ' three comma-separated fields.
                    strWRT += "," & Val(RS("tb1_J0151"))
                    strWRT += "," & Val(RS("tb1_J0152"))

                    'レコード書込
                    SR.WriteLine(CNM_CUT(strWRT))
                    OUTCNT += 1
                Loop
            End If
            ' Closing inside the Try means a flush failure is caught and rewrapped with this
            ' method's name.
            SR.Close()
            fl空 = False
        Catch ex As Exception
            Throw New Exception("J07013公FD16 " & ex.Message, ex)
        Finally
            If fl空 = True Then
                SR.Close()
            End If
            'ファイル削除
            If fl追記 = False _
            And OUTCNT = 0 _
            And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                ' Adds to the running JISCNT rather than setting it, so the total keeps growing
                ' across calls.
                JISCNT += OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Same flow as FD15 with code 17 and the values J0161 to J0169 (J0164 is not selected), giving
    ''' nine fields per line.
    ''' </summary>
    Public Function J07013公FD17(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String,
                             ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim SR As IO.StreamWriter = Nothing
        Dim fl空 As Boolean = False
        Dim fl追記 As Boolean = False

        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        'バルクファイルオープン
        SR = New IO.StreamWriter(pPATH, True, enc)
        fl空 = True
        fl追記 = True

        'データ取得
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0161 As tb1_J0161"
        strSQL += ",tb1.J0162 As tb1_J0162"
        strSQL += ",tb1.J0163 As tb1_J0163"
        strSQL += ",tb1.J0165 As tb1_J0165"
        strSQL += ",tb1.J0166 As tb1_J0166"
        strSQL += ",tb1.J0167 As tb1_J0167"
        strSQL += ",tb1.J0168 As tb1_J0168"
        strSQL += ",tb1.J0169 As tb1_J0169"
        strSQL += " from JISY092公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" &
                  "   and   tb1.HCD=999 "

        J07013公FD17 = False
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(strSQL)
            If RS.HasRows Then
                Do Until RS.Read = False
                    Dim tprDT As Date = RS("tb1_NENDO")
                    Dim adDT As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim tmpTCD As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim tmpHCD As String = "9"
                    ' Only this two-digit code tells FD17 lines apart from sibling lines that
                    ' carry the same year and TCD.
                    Dim tmpCCD As String = "17"
                    strWRT = ""
                    strWRT += adDT
                    strWRT += tmpTCD
                    strWRT += tmpHCD
                    strWRT += tmpCCD
                    strWRT += "," & Val(RS("tb1_J0161"))
                    strWRT += "," & Val(RS("tb1_J0162"))
                    strWRT += "," & Val(RS("tb1_J0163"))
                    strWRT += "," & Val(RS("tb1_J0165"))
                    strWRT += "," & Val(RS("tb1_J0166"))
                    strWRT += "," & Val(RS("tb1_J0167"))
                    strWRT += "," & Val(RS("tb1_J0168"))
                    strWRT += "," & Val(RS("tb1_J0169"))

                    'レコード書込
                    SR.WriteLine(CNM_CUT(strWRT))
                    OUTCNT += 1
                Loop
            End If
            SR.Close()
            ' Must follow the Close above; if it came first, a Close failure would leave the
            ' writer unreleased by Finally.
            fl空 = False
        Catch ex As Exception
            Throw New Exception("J07013公FD17 " & ex.Message, ex)
        Finally
            If fl空 = True Then
                SR.Close()
            End If
            'ファイル削除
            If fl追記 = False _
            And OUTCNT = 0 _
            And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Same flow with code 18 and J0171 to J0179 except J0174; like the other J07013 methods, it
    ''' appends and never deletes the file.
    ''' </summary>
    Public Function J07013公FD18(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String,
                             ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim SR As IO.StreamWriter = Nothing
        Dim fl空 As Boolean = False
        Dim fl追記 As Boolean = False

        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        'バルクファイルオープン
        SR = New IO.StreamWriter(pPATH, True, enc)
        fl空 = True
        fl追記 = True

        'データ取得
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0171 As tb1_J0171"
        strSQL += ",tb1.J0172 As tb1_J0172"
        strSQL += ",tb1.J0173 As tb1_J0173"
        strSQL += ",tb1.J0175 As tb1_J0175"
        strSQL += ",tb1.J0176 As tb1_J0176"
        strSQL += ",tb1.J0177 As tb1_J0177"
        strSQL += ",tb1.J0178 As tb1_J0178"
        strSQL += ",tb1.J0179 As tb1_J0179"
        strSQL += " from JISY092公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" &
                  "   and   tb1.HCD=999 "

        J07013公FD18 = False
        Try
            OUTCNT = 0
            ' ExecuteSql2 returns the open reader that the loop reads forward once; Finally
            ' disposes it whether or not the loop completed.
            RS = dbj.ExecuteSql2(strSQL)
            If RS.HasRows Then
                Do Until RS.Read = False
                    Dim tprDT As Date = RS("tb1_NENDO")
                    Dim adDT As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim tmpTCD As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim tmpHCD As String = "9"
                    Dim tmpCCD As String = "18"
                    strWRT = ""
                    strWRT += adDT
                    strWRT += tmpTCD
                    strWRT += tmpHCD
                    strWRT += tmpCCD
                    strWRT += "," & Val(RS("tb1_J0171"))
                    strWRT += "," & Val(RS("tb1_J0172"))
                    strWRT += "," & Val(RS("tb1_J0173"))
                    strWRT += "," & Val(RS("tb1_J0175"))
                    strWRT += "," & Val(RS("tb1_J0176"))
                    strWRT += "," & Val(RS("tb1_J0177"))
                    strWRT += "," & Val(RS("tb1_J0178"))
                    strWRT += "," & Val(RS("tb1_J0179"))
                    'レコード書込
                    SR.WriteLine(CNM_CUT(strWRT))
                    OUTCNT += 1
                Loop
            End If
            SR.Close()
            fl空 = False
        Catch ex As Exception
            Throw New Exception("J07013公FD18 " & ex.Message, ex)
        Finally
            If fl空 = True Then
                SR.Close()
            End If
            'ファイル削除
            If fl追記 = False _
            And OUTCNT = 0 _
            And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Same flow with code 19 and the two values J0181 and J0182, so each line has three fields.
    ''' </summary>
    Public Function J07013公FD19(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String,
                             ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim SR As IO.StreamWriter = Nothing
        Dim fl空 As Boolean = False
        Dim fl追記 As Boolean = False

        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        'バルクファイルオープン
        SR = New IO.StreamWriter(pPATH, True, enc)
        fl空 = True
        fl追記 = True

        'データ取得
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0181 As tb1_J0181"
        strSQL += ",tb1.J0182 As tb1_J0182"
        strSQL += " from JISY092公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" &
                  "   and   tb1.HCD=999 "

        J07013公FD19 = False
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(strSQL)
            If RS.HasRows Then
                Do Until RS.Read = False
                    Dim tprDT As Date = RS("tb1_NENDO")
                    Dim adDT As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim tmpTCD As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim tmpHCD As String = "9"
                    Dim tmpCCD As String = "19"
                    strWRT = ""
                    strWRT += adDT
                    strWRT += tmpTCD
                    strWRT += tmpHCD
                    strWRT += tmpCCD
                    strWRT += "," & Val(RS("tb1_J0181"))
                    strWRT += "," & Val(RS("tb1_J0182"))

                    'レコード書込
                    SR.WriteLine(CNM_CUT(strWRT))
                    ' Reset to 0 at the start of each call, so this count covers this method's
                    ' lines only and not those already appended by others.
                    OUTCNT += 1
                Loop
            End If
            SR.Close()
            fl空 = False
        Catch ex As Exception
            Throw New Exception("J07013公FD19 " & ex.Message, ex)
        Finally
            If fl空 = True Then
                SR.Close()
            End If
            'ファイル削除
            If fl追記 = False _
            And OUTCNT = 0 _
            And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Same flow with code 20 and three values, the third of which is written without Val.
    ''' </summary>
    Public Function J07013公FD20(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String,
                             ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim SR As IO.StreamWriter = Nothing
        Dim fl空 As Boolean = False
        Dim fl追記 As Boolean = False

        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        'バルクファイルオープン
        SR = New IO.StreamWriter(pPATH, True, enc)
        fl空 = True
        fl追記 = True

        'データ取得
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0191 As tb1_J0191"
        strSQL += ",tb1.J0192 As tb1_J0192"
        strSQL += ",tb1.J0193 As tb1_J0193"
        strSQL += " from JISY092公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" &
                  "   and   tb1.HCD=999 "

        J07013公FD20 = False
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(strSQL)
            If RS.HasRows Then
                Do Until RS.Read = False
                    Dim tprDT As Date = RS("tb1_NENDO")
                    Dim adDT As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim tmpTCD As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim tmpHCD As String = "9"
                    Dim tmpCCD As String = "20"
                    strWRT = ""
                    strWRT += adDT
                    strWRT += tmpTCD
                    strWRT += tmpHCD
                    strWRT += tmpCCD
                    strWRT += "," & Val(RS("tb1_J0191"))
                    strWRT += "," & Val(RS("tb1_J0192"))
                    ' J0193 is appended in its raw string form instead of through Val, so text
                    ' survives: a value "A1" is written as A1, where Val would have written 0.
                    strWRT = strWRT & "," & RS("tb1_J0193")

                    'レコード書込
                    SR.WriteLine(CNM_CUT(strWRT))
                    OUTCNT += 1
                Loop
            End If
            SR.Close()
            fl空 = False
        Catch ex As Exception
            Throw New Exception("J07013公FD20 " & ex.Message, ex)
        Finally
            If fl空 = True Then
                SR.Close()
            End If
            'ファイル削除
            If fl追記 = False _
            And OUTCNT = 0 _
            And IO.File.Exists(pPATH) = True Then
                IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Writes the single J0001 value of JISY082公 per row with code 01. Unlike the J07013 methods,
    ''' it starts the file afresh rather than appending.
    ''' </summary>
    Public Function J07015公FD01(ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String,
                             ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strWRT As String = ""
        Dim SR As IO.StreamWriter = Nothing
        Dim fl空 As Boolean = False
        Dim fl追記 As Boolean = False

        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        'バルクファイルオープン
        SR = New IO.StreamWriter(pPATH, False, enc)
        ' fl追記 stays False, so Finally deletes the freshly truncated file when no row was written.
        fl空 = True

        'データ取得
        strSQL = "select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.TCD As tb1_TCD"
        strSQL += ",tb1.J0001 As tb1_J0001"
        ' Same NENDO, TCD and HCD filter as the JISY092公 queries, applied to JISY082公 instead.
        strSQL += " from JISY082公 As tb1 "
        strSQL += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" &
                  "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "" &
                  "   and   tb1.HCD=999 "

        J07015公FD01 = False
        Try
            OUTCNT = 0
            RS = dbj.ExecuteSql2(strSQL)
            If RS.HasRows Then
                Do Until RS.Read = False
                    Dim tprDT As Date = RS("tb1_NENDO")
                    Dim adDT As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
                    Dim tmpTCD As String = Val(RS("tb1_TCD")).ToString("00")
                    Dim tmpHCD As String = "9"
                    ' "01" keeps its leading zero because it is a string literal, so the key for
                    ' TCD 13 in 2021 is "202113901".
                    Dim tmpCCD As String = "01"
                    strWRT = ""
                    strWRT += adDT
                    strWRT += tmpTCD
                    strWRT += tmpHCD
                    strWRT += tmpCCD
                    ' The value is turned into text, parsed as Decimal and printed with exactly
                    ' eight decimals: 0.125 becomes 0.12500000 and 1.123456789 rounds to
                    ' 1.12345679. A non-numeric or null value makes the conversion throw.
                    strWRT += "," & Decimal.Parse(RS("tb1_J0001")).ToString("0.00000000")

                    'レコード書込
                    SR.WriteLine(CNM_CUT(strWRT))
                    OUTCNT += 1
                Loop
            End If
            SR.Close()
            fl空 = False
        Catch ex As Exception
            Throw New Exception("J07015公FD01 " & ex.Message, ex)
        Finally
            If fl空 = True Then
                SR.Close()
            End If
            'ファイル削除
            If fl追記 = False _
            And OUTCNT = 0 _
            And IO.File.Exists(pPATH) = True Then
                ' Taken when the overwrite left the file empty, either because no row matched or
                ' because a failure came before the first write. VB's And evaluates all three
                ' tests, so File.Exists is checked every time.
                IO.File.Delete(pPATH)
            Else
                ' When rows were written, even before a later failure, the file stays and its
                ' count joins JISCNT.
                JISCNT += OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        ' True on every normal exit; callers learn of errors only through the rethrown exception.
        Return True
    End Function
End Class
