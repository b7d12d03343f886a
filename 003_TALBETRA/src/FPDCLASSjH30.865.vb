' Exports statistics from database tables into Shift JIS comma-separated text files, one line per
' row found for the given fiscal year (NENDO) and prefecture code (TCD). Each method builds its
' own query, opens a StreamWriter on pPATH, reads rows through dbj.ExecuteSql2, builds a line that
' starts with a numeric key, writes it through CNM_CUT and counts it in OUTCNT. OUTCNT is reset on
' each call, while JISCNT is never reset here and collects a running total across calls. J10公FD05,
' J10公FD06 and JB40FD02 append to pPATH, while JB40FD01 and JB41FD01 overwrite it and delete it
' again when no row was written.
Partial Public Class FPDCLASSjH30


    '-----------------------------------------------------------------------------------------------------------------------------------------
    '　　（事業年度報告書－厚年第09号様式記入票)
    '公化D   D05
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Function J10公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes the J0091 to J0132 figures of the HCD=999 rows, each line keyed by year,
        ' prefecture and the fixed code "9" plus "05". The J10 queries have no ORDER BY, so lines
        ' follow whatever order the database returns.
        Dim tMyDataReader2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim cSQL2 As String = ""
        Dim cOUT As String = ""
        Dim fileOpen As Boolean = False
        Dim fRecord As Boolean = False

        'SQL生成 
        cSQL2 = "select "
        cSQL2 = cSQL2 & " tb1.NENDO As tb1_NENDO"
        cSQL2 = cSQL2 & ",tb1.TCD As tb1_TCD"
        cSQL2 = cSQL2 & ",tb1.J0091 As tb1_J0091"
        cSQL2 = cSQL2 & ",tb1.J0092 As tb1_J0092"
        cSQL2 = cSQL2 & ",tb1.J0121 As tb1_J0121"
        cSQL2 = cSQL2 & ",tb1.J0122 As tb1_J0122"
        cSQL2 = cSQL2 & ",tb1.J0131 As tb1_J0131"
        cSQL2 = cSQL2 & ",tb1.J0132 As tb1_J0132"
        cSQL2 = cSQL2 & " from JISY11公 As tb1 "
        ' Single quotes in pﾈﾝﾄﾞ are doubled so the year stays one SQL string literal. The
        ' prefecture code goes through Val, so only its numeric value is inserted, for example
        ' "36abc" becomes 36.
        cSQL2 = cSQL2 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " & " and  " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and  " & " tb1.HCD=999 "

        ' The function is False only until it finishes. Any failure leaves as an exception rather
        ' than as a False result.
        J10公FD05 = False

        Dim enc2 As System.Text.Encoding
        enc2 = System.Text.Encoding.GetEncoding(932) 'Shift JIS
        ' True opens pPATH in append mode, so lines are added after whatever earlier calls wrote.
        ' Because the writer is created before the Try, a failure to open it is not wrapped with
        ' the function name and the Finally block does not run.
        Dim objFile2 As New System.IO.StreamWriter(pPATH, True, enc2)

        fileOpen = True
        ' fRecord is True, so the delete test in Finally can never pass. An empty result therefore
        ' keeps the file, and JISCNT gets 0 added.
        fRecord = True

        Try

            ' OUTCNT is reset here, so after the call it holds only the lines this call wrote.
            OUTCNT = 0

            tMyDataReader2 = dbj.ExecuteSql2(cSQL2)

            ' When there are no rows, the loop is skipped and the file is only opened and closed.
            If tMyDataReader2.HasRows Then

                Do Until tMyDataReader2.Read = False
                    Dim dNENDO As Date = CDate(tMyDataReader2("tb1_NENDO"))
                    ' The year is taken from NENDO as four digits. A NENDO that cannot be read as
                    ' a date throws, and the exception is rethrown below with the function name in
                    ' front.
                    Dim cNENDO As String = DateTime.Parse(tMyDataReader2("tb1_NENDO")).ToString("yyyy")
                    ' The prefecture code is padded to two digits, so 5 becomes "05".
                    Dim cTCD As String = Val(tMyDataReader2("tb1_TCD")).ToString("00")

                    '--------------------- 実施
                    Dim cUPDDIVHYOJI As String = "9"
                    Dim cUPDDIV As String = "05"
                    cOUT = ""
                    ' The key has nine characters. Year 2017, TCD 36 and "9" plus "05" give
                    ' "201736905".
                    cOUT = cOUT & cNENDO & cTCD & cUPDDIVHYOJI & cUPDDIV
                    ' Val turns each stored value into a number, so text that does not start with
                    ' digits is written as 0.
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_J0091"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_J0092"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_J0121"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_J0122"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_J0131"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_J0132"))

                    objFile2.WriteLine(CNM_CUT(cOUT)) '文字数カット、文字の無効化
                    OUTCNT += 1
                Loop

            End If

            ' The writer is closed inside the Try and the flag cleared, so Finally does not close
            ' it a second time on success.
            objFile2.Close()
            fileOpen = False

        Catch ex As System.Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name.
            Throw New Exception("J10公FD05 " & ex.Message, ex)

        Finally
            ' When the loop fails, the writer is still open at this point. Closing it here keeps
            ' the lines already written in the file.
            If fileOpen = True Then
                objFile2.Close()
            End If

            ' The file is deleted only when nothing was written and it exists. Otherwise this
            ' call's count is added to JISCNT, including a partial count after a failure.
            If fRecord = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            ' The reader is disposed whether the method succeeded or failed, but only if the query
            ' returned one.
            If tMyDataReader2 IsNot Nothing Then tMyDataReader2.Dispose()

        End Try

        J10公FD05 = True
    End Function
    '-----------------------------------------------------------------------------------------------------------------------------------------
    '　　（事業年度報告書－厚年第09号様式記入票)
    '公化D   D06
    '-----------------------------------------------------------------------------------------------------------------------------------------
    Function J10公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Works the same way as J10公FD05, but writes only J0301 and J0302, and the key ends in
        ' "06" instead of "05".
        Dim tMyDataReader2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim cSQL2 As String = ""
        Dim cOUT As String = ""
        Dim fileOpen As Boolean = False
        Dim fRecord As Boolean = False

        'SQL生成 
        cSQL2 = "select "
        cSQL2 = cSQL2 & " tb1.NENDO As tb1_NENDO"
        cSQL2 = cSQL2 & ",tb1.TCD As tb1_TCD"
        cSQL2 = cSQL2 & ",tb1.J0301 As tb1_J0301"
        cSQL2 = cSQL2 & ",tb1.J0302 As tb1_J0302"
        cSQL2 = cSQL2 & " from JISY11公 As tb1 "
        ' Uses the same filter as J10公FD05: the quoted year, the numeric prefecture code and the
        ' fixed HCD=999.
        cSQL2 = cSQL2 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " & " and  " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and  " & " tb1.HCD=999 "


        J10公FD06 = False

        Dim enc2 As System.Text.Encoding
        enc2 = System.Text.Encoding.GetEncoding(932) 'Shift JIS
        ' This method also appends, so it adds to the file rather than replacing it.
        Dim objFile2 As New System.IO.StreamWriter(pPATH, True, enc2)

        fileOpen = True
        fRecord = True

        Try

            OUTCNT = 0

            tMyDataReader2 = dbj.ExecuteSql2(cSQL2)

            If tMyDataReader2.HasRows Then

                Do Until tMyDataReader2.Read = False
                    Dim dNENDO As Date = CDate(tMyDataReader2("tb1_NENDO"))
                    Dim cNENDO As String = DateTime.Parse(tMyDataReader2("tb1_NENDO")).ToString("yyyy")
                    Dim cTCD As String = Val(tMyDataReader2("tb1_TCD")).ToString("00")

                    '--------------------- 実施
                    Dim cUPDDIVHYOJI As String = "9"
                    Dim cUPDDIV As String = "06"
                    cOUT = ""
                    ' Year 2017 and TCD 36 give the key "201736906".
                    cOUT = cOUT & cNENDO & cTCD & cUPDDIVHYOJI & cUPDDIV
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_J0301"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_J0302"))

                    objFile2.WriteLine(CNM_CUT(cOUT)) '文字数カット、文字の無効化
                    OUTCNT += 1
                Loop

            End If

            objFile2.Close()
            fileOpen = False

        Catch ex As System.Exception
            Throw New Exception("J10公FD06 " & ex.Message, ex)

        Finally
            If fileOpen = True Then
                objFile2.Close()
            End If

            ' fRecord was set True above, so this delete branch never runs here.
            If fRecord = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If tMyDataReader2 IsNot Nothing Then tMyDataReader2.Dispose()

        End Try

        J10公FD06 = True
    End Function
    '--------------------------------------------------------------------------------------------------------------------------------------
    '      老齢年金・脱退一時金統計17 (JB40)
    '      FD01      
    '               NENDO = pﾈﾝﾄﾞ  
    '               And   TCD = pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 
    '               And   HCD Between gSHCD And gEHCD
    '--------------------------------------------------------------------------------------------------------------------------------------
    Public Function JB40FD01(ByVal gDIV As Integer, ByVal gSHCD As Integer, ByVal gEHCD As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Writes one line per insurer row of JB04001 in an HCD range. Each line holds a key, the
        ' insurer name from 保険者マスタ and the JB0012 to JB0021 figures, without JB0014.
        Dim tMyDataReader2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim cSQL2 As String = ""
        Dim cOUT As String = ""

        Dim fileOpen As Boolean = False
        Dim fRecord As Boolean = False

        'SQL生成 
        cSQL2 = "select "
        cSQL2 = cSQL2 & " tb1.NENDO As tb1_NENDO"
        cSQL2 = cSQL2 & ",tb1.TCD As tb1_TCD"
        cSQL2 = cSQL2 & ",tb1.HCD As tb1_HCD"
        cSQL2 = cSQL2 & ",tb1.TCD  As tb1_TCD "
        cSQL2 = cSQL2 & ",tb1.JB0012 As tb1_JB0012"
        cSQL2 = cSQL2 & ",tb1.JB0013 As tb1_JB0013"
        cSQL2 = cSQL2 & ",tb1.JB0015 As tb1_JB0015"
        cSQL2 = cSQL2 & ",tb1.JB0016 As tb1_JB0016"
        cSQL2 = cSQL2 & ",tb1.JB0017 As tb1_JB0017"
        cSQL2 = cSQL2 & ",tb1.JB0018 As tb1_JB0018"
        cSQL2 = cSQL2 & ",tb1.JB0019 As tb1_JB0019"
        cSQL2 = cSQL2 & ",tb1.JB0020 As tb1_JB0020"
        cSQL2 = cSQL2 & ",tb1.JB0021 As tb1_JB0021"
        cSQL2 = cSQL2 & " from JB04001 As tb1 "
        ' BETWEEN includes both ends, so gSHCD=1 and gEHCD=10 select codes 1 through 10. The
        ' bounds are written as quoted literals, and the rows are also filtered on gDIV.
        cSQL2 = cSQL2 & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " & " and  " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and  " & " tb1.DIV=" & gDIV & " and  tb1.HCD between '" & gSHCD & "' and '" & gEHCD & "' "
        ' Sorting by year, prefecture and HCD writes the lines in ascending insurer-code order.
        cSQL2 = cSQL2 & " ORDER BY NENDO ASC , TCD ASC , HCD ASC "


        JB40FD01 = False

        Dim enc2 As System.Text.Encoding
        enc2 = System.Text.Encoding.GetEncoding(932) 'Shift JIS
        ' False truncates or creates pPATH, so this method starts the file afresh. fRecord stays
        ' False, which lets Finally delete an empty file.
        Dim objFile2 As New System.IO.StreamWriter(pPATH, False, enc2)

        fileOpen = True

        Try

            OUTCNT = 0

            tMyDataReader2 = dbj.ExecuteSql2(cSQL2)

            If tMyDataReader2.HasRows Then

                Do Until tMyDataReader2.Read = False
                    Dim dNENDO As Date = CDate(tMyDataReader2("tb1_NENDO"))
                    Dim cNENDO As String = DateTime.Parse(tMyDataReader2("tb1_NENDO")).ToString("yyyy")
                    Dim cTCD As String = Val(tMyDataReader2("tb1_TCD")).ToString("00")
                    ' 保険者マスタ is looked up for an OLDHCD that matches this row's HCD and TCD.
                    Dim WHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & tMyDataReader2("tb1_HCD") & " and TCD=" & tMyDataReader2("tb1_TCD"))
                    ' An OLDHCD of "0" counts as absent, the same as an empty result.
                    If WHCD = "0" Then WHCD = ""
                    ' The old code is preferred when present; otherwise the row's own HCD is used.
                    Dim cHCD2 As String = If(WHCD <> "", WHCD, tMyDataReader2("tb1_HCD"))

                    '--------------------- 実施
                    cOUT = ""
                    ' The key is year, then two-digit TCD, then three-digit insurer code. Year
                    ' 2017, TCD 36 and OLDHCD "12" give "201736012"; with no OLDHCD and HCD 5 it
                    ' is "201736005".
                    cOUT = cOUT & DateTime.Parse(tMyDataReader2("tb1_NENDO")).ToString("yyyy") & Val(tMyDataReader2("tb1_TCD")).ToString("00") & Val(cHCD2).ToString("000")
                    ' The name is looked up by the current HCD, not by the old code chosen above,
                    ' and is wrapped in double quotes.
                    cOUT = cOUT & ",""" & Refer("保険者マスタ", "HNM", "TCD=" & tMyDataReader2("tb1_TCD") & " AND " & "HCD" & "=" & tMyDataReader2("tb1_HCD")) & """"
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0012"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0013"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0015"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0016"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0017"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0018"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0019"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0020"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0021"))


                    objFile2.WriteLine(CNM_CUT(cOUT)) '文字数カット、文字の無効化
                    OUTCNT += 1
                Loop

            End If

            objFile2.Close()
            fileOpen = False

        Catch ex As System.Exception
            Throw New Exception("JB40FD01 " & ex.Message, ex)

        Finally
            If fileOpen = True Then
                objFile2.Close()
            End If

            ' With no rows, OUTCNT stays 0 and the file opened above exists, so it is removed and
            ' JISCNT is unchanged.
            If fRecord = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If tMyDataReader2 IsNot Nothing Then tMyDataReader2.Dispose()

        End Try

        JB40FD01 = True
    End Function
    '--------------------------------------------------------------------------------------------------------------------------------------
    '      老齢年金・脱退一時金統計17 (JB40)
    '      FD02      
    '               NENDO = pﾈﾝﾄﾞ  
    '               And   TCD = pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 
    '               And   HCD = gNO"（徳島県保険番号枝番） "　
    '--------------------------------------------------------------------------------------------------------------------------------------
    Public Function JB40FD02(ByVal gDIV As Integer, ByVal gNO As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reads one numbered group of columns from JB04002, selected by gNO, and appends one line
        ' per row. Each line holds the key, the 件数 value and the figures for that group.
        Dim tMyDataReader2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim cSQL2 As String = ""
        Dim cOUT As String = ""

        Dim fileOpen As Boolean = False
        Dim fRecord As Boolean = False

        'SQL生成 
        cSQL2 = "select "
        cSQL2 = cSQL2 & " tb1.NENDO As tb1_NENDO"
        cSQL2 = cSQL2 & ",tb1.TCD As tb1_TCD"
        ' gNO is formatted as two digits and added to every column and alias name, so gNO=3 reads
        ' HCD03, 件数03, JB001203 and so on.
        cSQL2 = cSQL2 & ",tb1.HCD" & gNO.ToString("00") & " As tb1_HCD" & gNO.ToString("00") & ""
        cSQL2 = cSQL2 & ",tb1.件数" & gNO.ToString("00") & " As tb1_件数" & gNO.ToString("00") & ""
        cSQL2 = cSQL2 & ",tb1.JB0012" & gNO.ToString("00") & " As tb1_JB0012" & gNO.ToString("00") & ""
        cSQL2 = cSQL2 & ",tb1.JB0013" & gNO.ToString("00") & " As tb1_JB0013" & gNO.ToString("00") & ""
        cSQL2 = cSQL2 & ",tb1.JB0015" & gNO.ToString("00") & " As tb1_JB0015" & gNO.ToString("00") & ""
        cSQL2 = cSQL2 & ",tb1.JB0016" & gNO.ToString("00") & " As tb1_JB0016" & gNO.ToString("00") & ""
        cSQL2 = cSQL2 & ",tb1.JB0017" & gNO.ToString("00") & " As tb1_JB0017" & gNO.ToString("00") & ""
        cSQL2 = cSQL2 & ",tb1.JB0018" & gNO.ToString("00") & " As tb1_JB0018" & gNO.ToString("00") & ""
        cSQL2 = cSQL2 & ",tb1.JB0019" & gNO.ToString("00") & " As tb1_JB0019" & gNO.ToString("00") & ""
        cSQL2 = cSQL2 & ",tb1.JB0020" & gNO.ToString("00") & " As tb1_JB0020" & gNO.ToString("00") & ""
        cSQL2 = cSQL2 & ",tb1.JB0021" & gNO.ToString("00") & " As tb1_JB0021" & gNO.ToString("00") & ""
        cSQL2 = cSQL2 & " from JB04002 As tb1 "
        ' A row qualifies when any of DIV01, DIV02 or DIV03 equals gDIV, whichever column group
        ' gNO picks.
        cSQL2 = cSQL2 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " & " and  " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and  " & " (tb1.DIV01=" & gDIV & " Or tb1.DIV02=" & gDIV & " Or tb1.DIV03=" & gDIV & ")"
        ' The sort uses the HCD column of the chosen group.
        cSQL2 = cSQL2 & " ORDER BY NENDO ASC , TCD ASC , HCD" & gNO.ToString("00") & " ASC "

        JB40FD02 = False

        Dim enc2 As System.Text.Encoding
        enc2 = System.Text.Encoding.GetEncoding(932) 'Shift JIS
        ' This method appends, and fRecord is True, so an empty result leaves the file in place.
        Dim objFile2 As New System.IO.StreamWriter(pPATH, True, enc2)

        fileOpen = True
        fRecord = True

        Try

            OUTCNT = 0

            tMyDataReader2 = dbj.ExecuteSql2(cSQL2)

            If tMyDataReader2.HasRows Then

                Do Until tMyDataReader2.Read = False
                    Dim dNENDO As Date = CDate(tMyDataReader2("tb1_NENDO"))
                    Dim cNENDO As String = DateTime.Parse(tMyDataReader2("tb1_NENDO")).ToString("yyyy")
                    Dim cTCD As String = Val(tMyDataReader2("tb1_TCD")).ToString("00")
                    Dim cHCD As String = tMyDataReader2("tb1_HCD" & gNO.ToString("00"))

                    '--------------------- 実施
                    cOUT = ""
                    ' The key uses the group's HCD as stored, with no 保険者マスタ lookup. Year 2017,
                    ' TCD 36 and HCD03=5 give "201736005".
                    cOUT = cOUT & DateTime.Parse(tMyDataReader2("tb1_NENDO")).ToString("yyyy") & Val(tMyDataReader2("tb1_TCD")).ToString("00") & Val(tMyDataReader2("tb1_HCD" & gNO.ToString("00"))).ToString("000")

                    ' The 件数 column of the group comes right after the key, ahead of the JB
                    ' figures.
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_件数" & gNO.ToString("00")))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0012" & gNO.ToString("00")))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0013" & gNO.ToString("00")))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0015" & gNO.ToString("00")))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0016" & gNO.ToString("00")))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0017" & gNO.ToString("00")))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0018" & gNO.ToString("00")))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0019" & gNO.ToString("00")))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0020" & gNO.ToString("00")))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0021" & gNO.ToString("00")))

                    objFile2.WriteLine(CNM_CUT(cOUT)) '文字数カット、文字の無効化
                    OUTCNT += 1
                Loop

            End If

            objFile2.Close()
            fileOpen = False

        Catch ex As System.Exception
            Throw New Exception("JB40FD02 " & ex.Message, ex)

        Finally
            If fileOpen = True Then
                objFile2.Close()
            End If

            ' fRecord is True here, so this branch never deletes the file; only the count is
            ' added.
            If fRecord = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If tMyDataReader2 IsNot Nothing Then tMyDataReader2.Dispose()

        End Try

        JB40FD02 = True
    End Function
    '--------------------------------------------------------------------------------------------------------------------------------------
    '      老齢年金・脱退一時金統計17 (JB41)
    '      FD01      
    '               NENDO = pﾈﾝﾄﾞ  
    '               And   TCD = pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 
    '               And   HCD Between gSHCD And gEHCD
    '--------------------------------------------------------------------------------------------------------------------------------------
    Public Function JB41FD01(ByVal gDIV As Integer, ByVal gSHCD As Integer, ByVal gEHCD As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Does the same as JB40FD01 on JB04001, with the same filter, key and name lookup, but
        ' writes only JB0012, JB0013, JB0016 and JB0017.
        Dim tMyDataReader2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim cSQL2 As String = ""
        Dim cOUT As String = ""

        Dim fileOpen As Boolean = False
        Dim fRecord As Boolean = False

        'SQL生成 
        cSQL2 = "select "
        cSQL2 = cSQL2 & " tb1.NENDO As tb1_NENDO"
        cSQL2 = cSQL2 & ",tb1.TCD As tb1_TCD"
        cSQL2 = cSQL2 & ",tb1.HCD As tb1_HCD"
        cSQL2 = cSQL2 & ",tb1.TCD  As tb1_TCD "
        cSQL2 = cSQL2 & ",tb1.JB0012 As tb1_JB0012"
        cSQL2 = cSQL2 & ",tb1.JB0013 As tb1_JB0013"
        cSQL2 = cSQL2 & ",tb1.JB0016 As tb1_JB0016"
        cSQL2 = cSQL2 & ",tb1.JB0017 As tb1_JB0017"
        cSQL2 = cSQL2 & " from JB04001 As tb1 "
        ' The year, prefecture, gDIV and inclusive HCD range are applied exactly as in JB40FD01.
        cSQL2 = cSQL2 & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " & " and  " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and  " & " tb1.DIV=" & gDIV & " and  tb1.HCD between '" & gSHCD & "' and '" & gEHCD & "' "
        cSQL2 = cSQL2 & " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

        JB41FD01 = False

        Dim enc2 As System.Text.Encoding
        enc2 = System.Text.Encoding.GetEncoding(932) 'Shift JIS
        ' Like JB40FD01, this overwrites pPATH and leaves fRecord False, so an empty result
        ' deletes the file.
        Dim objFile2 As New System.IO.StreamWriter(pPATH, False, enc2)

        fileOpen = True

        Try

            OUTCNT = 0

            tMyDataReader2 = dbj.ExecuteSql2(cSQL2)

            If tMyDataReader2.HasRows Then

                Do Until tMyDataReader2.Read = False
                    Dim dNENDO As Date = CDate(tMyDataReader2("tb1_NENDO"))
                    Dim cNENDO As String = DateTime.Parse(tMyDataReader2("tb1_NENDO")).ToString("yyyy")
                    Dim cTCD As String = Val(tMyDataReader2("tb1_TCD")).ToString("00")
                    Dim WHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & tMyDataReader2("tb1_HCD") & " and TCD=" & tMyDataReader2("tb1_TCD"))
                    If WHCD = "0" Then WHCD = ""
                    ' A nonzero OLDHCD from 保険者マスタ replaces the row's HCD in the key; "0" or an
                    ' empty result falls back to the row's own HCD.
                    Dim cHCD2 As String = If(WHCD <> "", WHCD, tMyDataReader2("tb1_HCD"))

                    '--------------------- 実施
                    cOUT = ""
                    ' Year 2017, TCD 36 and HCD 7 with no old code give the key "201736007".
                    cOUT = cOUT & DateTime.Parse(tMyDataReader2("tb1_NENDO")).ToString("yyyy") & Val(tMyDataReader2("tb1_TCD")).ToString("00") & Val(cHCD2).ToString("000")
                    cOUT = cOUT & ",""" & Refer("保険者マスタ", "HNM", "TCD=" & tMyDataReader2("tb1_TCD") & " AND " & "HCD" & "=" & tMyDataReader2("tb1_HCD")) & """"
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0012"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0013"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0016"))
                    cOUT = cOUT & "," & Val(tMyDataReader2("tb1_JB0017"))


                    objFile2.WriteLine(CNM_CUT(cOUT)) '文字数カット、文字の無効化
                    OUTCNT += 1
                Loop

            End If

            objFile2.Close()
            fileOpen = False

        Catch ex As System.Exception
            Throw New Exception("JB41FD01 " & ex.Message, ex)

        Finally
            If fileOpen = True Then
                objFile2.Close()
            End If

            ' When the query fails before any line is written, the created file is also deleted
            ' here before the exception propagates.
            If fRecord = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If tMyDataReader2 IsNot Nothing Then tMyDataReader2.Dispose()

        End Try

        ' Reaching this line means the query, writing and cleanup all finished without throwing.
        JB41FD01 = True
    End Function
End Class
