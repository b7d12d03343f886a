' Exports yearly amounts from the JBNC2 and JBNG tables into a comma-separated text file encoded
' in code page 932 (Shift_JIS), with one routine per record type. Each routine filters by the year
' string and the numeric TCD, selects a fixed set of JB columns, and writes one line per row: a
' key followed by the column values converted with Val. The routines share the class members
' OUTCNT and JISCNT. OUTCNT is reset and counted within each call, and its final value is added to
' JISCNT. JBG公FD01 opens its file for overwrite while every other routine appends, so running it
' after another routine on the same path discards that routine's lines. Each routine either
' returns True or throws an exception whose message is prefixed with its own name.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


#Region "  JBC2FD12----------------------------------------------------"
    ''' <summary>
    ''' Writes the HCD 888 rows of JBNC2 for one year and TCD, appending to pPATH. It reads the
    ''' JB0031–JB0055 columns and uses key suffix 802.
    ''' </summary>
    Function JBC2FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim WK_Dr As OdbcDataReader = Nothing
        Dim s As String = ""
        Dim wrec As String = ""
        Dim SORG As Boolean = False
        Dim ADDFLG As Boolean = False

        ' Set to False here but replaced by True at the end, so a caller sees True or an exception
        ' and never False.
        JBC2FD12 = False

        s = "select "
        s = s & " tb1.NENDO As tb1_NENDO"
        s = s & ",tb1.TCD As tb1_TCD"
        s = s & ",tb1.JB0031 As tb1_JB0031"
        s = s & ",tb1.JB0032 As tb1_JB0032"
        s = s & ",tb1.JB0033 As tb1_JB0033"
        s = s & ",tb1.JB0034 As tb1_JB0034"
        s = s & ",tb1.JB0035 As tb1_JB0035"
        s = s & ",tb1.JB0041 As tb1_JB0041"
        s = s & ",tb1.JB0042 As tb1_JB0042"
        s = s & ",tb1.JB0043 As tb1_JB0043"
        s = s & ",tb1.JB0044 As tb1_JB0044"
        s = s & ",tb1.JB0045 As tb1_JB0045"
        s = s & ",tb1.JB0051 As tb1_JB0051"
        s = s & ",tb1.JB0052 As tb1_JB0052"
        s = s & ",tb1.JB0053 As tb1_JB0053"
        s = s & ",tb1.JB0054 As tb1_JB0054"
        s = s & ",tb1.JB0055 As tb1_JB0055"
        s = s & " from JBNC2 As tb1 "
        ' Single quotes in the year are doubled to fit the SQL string literal, so O'X becomes
        ' O''X. TCD goes through Val, so "13" gives 13, "13a" gives 13 and non-numeric text gives
        ' 0, which then matches TCD 0.
        s = s & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=" & "888" & " "


        Dim enc As System.Text.Encoding
        Dim writer As System.IO.StreamWriter
        ' Code page 932 is Shift_JIS, so every line is written in that encoding.
        enc = System.Text.Encoding.GetEncoding(932)

        ' Passing True appends to an existing file and creates it when absent, so lines from
        ' earlier routines on the same path are kept.
        writer = New System.IO.StreamWriter(pPATH, True, enc)


        ' SORG marks the writer as still open so Finally can close it after a failure. ADDFLG True
        ' marks append mode, which keeps Finally from deleting the file when no rows were written.
        SORG = True
        ADDFLG = True

        Try

            OUTCNT = 0
            ' OUTCNT is reset before the query so it counts only this call's lines. That keeps the
            ' amount later added to JISCNT correct.
            WK_Dr = dbj.ExecuteSql2(s)

            If WK_Dr.HasRows = True Then
                Do While WK_Dr.Read()

                    ' Each row becomes one line: the four-digit year of NENDO, then TCD formatted
                    ' "00" and then the suffix. TCD 7 gives "07" and TCD 123 stays "123", so the
                    ' key length varies. After the key come the fifteen amounts, separated by
                    ' commas.
                    Dim base_dd As Date = WK_Dr("tb1_NENDO")
                    '１２再配賦単価データ
                    '１項目レコード
                    wrec = ""

                    '得意先
                    wrec = wrec & DateTime.Parse(WK_Dr("tb1_NENDO")).ToString("yyyy") & Val(WK_Dr("tb1_TCD")).ToString("00") & "802"

                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0031"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0032"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0033"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0034"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0035"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0041"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0042"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0043"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0044"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0045"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0051"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0052"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0053"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0054"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0055"))


                    ' Each line is passed through CNM_CUT before writing, and OUTCNT is advanced
                    ' only after the write returns.
                    writer.WriteLine(CNM_CUT(wrec))
                    OUTCNT += 1
                Loop
            End If


            ' Closing here flushes the buffered lines. Clearing SORG then stops Finally from
            ' closing the writer a second time.
            writer.Close()
            SORG = False

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message gains this
            ' routine's name so the caller can tell which export failed.
            Throw New Exception("JBC2FD12 " & ex.Message, ex)
        Finally
            ' Reached with SORG still True only when an exception left the writer open, so the
            ' file handle is released on failure as well.
            If SORG = True Then
                writer.Close()
            End If
            ' The empty file is deleted only in overwrite mode (ADDFLG False) with no lines
            ' written. Otherwise OUTCNT is added to JISCNT, and after a mid-loop failure that
            ' means the lines written so far are still counted.
            If ADDFLG = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader stays Nothing if the query itself threw, so it is disposed only when it
            ' was obtained.
            If WK_Dr IsNot Nothing Then
                WK_Dr.Dispose()
            End If
        End Try


        JBC2FD12 = True

    End Function
