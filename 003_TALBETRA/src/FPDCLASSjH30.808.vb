' Exports rows of the JISY083公 and JISY0812公 tables as comma-separated lines in code page 932
' (Shift_JIS), one method per record type. Each method selects the rows matching the given NENDO
' and TCD, with HCD fixed at 999. For each row it writes one line: a leading key built from the
' four-digit year, the two-digit TCD, the constant 9 and the method's own two-digit sequence
' number, followed by that method's columns. All methods share two class counters: OUTCNT, reset
' at the start of each call, and JISCNT, which accumulates rows across calls. J07021公FD01
' truncates its file while every other method appends, so on a shared path it must run before the
' others or it discards their lines.
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True whenever it returns normally. A query, conversion or write failure is rethrown
    ''' with the method name prefixed, so callers learn of failure from the exception, never from a
    ''' False result.
    ''' </summary>
    Public Function J07016公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jyssql As String = ""
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim datnum As Date

        Dim fileOPEN As Boolean = False
        Dim 書き込み As Boolean = False

        jyssql = "select "
        jyssql += " tb1.NENDO As tb1_NENDO"
        jyssql += ",tb1.TCD As tb1_TCD"
        jyssql += ",tb1.J0171 As tb1_J0171"
        jyssql += ",tb1.J0172 As tb1_J0172"
        jyssql += ",tb1.J0173 As tb1_J0173"
        jyssql += ",tb1.J0175 As tb1_J0175"
        jyssql += ",tb1.J0176 As tb1_J0176"
        jyssql += ",tb1.J0177 As tb1_J0177"
        jyssql += ",tb1.J0178 As tb1_J0178"
        jyssql += ",tb1.J0179 As tb1_J0179"
        jyssql += " from JISY083公 As tb1 "
        ' Doubling single quotes keeps the year inside the string literal, e.g. a'b becomes
        ' 'a''b'.
        jyssql = jyssql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the code into a number, so "13" gives 13 and non-numeric text such as "abc"
        ' gives 0, which then matches only TCD 0.
        jyssql = jyssql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        jyssql = jyssql & "   and   tb1.HCD=999 "

        J07016公FD18 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened in append mode before the Try, so a bad path throws unwrapped and the Finally
        ' block never runs.
        Dim sw As New StreamWriter(pPATH, True, enc)

        Dim writeline As String = ""

        ' fileOPEN tells the Finally block the writer still needs closing. Setting 書き込み to True
        ' means this method never deletes the file, even when nothing is written.
        fileOPEN = True
        書き込み = True

        Try
            ' OUTCNT is class state, reset here so it counts only this call's rows before being
            ' added to JISCNT.
            OUTCNT = 0

            rs = dbj.ExecuteSql2(jyssql)
            ' With no matching rows the loop is skipped, but the file opened above is still left
            ' on disk.
            If rs.HasRows Then
                Do While rs.Read
                    datnum = rs("tb1_NENDO")
                    ' NENDO must parse as a date. A value of 2018-04-01 yields "2018", which
                    ' starts the key.
                    Dim Nendo As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                    ' Two-digit padding turns TCD 5 into "05". Codes above 99 keep all their
                    ' digits, which lengthens the key.
                    Dim FUKENCD As String = Val(rs("tb1_TCD")).ToString("00")
                    Dim kbn As String = "9"
                    Dim seqno As String = "18"
                    writeline = ""
                    ' With year 2018 and TCD 5, the key is "201805918", and the column values
                    ' follow after commas.
                    writeline = writeline & Nendo & FUKENCD & kbn & seqno

                    ' Val reads leading numeric characters and stops at the first other one, so
                    ' "12abc" is written as 12 and text with no leading number as 0.
                    writeline = writeline & "," & Val(rs("tb1_J0171"))
                    writeline = writeline & "," & Val(rs("tb1_J0172"))
                    writeline = writeline & "," & Val(rs("tb1_J0173"))
                    writeline = writeline & "," & Val(rs("tb1_J0175"))
                    writeline = writeline & "," & Val(rs("tb1_J0176"))
                    writeline = writeline & "," & Val(rs("tb1_J0177"))
                    writeline = writeline & "," & Val(rs("tb1_J0178"))
                    writeline = writeline & "," & Val(rs("tb1_J0179"))
                    sw.WriteLine(CNM_CUT(writeline))
                    OUTCNT += 1
                Loop
            End If

            ' Closing here flushes the lines before fileOPEN is cleared, which keeps the Finally
            ' block from closing the writer a second time.
            sw.Close()
            fileOPEN = False

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message gets the method
            ' name so the failing record type is identifiable.
            Throw New Exception("J07016公FD18 " & ex.Message, ex)
        Finally
            If fileOPEN = True Then
                sw.Close()
            End If

            ' Because 書き込み is True, the delete branch is never taken here. JISCNT gains OUTCNT
            ' even when an exception is propagating, so it counts the rows written before the
            ' failure.
            If 書き込み = False And OUTCNT = 0 Then
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            ' rs stays Nothing when ExecuteSql2 threw before returning a reader, so only a reader
            ' that was obtained is disposed.
            If rs Is Nothing Then
            Else
                rs.Dispose()
            End If

        End Try

        J07016公FD18 = True

    End Function

    ''' <summary>
    ''' Same flow as J07016公FD18 against JISY083公, but the key ends in 19 and each line carries only
    ''' the J0181 and J0182 values.
    ''' </summary>
    Public Function J07016公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jyssql As String = ""
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim datnum As Date

        Dim fileOPEN As Boolean = False
        Dim 書き込み As Boolean = False

        jyssql = "select "
        jyssql += " tb1.NENDO As tb1_NENDO"
        jyssql += ",tb1.TCD As tb1_TCD"
        jyssql += ",tb1.J0181 As tb1_J0181"
        jyssql += ",tb1.J0182 As tb1_J0182"
        jyssql += " from JISY083公 As tb1 "
        jyssql = jyssql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        jyssql = jyssql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        jyssql = jyssql & "   and   tb1.HCD=999 "

        J07016公FD19 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Appends to pPATH, so lines follow whatever earlier methods wrote to the same file.
        Dim sw As New StreamWriter(pPATH, True, enc)

        Dim writeline As String = ""

        fileOPEN = True
        書き込み = True

        Try
            OUTCNT = 0

            rs = dbj.ExecuteSql2(jyssql)
            If rs.HasRows Then
                Do While rs.Read
                    datnum = rs("tb1_NENDO")
                    Dim Nendo As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                    Dim FUKENCD As String = Val(rs("tb1_TCD")).ToString("00")
                    Dim kbn As String = "9"
                    ' Sequence 19 in the key distinguishes these lines from the other record types
                    ' that share the file.
                    Dim seqno As String = "19"
                    writeline = ""
                    writeline = writeline & Nendo & FUKENCD & kbn & seqno
                    writeline = writeline & "," & Val(rs("tb1_J0181"))
                    writeline = writeline & "," & Val(rs("tb1_J0182"))
                    sw.WriteLine(CNM_CUT(writeline))
                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            fileOPEN = False

        Catch ex As Exception
            Throw New Exception("J07016公FD19 " & ex.Message, ex)
        Finally
            If fileOPEN = True Then
                sw.Close()
            End If

            ' 書き込み was set True above, so this file is never deleted and OUTCNT always reaches
            ' JISCNT.
            If 書き込み = False And OUTCNT = 0 Then
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If rs Is Nothing Then
            Else
                rs.Dispose()
            End If

        End Try

        J07016公FD19 = True

    End Function


    ''' <summary>
    ''' Same flow as J07016公FD18, with key sequence 20 and three columns, the last written
    ''' unconverted.
    ''' </summary>
    Public Function J07016公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jyssql As String = ""
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim datnum As Date

        Dim fileOPEN As Boolean = False
        Dim 書き込み As Boolean = False

        jyssql = "select "
        jyssql += " tb1.NENDO As tb1_NENDO"
        jyssql += ",tb1.TCD As tb1_TCD"
        jyssql += ",tb1.J0191 As tb1_J0191"
        jyssql += ",tb1.J0192 As tb1_J0192"
        jyssql += ",tb1.J0193 As tb1_J0193"
        jyssql += " from JISY083公 As tb1 "
        jyssql = jyssql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        jyssql = jyssql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        jyssql = jyssql & "   and   tb1.HCD=999 "

        J07016公FD20 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New StreamWriter(pPATH, True, enc)

        Dim writeline As String = ""

        fileOPEN = True
        書き込み = True

        Try
            OUTCNT = 0

            rs = dbj.ExecuteSql2(jyssql)
            If rs.HasRows Then
                Do While rs.Read
                    datnum = rs("tb1_NENDO")
                    Dim Nendo As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                    Dim FUKENCD As String = Val(rs("tb1_TCD")).ToString("00")
                    Dim kbn As String = "9"
                    Dim seqno As String = "20"
                    writeline = ""
                    writeline = writeline & Nendo & FUKENCD & kbn & seqno

                    writeline = writeline & "," & Val(rs("tb1_J0191"))
                    writeline = writeline & "," & Val(rs("tb1_J0192"))
                    ' Unlike the other columns this value skips Val, so it is written as its text
                    ' form, and any comma inside it becomes an extra field in the line.
                    writeline = writeline & "," & rs("tb1_J0193")

                    sw.WriteLine(CNM_CUT(writeline))
                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            fileOPEN = False

        Catch ex As Exception
            Throw New Exception("J07016公FD20 " & ex.Message, ex)
        Finally
            If fileOPEN = True Then
                sw.Close()
            End If

            ' As in the other appending methods, 書き込み is True, so only the JISCNT update runs
            ' here.
            If 書き込み = False And OUTCNT = 0 Then
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If rs Is Nothing Then
            Else
                rs.Dispose()
            End If

        End Try

        J07016公FD20 = True

    End Function

    'H30変更ファイル ここからH30.1.12
    Public Function J07021公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reads the single J0001 column of JISY0812公 and writes it with eight fixed decimals under
        ' key sequence 01.
        Dim jyssql As String = ""
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim datnum As Date

        Dim fileOPEN As Boolean = False
        Dim 書き込み As Boolean = False

        jyssql = "select "
        jyssql += " tb1.NENDO As tb1_NENDO"
        jyssql += ",tb1.TCD As tb1_TCD"
        jyssql += ",tb1.J0001 As tb1_J0001"
        jyssql += " from JISY0812公 As tb1 "
        jyssql = jyssql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        jyssql = jyssql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        jyssql = jyssql & "   and   tb1.HCD=999 "

        J07021公FD01 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' False overwrites any existing file, so this method starts the file afresh instead of
        ' appending.
        Dim sw As New StreamWriter(pPATH, False, enc)

        Dim writeline As String = ""

        ' 書き込み is left False here, unlike the appending methods, which arms the delete in the
        ' Finally block.
        fileOPEN = True

        Try
            OUTCNT = 0

            rs = dbj.ExecuteSql2(jyssql)
            If rs.HasRows Then
                Do While rs.Read
                    datnum = rs("tb1_NENDO")
                    Dim Nendo As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                    Dim FUKENCD As String = Val(rs("tb1_TCD")).ToString("00")
                    Dim kbn As String = "9"
                    Dim seqno As String = "01"
                    writeline = ""
                    writeline = writeline & Nendo & FUKENCD & kbn & seqno
                    ' The value is converted to text and parsed as a Decimal, then formatted with
                    ' eight decimals: 0.5 becomes "0.50000000" and 1.123456789 rounds to
                    ' "1.12345679". Text that does not parse throws and ends the export.
                    writeline = writeline & "," & Decimal.Parse(rs("tb1_J0001")).ToString("0.00000000")
                    sw.WriteLine(CNM_CUT(writeline))
                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            fileOPEN = False

        Catch ex As Exception
            Throw New Exception("J07021公FD01 " & ex.Message, ex)
        Finally
            If fileOPEN = True Then
                sw.Close()
            End If

            ' With 書き込み False, a call that wrote no rows deletes the file it just created, while
            ' any row written sends the count to JISCNT instead.
            If 書き込み = False And OUTCNT = 0 Then
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If rs Is Nothing Then
            Else
                rs.Dispose()
            End If

        End Try

        J07021公FD01 = True

    End Function

    'H30変更ファイル ここからH30.1.12
    Public Function J07021公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Exports columns J0011 to J0019 of JISY0812公, skipping J0014, under key sequence 02,
        ' appending to the file.
        Dim jyssql As String = ""
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim datnum As Date

        Dim fileOPEN As Boolean = False
        Dim 書き込み As Boolean = False

        jyssql = "select "
        jyssql += " tb1.NENDO As tb1_NENDO"
        jyssql += ",tb1.TCD As tb1_TCD"
        jyssql += ",tb1.J0011 As tb1_J0011"
        jyssql += ",tb1.J0012 As tb1_J0012"
        jyssql += ",tb1.J0013 As tb1_J0013"
        jyssql += ",tb1.J0015 As tb1_J0015"
        jyssql += ",tb1.J0016 As tb1_J0016"
        jyssql += ",tb1.J0017 As tb1_J0017"
        jyssql += ",tb1.J0018 As tb1_J0018"
        jyssql += ",tb1.J0019 As tb1_J0019"
        jyssql += " from JISY0812公 As tb1 "
        jyssql = jyssql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        jyssql = jyssql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        jyssql = jyssql & "   and   tb1.HCD=999 "

        J07021公FD02 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode lets these lines follow the ones J07021公FD01 wrote to the same path.
        Dim sw As New StreamWriter(pPATH, True, enc)

        Dim writeline As String = ""

        fileOPEN = True
        書き込み = True

        Try
            OUTCNT = 0

            rs = dbj.ExecuteSql2(jyssql)
            If rs.HasRows Then
                Do While rs.Read
                    datnum = rs("tb1_NENDO")
                    Dim Nendo As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                    Dim FUKENCD As String = Val(rs("tb1_TCD")).ToString("00")
                    Dim kbn As String = "9"
                    ' Sequence 02 follows 01 from J07021公FD01, so on one path the record types
                    ' appear in call order.
                    Dim seqno As String = "02"
                    writeline = ""
                    writeline = writeline & Nendo & FUKENCD & kbn & seqno
                    writeline = writeline & "," & Val(rs("tb1_J0011"))
                    writeline = writeline & "," & Val(rs("tb1_J0012"))
                    writeline = writeline & "," & Val(rs("tb1_J0013"))
                    writeline = writeline & "," & Val(rs("tb1_J0015"))
                    writeline = writeline & "," & Val(rs("tb1_J0016"))
                    writeline = writeline & "," & Val(rs("tb1_J0017"))
                    writeline = writeline & "," & Val(rs("tb1_J0018"))
                    writeline = writeline & "," & Val(rs("tb1_J0019"))
                    sw.WriteLine(CNM_CUT(writeline))
                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            fileOPEN = False

        Catch ex As Exception
            Throw New Exception("J07021公FD02 " & ex.Message, ex)
        Finally
            If fileOPEN = True Then
                sw.Close()
            End If

            ' 書き込み is True, so an empty result leaves the file untouched and JISCNT is increased
            ' by OUTCNT.
            If 書き込み = False And OUTCNT = 0 Then
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT += OUTCNT
            End If

            If rs Is Nothing Then
            Else
                rs.Dispose()
            End If

        End Try

        J07021公FD02 = True

    End Function

    'H30変更ファイル ここからH30.1.12
    Public Function J07021公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Same as J07021公FD02 but for columns J0021 to J0029, again without the fourth one, under
        ' key sequence 03.
        Dim jyssql As String = ""
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim datnum As Date

        Dim fileOPEN As Boolean = False
        Dim 書き込み As Boolean = False

        jyssql = "select "
        jyssql += " tb1.NENDO As tb1_NENDO"
        jyssql += ",tb1.TCD As tb1_TCD"
        jyssql += ",tb1.J0021 As tb1_J0021"
        jyssql += ",tb1.J0022 As tb1_J0022"
        jyssql += ",tb1.J0023 As tb1_J0023"
        jyssql += ",tb1.J0025 As tb1_J0025"
        jyssql += ",tb1.J0026 As tb1_J0026"
        jyssql += ",tb1.J0027 As tb1_J0027"
        jyssql += ",tb1.J0028 As tb1_J0028"
        jyssql += ",tb1.J0029 As tb1_J0029"
        jyssql += " from JISY0812公 As tb1 "
        jyssql = jyssql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        jyssql = jyssql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        jyssql = jyssql & "   and   tb1.HCD=999 "

        J07021公FD03 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Appends, so this method adds lines to the file without disturbing lines already there.
        Dim sw As New StreamWriter(pPATH, True, enc)

        Dim writeline As String = ""

        fileOPEN = True
        書き込み = True

        Try
            OUTCNT = 0

            rs = dbj.ExecuteSql2(jyssql)
            If rs.HasRows Then
                Do While rs.Read
                    datnum = rs("tb1_NENDO")
                    Dim Nendo As String = DateTime.Parse(rs("tb1_NENDO")).ToString("yyyy")
                    Dim FUKENCD As String = Val(rs("tb1_TCD")).ToString("00")
                    Dim kbn As String = "9"
                    ' Sequence 03 marks these lines in the shared key format, e.g. "201805903" for
                    ' year 2018 and TCD 5.
                    Dim seqno As String = "03"
                    writeline = ""
                    writeline = writeline & Nendo & FUKENCD & kbn & seqno
                    writeline = writeline & "," & Val(rs("tb1_J0021"))
                    writeline = writeline & "," & Val(rs("tb1_J0022"))
                    writeline = writeline & "," & Val(rs("tb1_J0023"))
                    writeline = writeline & "," & Val(rs("tb1_J0025"))
                    writeline = writeline & "," & Val(rs("tb1_J0026"))
                    writeline = writeline & "," & Val(rs("tb1_J0027"))
                    writeline = writeline & "," & Val(rs("tb1_J0028"))
                    writeline = writeline & "," & Val(rs("tb1_J0029"))
                    sw.WriteLine(CNM_CUT(writeline))
                    OUTCNT += 1
                Loop
            End If

            sw.Close()
            fileOPEN = False

        Catch ex As Exception
            Throw New Exception("J07021公FD03 " & ex.Message, ex)
        Finally
            If fileOPEN = True Then
                sw.Close()
            End If

            If 書き込み = False And OUTCNT = 0 Then
                If File.Exists(pPATH) = True Then
                    File.Delete(pPATH)
                End If
            Else
                ' Every call that reaches this branch adds its row count to the running JISCNT
                ' total.
                JISCNT += OUTCNT
            End If

            If rs Is Nothing Then
            Else
                rs.Dispose()
            End If

        End Try

        ' Reached only after the Finally block completes without an exception, so True means all
        ' selected rows were written.
        J07021公FD03 = True

    End Function


End Class
