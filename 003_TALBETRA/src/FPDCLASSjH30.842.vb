' Exports rows of the JISY0823公 table as comma-separated lines appended to a text file encoded
' with code page 932 (Shift_JIS), one function per column group. The six functions share one shape
' and differ only in the selected columns and the two-digit code placed in each line's key (14
' through 19). Each function builds a query filtered by NENDO, TCD and HCD 999, opens the file in
' append mode, reads the rows through dbj.ExecuteSql2 and writes one line per row through CNM_CUT.
' OUTCNT is reset on every call and then added into JISCNT, so calling several functions against
' one path builds a single file, with JISCNT holding the running line count.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the J0131–J0139 group, keyed with code 14. It returns True once the rows are written;
    ''' on any failure inside the Try it throws rather than returning False.
    ''' </summary>
    Public Function J07035公FD14(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim odrJ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL_ANY As String = ""
        Dim outstr As String = ""
        Dim pOutF As Boolean = False

        ' The aliases (tb1_…) are the names the reader is indexed by below, so renaming a column
        ' here means changing the matching odrJ(...) lookup as well.
        SQL_ANY = "select "
        SQL_ANY = SQL_ANY & " tb1.NENDO As tb1_NENDO"
        SQL_ANY = SQL_ANY & ",tb1.TCD As tb1_TCD"
        SQL_ANY = SQL_ANY & ",tb1.J0131 As tb1_J0131"
        SQL_ANY = SQL_ANY & ",tb1.J0132 As tb1_J0132"
        SQL_ANY = SQL_ANY & ",tb1.J0133 As tb1_J0133"
        SQL_ANY = SQL_ANY & ",tb1.J0135 As tb1_J0135"
        SQL_ANY = SQL_ANY & ",tb1.J0136 As tb1_J0136"
        SQL_ANY = SQL_ANY & ",tb1.J0137 As tb1_J0137"
        SQL_ANY = SQL_ANY & ",tb1.J0138 As tb1_J0138"
        SQL_ANY = SQL_ANY & ",tb1.J0139 As tb1_J0139"
        SQL_ANY = SQL_ANY & " from JISY0823公 As tb1 "
        ' NENDO is embedded as a quoted literal with single quotes doubled. TCD goes through Val,
        ' so "13" becomes 13, "13abc" also becomes 13, and a non-numeric string becomes 0, which
        ' then matches TCD=0.
        SQL_ANY = SQL_ANY & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
                      & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                      & " and   tb1.HCD=999 "

        ' The result starts as False, but every path either reaches the final True assignment or
        ' leaves by throwing.
        J07035公FD14 = False
        ' Code page 932 is Shift_JIS, so every line the functions write to this path uses that
        ' encoding.
        Dim ENC0 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode creates the file if it is missing and otherwise adds to its end. The writer
        ' is opened before the Try, so a failure here propagates unwrapped and skips the Finally
        ' cleanup.
        Dim fileO As New System.IO.StreamWriter(pPATH, True, ENC0)
        ' pOutF records that the writer is still open; the Finally uses it to close the writer
        ' only if the normal Close below was not reached.
        pOutF = True
        Dim pOutF2 As Boolean = True
        Try

            ' OUTCNT is shared class state that counts lines for this call only, so it must be
            ' reset before the loop.
            OUTCNT = 0

            odrJ = dbj.ExecuteSql2(SQL_ANY)
            ' An empty result writes nothing, but the file has already been created or opened, so
            ' it still exists afterwards.
            If odrJ.HasRows Then
                While odrJ.Read

                    '年度
                    Dim dt1 As Date = odrJ("tb1_NENDO")
                    ' NENDO is parsed from its string form and only the four-digit year is kept. A
                    ' value whose text does not parse as a date throws here, and the Catch below
                    ' wraps the error.
                    Dim s_nendo As String = Date.Parse(odrJ("tb1_NENDO")).ToString("yyyy")
                    '都道府県番号
                    Dim s_todouhuken As String = Val(odrJ("tb1_TCD")).ToString("00")
                    Dim s_siyoukubun As String = "9"
                    Dim s_hyoushikubun As String = "14"

                    ' outstr is reused across rows, so it is cleared before each line is built.
                    outstr = ""

                    ' The key has no separators. For example, year 2023 and TCD 1 give "2023" &
                    ' "01" & "9" & "14" = "202301914", followed by the comma-separated values.
                    outstr = outstr & s_nendo & s_todouhuken & s_siyoukubun & s_hyoushikubun


                    ' Each value goes through Val, so numeric text is written as a plain number
                    ' ("0012" gives 12) and empty or non-numeric text is written as 0. Continuing
                    ' the example, J0131 = 5 makes the line start "202301914,5".
                    outstr = outstr & "," & Val(odrJ("tb1_J0131"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0132"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0133"))

                    outstr = outstr & "," & Val(odrJ("tb1_J0135"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0136"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0137"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0138"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0139"))

                    ' The whole line passes through CNM_CUT before it is written. The line is
                    ' counted only after WriteLine returns, so a failed write is not counted.
                    fileO.WriteLine(CNM_CUT(outstr))

                    OUTCNT = OUTCNT + 1

                End While
            End If

            ' Closing inside the Try flushes the buffered output. Clearing pOutF afterwards stops
            ' the Finally from closing the writer a second time.
            fileO.Close()
            pOutF = False

        Catch ex As Exception

            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception so its stack trace survives.
            Throw New Exception("J07035公FD14 " & ex.Message, ex)

        Finally
            ' This close runs only when the Try ended early, which releases the file handle before
            ' the error reaches the caller.
            If pOutF = True Then fileO.Close()
            ' pOutF2 is set to True when the writer is opened and is not changed afterwards, so
            ' this function takes the Else branch and adds its count to JISCNT, even when the
            ' count is 0.
            If pOutF2 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT keeps accumulating across calls, so its total is the number of lines
                ' written by every function run since the caller last set it.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, whether the loop finished or threw.
            If odrJ IsNot Nothing Then odrJ.Dispose()
        End Try

        J07035公FD14 = True
    End Function
    ''' <summary>
    ''' Same flow as the code-14 export, but it selects the J0141–J0149 group and keys each line
    ''' with code 15.
    ''' </summary>
    Public Function J07035公FD15(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim odrJ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL_ANY As String = ""
        Dim outstr As String = ""
        Dim pOutF As Boolean = False

        SQL_ANY = "select "
        SQL_ANY = SQL_ANY & " tb1.NENDO As tb1_NENDO"
        SQL_ANY = SQL_ANY & ",tb1.TCD As tb1_TCD"
        SQL_ANY = SQL_ANY & ",tb1.J0141 As tb1_J0141"
        SQL_ANY = SQL_ANY & ",tb1.J0142 As tb1_J0142"
        SQL_ANY = SQL_ANY & ",tb1.J0143 As tb1_J0143"
        SQL_ANY = SQL_ANY & ",tb1.J0145 As tb1_J0145"
        SQL_ANY = SQL_ANY & ",tb1.J0146 As tb1_J0146"
        SQL_ANY = SQL_ANY & ",tb1.J0147 As tb1_J0147"
        SQL_ANY = SQL_ANY & ",tb1.J0148 As tb1_J0148"
        SQL_ANY = SQL_ANY & ",tb1.J0149 As tb1_J0149"
        SQL_ANY = SQL_ANY & " from JISY0823公 As tb1 "
        SQL_ANY = SQL_ANY & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
                      & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                      & " and   tb1.HCD=999 "

        J07035公FD15 = False
        Dim ENC0 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fileO As New System.IO.StreamWriter(pPATH, True, ENC0)
        pOutF = True
        Dim pOutF2 As Boolean = True
        Try

            OUTCNT = 0

            odrJ = dbj.ExecuteSql2(SQL_ANY)
            If odrJ.HasRows Then
                While odrJ.Read

                    '年度
                    Dim dt1 As Date = odrJ("tb1_NENDO")
                    Dim s_nendo As String = Date.Parse(odrJ("tb1_NENDO")).ToString("yyyy")
                    '都道府県番号
                    Dim s_todouhuken As String = Val(odrJ("tb1_TCD")).ToString("00")
                    Dim s_siyoukubun As String = "9"
                    ' This code is the only part of the key that tells this group's lines apart
                    ' from the other groups' lines in the shared file. With year 2023 and TCD 1
                    ' the key is "202301915".
                    Dim s_hyoushikubun As String = "15"

                    outstr = ""

                    outstr = outstr & s_nendo & s_todouhuken & s_siyoukubun & s_hyoushikubun


                    outstr = outstr & "," & Val(odrJ("tb1_J0141"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0142"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0143"))

                    outstr = outstr & "," & Val(odrJ("tb1_J0145"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0146"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0147"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0148"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0149"))

                    ' The line carries eight values after the key, in the order they are selected
                    ' above.
                    fileO.WriteLine(CNM_CUT(outstr))

                    OUTCNT = OUTCNT + 1

                End While
            End If

            fileO.Close()
            pOutF = False

        Catch ex As Exception

            Throw New Exception("J07035公FD15 " & ex.Message, ex)

        Finally
            ' If the loop threw, the writer is closed here, and any lines already written are kept
            ' in the file because nothing deletes it on this path.
            If pOutF = True Then fileO.Close()
            If pOutF2 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If odrJ IsNot Nothing Then odrJ.Dispose()
        End Try

        J07035公FD15 = True
    End Function
    ''' <summary>
    ''' Same flow, but with only two value columns (J0151 and J0152) and code 16, so each line has a
    ''' key plus two values.
    ''' </summary>
    Public Function J07035公FD16(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim odrJ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL_ANY As String = ""
        Dim outstr As String = ""
        Dim pOutF As Boolean = False

        SQL_ANY = "select "
        SQL_ANY = SQL_ANY & " tb1.NENDO As tb1_NENDO"
        SQL_ANY = SQL_ANY & ",tb1.TCD As tb1_TCD"
        SQL_ANY = SQL_ANY & ",tb1.J0151 As tb1_J0151"
        SQL_ANY = SQL_ANY & ",tb1.J0152 As tb1_J0152"
        SQL_ANY = SQL_ANY & " from JISY0823公 As tb1 "
        SQL_ANY = SQL_ANY & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
                      & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                      & " and   tb1.HCD=999 "

        J07035公FD16 = False
        Dim ENC0 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fileO As New System.IO.StreamWriter(pPATH, True, ENC0)
        pOutF = True
        Dim pOutF2 As Boolean = True
        Try

            OUTCNT = 0

            odrJ = dbj.ExecuteSql2(SQL_ANY)
            If odrJ.HasRows Then
                While odrJ.Read

                    '年度
                    Dim dt1 As Date = odrJ("tb1_NENDO")
                    Dim s_nendo As String = Date.Parse(odrJ("tb1_NENDO")).ToString("yyyy")
                    '都道府県番号
                    Dim s_todouhuken As String = Val(odrJ("tb1_TCD")).ToString("00")
                    Dim s_siyoukubun As String = "9"
                    ' With year 2023 and TCD 1, a row holding 5 and empty text produces
                    ' "202301916,5,0".
                    Dim s_hyoushikubun As String = "16"

                    outstr = ""

                    outstr = outstr & s_nendo & s_todouhuken & s_siyoukubun & s_hyoushikubun


                    outstr = outstr & "," & Val(odrJ("tb1_J0151"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0152"))

                    fileO.WriteLine(CNM_CUT(outstr))

                    OUTCNT = OUTCNT + 1

                End While
            End If

            fileO.Close()
            pOutF = False

        Catch ex As Exception

            Throw New Exception("J07035公FD16 " & ex.Message, ex)

        Finally
            If pOutF = True Then fileO.Close()
            ' As in the other functions, pOutF2 is still True here, so the line count goes into
            ' JISCNT and the file is left in place.
            If pOutF2 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If odrJ IsNot Nothing Then odrJ.Dispose()
        End Try

        J07035公FD16 = True
    End Function
    ''' <summary>
    ''' Same flow as the eight-column exports, over J0161–J0169 with code 17.
    ''' </summary>
    Public Function J07035公FD17(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim odrJ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL_ANY As String = ""
        Dim outstr As String = ""
        Dim pOutF As Boolean = False

        SQL_ANY = "select "
        SQL_ANY = SQL_ANY & " tb1.NENDO As tb1_NENDO"
        SQL_ANY = SQL_ANY & ",tb1.TCD As tb1_TCD"
        SQL_ANY = SQL_ANY & ",tb1.J0161 As tb1_J0161"
        SQL_ANY = SQL_ANY & ",tb1.J0162 As tb1_J0162"
        SQL_ANY = SQL_ANY & ",tb1.J0163 As tb1_J0163"
        SQL_ANY = SQL_ANY & ",tb1.J0165 As tb1_J0165"
        SQL_ANY = SQL_ANY & ",tb1.J0166 As tb1_J0166"
        SQL_ANY = SQL_ANY & ",tb1.J0167 As tb1_J0167"
        SQL_ANY = SQL_ANY & ",tb1.J0168 As tb1_J0168"
        SQL_ANY = SQL_ANY & ",tb1.J0169 As tb1_J0169"
        SQL_ANY = SQL_ANY & " from JISY0823公 As tb1 "
        SQL_ANY = SQL_ANY & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
                      & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                      & " and   tb1.HCD=999 "

        J07035公FD17 = False
        Dim ENC0 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fileO As New System.IO.StreamWriter(pPATH, True, ENC0)
        pOutF = True
        Dim pOutF2 As Boolean = True
        Try

            OUTCNT = 0

            odrJ = dbj.ExecuteSql2(SQL_ANY)
            If odrJ.HasRows Then
                While odrJ.Read

                    '年度
                    Dim dt1 As Date = odrJ("tb1_NENDO")
                    Dim s_nendo As String = Date.Parse(odrJ("tb1_NENDO")).ToString("yyyy")
                    '都道府県番号
                    Dim s_todouhuken As String = Val(odrJ("tb1_TCD")).ToString("00")
                    Dim s_siyoukubun As String = "9"
                    ' Two-digit code 17. The key length is fixed at nine characters while the year
                    ' has four digits and TCD stays within 0–99.
                    Dim s_hyoushikubun As String = "17"

                    outstr = ""

                    outstr = outstr & s_nendo & s_todouhuken & s_siyoukubun & s_hyoushikubun


                    outstr = outstr & "," & Val(odrJ("tb1_J0161"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0162"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0163"))

                    outstr = outstr & "," & Val(odrJ("tb1_J0165"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0166"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0167"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0168"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0169"))

                    ' Lines from this call follow the lines written by earlier calls that used the
                    ' same path, because the writer appends.
                    fileO.WriteLine(CNM_CUT(outstr))

                    OUTCNT = OUTCNT + 1

                End While
            End If

            fileO.Close()
            pOutF = False

        Catch ex As Exception

            Throw New Exception("J07035公FD17 " & ex.Message, ex)

        Finally
            If pOutF = True Then fileO.Close()
            If pOutF2 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If odrJ IsNot Nothing Then odrJ.Dispose()
        End Try

        J07035公FD17 = True
    End Function
    ''' <summary>
    ''' Same flow over J0171–J0179 with code 18, writing eight values per row.
    ''' </summary>
    Public Function J07035公FD18(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim odrJ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL_ANY As String = ""
        Dim outstr As String = ""
        Dim pOutF As Boolean = False

        SQL_ANY = "select "
        SQL_ANY = SQL_ANY & " tb1.NENDO As tb1_NENDO"
        SQL_ANY = SQL_ANY & ",tb1.TCD As tb1_TCD"
        SQL_ANY = SQL_ANY & ",tb1.J0171 As tb1_J0171"
        SQL_ANY = SQL_ANY & ",tb1.J0172 As tb1_J0172"
        SQL_ANY = SQL_ANY & ",tb1.J0173 As tb1_J0173"
        SQL_ANY = SQL_ANY & ",tb1.J0175 As tb1_J0175"
        SQL_ANY = SQL_ANY & ",tb1.J0176 As tb1_J0176"
        SQL_ANY = SQL_ANY & ",tb1.J0177 As tb1_J0177"
        SQL_ANY = SQL_ANY & ",tb1.J0178 As tb1_J0178"
        SQL_ANY = SQL_ANY & ",tb1.J0179 As tb1_J0179"
        SQL_ANY = SQL_ANY & " from JISY0823公 As tb1 "
        SQL_ANY = SQL_ANY & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
                      & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                      & " and   tb1.HCD=999 "

        J07035公FD18 = False
        Dim ENC0 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fileO As New System.IO.StreamWriter(pPATH, True, ENC0)
        pOutF = True
        Dim pOutF2 As Boolean = True
        Try

            OUTCNT = 0

            odrJ = dbj.ExecuteSql2(SQL_ANY)
            If odrJ.HasRows Then
                While odrJ.Read

                    '年度
                    Dim dt1 As Date = odrJ("tb1_NENDO")
                    Dim s_nendo As String = Date.Parse(odrJ("tb1_NENDO")).ToString("yyyy")
                    '都道府県番号
                    Dim s_todouhuken As String = Val(odrJ("tb1_TCD")).ToString("00")
                    Dim s_siyoukubun As String = "9"
                    ' Two-digit code 18 closes the nine-character key, for example "202301918" for
                    ' year 2023 and TCD 1.
                    Dim s_hyoushikubun As String = "18"

                    outstr = ""

                    outstr = outstr & s_nendo & s_todouhuken & s_siyoukubun & s_hyoushikubun


                    outstr = outstr & "," & Val(odrJ("tb1_J0171"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0172"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0173"))

                    outstr = outstr & "," & Val(odrJ("tb1_J0175"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0176"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0177"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0178"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0179"))

                    fileO.WriteLine(CNM_CUT(outstr))

                    OUTCNT = OUTCNT + 1

                End While
            End If

            fileO.Close()
            pOutF = False

        Catch ex As Exception

            ' The wrapped message starts with this function's name, which shows which group failed
            ' when several run against one file.
            Throw New Exception("J07035公FD18 " & ex.Message, ex)

        Finally
            If pOutF = True Then fileO.Close()
            If pOutF2 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If odrJ IsNot Nothing Then odrJ.Dispose()
        End Try

        J07035公FD18 = True
    End Function
    ''' <summary>
    ''' Same flow as the code-16 export, with the two columns J0181 and J0182 and code 19.
    ''' </summary>
    Public Function J07035公FD19(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim odrJ As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL_ANY As String = ""
        Dim outstr As String = ""
        Dim pOutF As Boolean = False

        SQL_ANY = "select "
        SQL_ANY = SQL_ANY & " tb1.NENDO As tb1_NENDO"
        SQL_ANY = SQL_ANY & ",tb1.TCD As tb1_TCD"
        SQL_ANY = SQL_ANY & ",tb1.J0181 As tb1_J0181"
        SQL_ANY = SQL_ANY & ",tb1.J0182 As tb1_J0182"
        SQL_ANY = SQL_ANY & " from JISY0823公 As tb1 "
        SQL_ANY = SQL_ANY & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  " _
                      & " and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
                      & " and   tb1.HCD=999 "

        J07035公FD19 = False
        Dim ENC0 As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fileO As New System.IO.StreamWriter(pPATH, True, ENC0)
        pOutF = True
        Dim pOutF2 As Boolean = True
        Try

            OUTCNT = 0

            odrJ = dbj.ExecuteSql2(SQL_ANY)
            If odrJ.HasRows Then
                While odrJ.Read

                    '年度
                    Dim dt1 As Date = odrJ("tb1_NENDO")
                    Dim s_nendo As String = Date.Parse(odrJ("tb1_NENDO")).ToString("yyyy")
                    '都道府県番号
                    Dim s_todouhuken As String = Val(odrJ("tb1_TCD")).ToString("00")
                    Dim s_siyoukubun As String = "9"
                    ' Two-digit code 19 goes into the key.
                    Dim s_hyoushikubun As String = "19"

                    outstr = ""

                    outstr = outstr & s_nendo & s_todouhuken & s_siyoukubun & s_hyoushikubun


                    ' Val applies here too, so a non-numeric cell is written as 0 instead of
                    ' stopping the export.
                    outstr = outstr & "," & Val(odrJ("tb1_J0181"))
                    outstr = outstr & "," & Val(odrJ("tb1_J0182"))

                    fileO.WriteLine(CNM_CUT(outstr))

                    OUTCNT = OUTCNT + 1

                End While
            End If

            fileO.Close()
            pOutF = False

        Catch ex As Exception

            Throw New Exception("J07035公FD19 " & ex.Message, ex)

        Finally
            If pOutF = True Then fileO.Close()
            If pOutF2 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If odrJ IsNot Nothing Then odrJ.Dispose()
        End Try

        ' Reaching this line means every row was read, written, counted and the file closed.
        J07035公FD19 = True
    End Function

End Class