#End Region

#Region "  JBC2FD21----------------------------------------------------"
    ''' <summary>
    ''' Appends the HCD 000 rows of JBNC2 using the JB0011–JB0025 columns, ten amounts per line,
    ''' with key suffix 001.
    ''' </summary>
    Function JBC2FD21(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim WK_Dr As OdbcDataReader = Nothing
        Dim s As String = ""
        Dim wrec As String = ""
        Dim SORG As Boolean = False
        Dim ADDFLG As Boolean = False

        JBC2FD21 = False

        s = "select "
        s = s & " tb1.NENDO As tb1_NENDO"
        s = s & ",tb1.TCD As tb1_TCD"
        s = s & ",tb1.JB0011 As tb1_JB0011"
        s = s & ",tb1.JB0012 As tb1_JB0012"
        s = s & ",tb1.JB0013 As tb1_JB0013"
        s = s & ",tb1.JB0014 As tb1_JB0014"
        s = s & ",tb1.JB0015 As tb1_JB0015"
        s = s & ",tb1.JB0021 As tb1_JB0021"
        s = s & ",tb1.JB0022 As tb1_JB0022"
        s = s & ",tb1.JB0023 As tb1_JB0023"
        s = s & ",tb1.JB0024 As tb1_JB0024"
        s = s & ",tb1.JB0025 As tb1_JB0025"
        s = s & " from JBNC2 As tb1 "
        ' Same filter as JBC2FD22. The two routines differ only in the columns they read and the
        ' key suffix they write.
        s = s & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=" & "000" & " "


        Dim enc As System.Text.Encoding
        Dim writer As System.IO.StreamWriter
        enc = System.Text.Encoding.GetEncoding(932)

        writer = New System.IO.StreamWriter(pPATH, True, enc)


        SORG = True
        ADDFLG = True

        Try

            OUTCNT = 0
            WK_Dr = dbj.ExecuteSql2(s)

            If WK_Dr.HasRows = True Then
                Do While WK_Dr.Read()

                    ' Key is year, then TCD as "00", then "001", followed by ten amounts.
                    Dim base_dd As Date = WK_Dr("tb1_NENDO")
                    '２１'　電話受付ロス金額
                    '１項目レコード
                    wrec = ""

                    '得意先
                    wrec = wrec & DateTime.Parse(WK_Dr("tb1_NENDO")).ToString("yyyy") & Val(WK_Dr("tb1_TCD")).ToString("00") & "001"

                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0011"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0012"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0013"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0014"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0015"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0021"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0022"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0023"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0024"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0025"))


                    writer.WriteLine(CNM_CUT(wrec))
                    OUTCNT += 1
                Loop
            End If


            ' A normal close clears SORG so Finally leaves the writer alone.
            writer.Close()
            SORG = False

        Catch ex As Exception
            Throw New Exception("JBC2FD21 " & ex.Message, ex)
        Finally
            If SORG = True Then
                writer.Close()
            End If
            ' ADDFLG is True here, so the file is never deleted and OUTCNT is always added to
            ' JISCNT.
            If ADDFLG = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If WK_Dr IsNot Nothing Then
                WK_Dr.Dispose()
            End If
        End Try


        JBC2FD21 = True

    End Function
#End Region

#Region "  JBC2FD22----------------------------------------------------"
    ''' <summary>
    ''' Reads the same JB0031–JB0055 columns as JBC2FD12, but from HCD 000 rows and with key suffix
    ''' 002. It appends to pPATH.
    ''' </summary>
    Function JBC2FD22(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim WK_Dr As OdbcDataReader = Nothing
        Dim s As String = ""
        Dim wrec As String = ""
        Dim SORG As Boolean = False
        Dim ADDFLG As Boolean = False

        JBC2FD22 = False

        s = "select "
        s = s & " tb1.NENDO As tb1_NENDO"
        s = s & ",tb1.TCD As tb1_TCD"
        s = s & ",tb1.JB0031 As tb1_JB0031"
        s = s & ",tb1.JB0032 As tb1_JB0032"
        s = s & ",tb1.JB0033 As tb1_JB0033"
        s = s & ",tb1.JB0034 As tb1_JB0034"
        s = s & ",tb1.JB0035 As tb1_JB0035"
        s = s & ",tb1.JB0041 As tb1_JB0041"
        s = s & ",tb1.JB0042 As tb1_JB0042"
        s = s & ",tb1.JB0043 As tb1_JB0043"
        s = s & ",tb1.JB0044 As tb1_JB0044"
        s = s & ",tb1.JB0045 As tb1_JB0045"
        s = s & ",tb1.JB0051 As tb1_JB0051"
        s = s & ",tb1.JB0052 As tb1_JB0052"
        s = s & ",tb1.JB0053 As tb1_JB0053"
        s = s & ",tb1.JB0054 As tb1_JB0054"
        s = s & ",tb1.JB0055 As tb1_JB0055"
        s = s & " from JBNC2 As tb1 "
        s = s & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=" & "000" & " "


        Dim enc As System.Text.Encoding
        Dim writer As System.IO.StreamWriter
        enc = System.Text.Encoding.GetEncoding(932)

        writer = New System.IO.StreamWriter(pPATH, True, enc)


        SORG = True
        ADDFLG = True

        Try

            OUTCNT = 0
            WK_Dr = dbj.ExecuteSql2(s)

            If WK_Dr.HasRows = True Then
                Do While WK_Dr.Read()

                    ' Key is year, then TCD as "00", then "002", followed by fifteen amounts.
                    Dim base_dd As Date = WK_Dr("tb1_NENDO")
                    '２２'　再配賦ロス金額
                    '１項目レコード
                    wrec = ""

                    '得意先
                    wrec = wrec & DateTime.Parse(WK_Dr("tb1_NENDO")).ToString("yyyy") & Val(WK_Dr("tb1_TCD")).ToString("00") & "002"

                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0031"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0032"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0033"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0034"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0035"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0041"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0042"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0043"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0044"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0045"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0051"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0052"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0053"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0054"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0055"))


                    writer.WriteLine(CNM_CUT(wrec))
                    OUTCNT += 1
                Loop
            End If


            ' A normal close clears SORG so Finally leaves the writer alone.
            writer.Close()
            SORG = False

        Catch ex As Exception
            Throw New Exception("JBC2FD22 " & ex.Message, ex)
        Finally
            If SORG = True Then
                writer.Close()
            End If
            ' Append mode means no deletion here. OUTCNT, including a partial count after a
            ' failure, goes into JISCNT.
            If ADDFLG = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If WK_Dr IsNot Nothing Then
                WK_Dr.Dispose()
            End If
        End Try


        JBC2FD22 = True

    End Function
#End Region

#Region "  JBG公FD01----------------------------------------------------"
    ''' <summary>
    ''' Writes the HCD 999 rows of JBNG, columns JB0011–JB0015, to a fresh file. It is the only
    ''' routine here that truncates pPATH and that removes the file when it finds no rows.
    ''' </summary>
    Function JBG公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim WK_Dr As OdbcDataReader = Nothing
        Dim s As String = ""
        Dim wrec As String = ""
        Dim SORG As Boolean = False
        Dim ADDFLG As Boolean = False

        JBG公FD01 = False

        s = "select "
        s = s & " tb1.NENDO As tb1_NENDO"
        s = s & ",tb1.TCD As tb1_TCD"
        s = s & ",tb1.JB0011 As tb1_JB0011"
        s = s & ",tb1.JB0012 As tb1_JB0012"
        s = s & ",tb1.JB0013 As tb1_JB0013"
        s = s & ",tb1.JB0014 As tb1_JB0014"
        s = s & ",tb1.JB0015 As tb1_JB0015"
        s = s & " from JBNG As tb1 "
        s = s & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=" & "999" & " "

        Dim enc As System.Text.Encoding
        Dim writer As System.IO.StreamWriter
        enc = System.Text.Encoding.GetEncoding(932)

        ' Passing False overwrites any existing file, so lines already written to this path by
        ' other routines are lost.
        writer = New System.IO.StreamWriter(pPATH, False, enc)


        ' ADDFLG is left False, which enables the delete-on-empty branch in Finally.
        SORG = True

        Try

            OUTCNT = 0
            WK_Dr = dbj.ExecuteSql2(s)

            If WK_Dr.HasRows = True Then
                Do While WK_Dr.Read()

                    Dim base_dd As Date = WK_Dr("tb1_NENDO")
                    Dim nendo As String = DateTime.Parse(WK_Dr("tb1_NENDO")).ToString("yyyy")
                    Dim tcd As String = Val(WK_Dr("tb1_TCD")).ToString("00")
                    ' The key is year, TCD as "00", hcd and bar, so TCD 7 gives year + "07" + "9"
                    ' + "01", ending in "07901".
                    Dim hcd As String = "9"
                    Dim bar As String = "01"


                    '１項目レコード
                    wrec = ""

                    wrec = wrec & nendo & tcd & hcd & bar & ""

                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0011"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0012"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0013"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0014"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0015"))

                    ' Each line is passed through CNM_CUT before writing. OUTCNT decides in
                    ' Finally whether the file is kept.
                    writer.WriteLine(CNM_CUT(wrec))
                    OUTCNT += 1
                Loop
            End If


            writer.Close()
            SORG = False

        Catch ex As Exception
            Throw New Exception("JBG公FD01 " & ex.Message, ex)
        Finally
            If SORG = True Then
                writer.Close()
            End If
            ' With zero rows the file just created is deleted, and JISCNT is left unchanged
            ' because the else branch is skipped.
            If ADDFLG = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If WK_Dr IsNot Nothing Then
                WK_Dr.Dispose()
            End If
        End Try


        JBG公FD01 = True

    End Function
#End Region

#Region "  JBG公FD02----------------------------------------------------"
    ''' <summary>
    ''' Appends the HCD 999 rows of JBNG using columns JB0021–JB0025. It uses the same key layout as
    ''' JBG公FD01 but with bar "02", so its lines sit after the ones JBG公FD01 wrote when both target
    ''' one path.
    ''' </summary>
    Function JBG公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim WK_Dr As OdbcDataReader = Nothing
        Dim s As String = ""
        Dim wrec As String = ""
        Dim SORG As Boolean = False
        Dim ADDFLG As Boolean = False

        JBG公FD02 = False

        s = "select "
        s = s & " tb1.NENDO As tb1_NENDO"
        s = s & ",tb1.TCD As tb1_TCD"
        s = s & ",tb1.JB0021 As tb1_JB0021"
        s = s & ",tb1.JB0022 As tb1_JB0022"
        s = s & ",tb1.JB0023 As tb1_JB0023"
        s = s & ",tb1.JB0024 As tb1_JB0024"
        s = s & ",tb1.JB0025 As tb1_JB0025"
        s = s & " from JBNG As tb1 "
        s = s & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=" & "999" & " "

        Dim enc As System.Text.Encoding
        Dim writer As System.IO.StreamWriter
        enc = System.Text.Encoding.GetEncoding(932)

        ' Append mode keeps the lines JBG公FD01 already wrote to the same file.
        writer = New System.IO.StreamWriter(pPATH, True, enc)

        ' ADDFLG True prevents deletion, so an empty result leaves the file untouched.
        SORG = True
        ADDFLG = True

        Try

            OUTCNT = 0
            WK_Dr = dbj.ExecuteSql2(s)

            If WK_Dr.HasRows = True Then
                Do While WK_Dr.Read()

                    Dim base_dd As Date = WK_Dr("tb1_NENDO")
                    Dim nendo As String = DateTime.Parse(WK_Dr("tb1_NENDO")).ToString("yyyy")
                    Dim tcd As String = Val(WK_Dr("tb1_TCD")).ToString("00")
                    Dim hcd As String = "9"
                    ' With bar "02" the key ends in "902" after the two-digit TCD.
                    Dim bar As String = "02"


                    '１項目レコード
                    wrec = ""

                    wrec = wrec & nendo & tcd & hcd & bar & ""

                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0021"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0022"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0023"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0024"))
                    wrec = wrec & "," & Val(WK_Dr("tb1_JB0025"))

                    writer.WriteLine(CNM_CUT(wrec))
                    OUTCNT += 1
                Loop
            End If


            ' A normal close clears SORG so Finally leaves the writer alone.
            writer.Close()
            SORG = False

        Catch ex As Exception
            Throw New Exception("JBG公FD02 " & ex.Message, ex)
        Finally
            If SORG = True Then
                writer.Close()
            End If
            ' Never deletes here because ADDFLG is True. JISCNT always grows by OUTCNT, which may
            ' be 0.
            If ADDFLG = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If WK_Dr IsNot Nothing Then
                WK_Dr.Dispose()
            End If
        End Try


        ' Reached only when nothing threw, since the Catch always rethrows.
        JBG公FD02 = True

    End Function
#End Region

End Class
