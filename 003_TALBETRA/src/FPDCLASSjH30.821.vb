' Six exporters each select the HCD=999 rows of one table for a given NENDO and TCD, turn each row
' into one comma-separated line and write it to a text file in code page 932 (Shift_JIS). Each
' line starts with a key made of the four-digit year taken from NENDO, the two-digit TCD, the
' digit 9 and the method's own two-digit table index, followed by that method's columns.
' J07025公FD01 creates or overwrites its file while the other five append, so when several of them
' share one path FD01 has to run before the rest. Each call resets the shared OUTCNT to count only
' its own rows and then adds that count to the running JISCNT total, except that FD01 deletes its
' file instead when it wrote nothing. Errors are rethrown with the method name prefixed to the
' message.
Imports System.Data.OleDb
Imports System.Math
Imports System.IO
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Ｈ３０固定資産台帳2（公１）
    ''' </summary>
    Public Function J07024公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader is disposed in the Finally block; it is still Nothing if the query call
        ' throws, which the IsNot Nothing check there allows for.
        Dim rsZ1 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""

        Dim sw As StreamWriter = Nothing

        Dim swF As Boolean = False

        ' This flag guards the delete-when-empty branch in Finally; it is set True before the Try,
        ' so this method keeps its file even when no row was written.
        Dim wkF18 As Boolean = False

        '--------------------------------------------------------------------------------------------------------
        strSQL = "select "
        ' NENDO and TCD build each line's key; the J017x columns follow in the order they are
        ' written out.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0171 As tb1_J0171"
        strSQL = strSQL & ",tb1.J0172 As tb1_J0172"
        strSQL = strSQL & ",tb1.J0173 As tb1_J0173"
        strSQL = strSQL & ",tb1.J0175 As tb1_J0175"
        strSQL = strSQL & ",tb1.J0176 As tb1_J0176"
        strSQL = strSQL & ",tb1.J0177 As tb1_J0177"
        strSQL = strSQL & ",tb1.J0178 As tb1_J0178"
        strSQL = strSQL & ",tb1.J0179 As tb1_J0179"
        strSQL = strSQL & " from JISY0923公 As tb1 "
        ' NENDO is quoted with embedded single quotes doubled (ab'c becomes ab''c), while TCD goes
        ' through Val so only a number reaches the SQL: " 7 " gives 7 and text without leading
        ' digits gives 0.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " &
                          "  and   tb1.HCD=999 "
        '--------------------------------------------------------------------------------------------------------
        J07024公FD18 = False

        ' Code page 932 is Shift_JIS; the second argument True opens the file for appending, so
        ' lines follow whatever earlier calls wrote to the same path.
        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before the Try, so a failure to open the file reaches the caller
        ' without the method-name prefix and leaves OUTCNT and JISCNT untouched.
        sw = New StreamWriter(pPATH, True, encode)

        swF = True
        wkF18 = True
        Try
            ' OUTCNT is shared class state; resetting it here makes it count only this call's
            ' rows, which the Finally block then adds to JISCNT.
            OUTCNT = 0

            rsZ1 = dbj.ExecuteSql2(strSQL)

            If rsZ1.HasRows = True Then
                ' Read is called until it returns False, so each matching row yields exactly one
                ' output line.
                Do Until rsZ1.Read <> True
                    ' CDate throws when NENDO cannot be converted to a date, and the Catch then
                    ' rethrows it with the method name.
                    Dim wkDate As Date = CDate(rsZ1("tb1_NENDO"))
                    Dim wkﾈﾝﾄﾞ As String = Date.Parse(rsZ1("tb1_NENDO")).ToString("yyyy")
                    ' Val followed by the "00" format pads TCD to two digits: 5 becomes "05",
                    ' while 123 stays "123" and lengthens the key.
                    Dim wkTCD As String = Val(rsZ1("tb1_TCD")).ToString("00")
                    Dim wkJCODE As String = "9"
                    Dim wkﾃｰﾌﾞﾙIndex As String = "18"
                    strOUT = ""
                    ' The key has no separators: for TCD 5 it is the four-digit year followed by
                    ' "05918", nine characters in all.
                    strOUT = strOUT & wkﾈﾝﾄﾞ & wkTCD & wkJCODE & wkﾃｰﾌﾞﾙIndex
                    ' Each value passes through Val, so a numeric string is written as its number
                    ' and text without leading digits as 0.
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0171"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0172"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0173"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0175"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0176"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0177"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0178"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0179"))

                    ' OUTCNT is incremented only after the write succeeds, so it matches the lines
                    ' actually written.
                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            ' Closing here and clearing swF keeps the Finally block from closing the writer a
            ' second time.
            sw.Close()
            swF = False
            J07024公FD18 = True
        Catch ex As Exception
            ' The original exception is kept as InnerException; the prefix tells the caller which
            ' exporter failed.
            Throw New Exception("J07024公FD18 " & ex.Message, ex)
        Finally
            ' After an exception swF is still True, so the writer is closed here and any lines
            ' already written stay in the file.
            If swF = True Then
                sw.Close()
            End If
            ' wkF18 is always True here, so this branch never deletes; the rows written, including
            ' those written before an exception, are always added to JISCNT.
            If wkF18 = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If rsZ1 IsNot Nothing Then
                rsZ1.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Ｈ３０固定資産台帳2（公１）
    ''' </summary>
    Public Function J07024公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rsZ1 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""

        Dim sw As StreamWriter = Nothing

        Dim swF As Boolean = False

        ' As in J07024公FD18, this flag is set True before the Try, so the file is never deleted by
        ' this method.
        Dim wkF19 As Boolean = False

        '--------------------------------------------------------------------------------------------------------
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0181 As tb1_J0181"
        strSQL = strSQL & ",tb1.J0182 As tb1_J0182"
        strSQL = strSQL & " from JISY0923公 As tb1 "
        ' Same NENDO, TCD and HCD=999 filter as the other JISY0923公 exporters; only J0181 and
        ' J0182 are exported.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " &
                          "  and   tb1.HCD=999 "
        '--------------------------------------------------------------------------------------------------------
        J07024公FD19 = False

        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened in append mode, so these lines follow those of any earlier exporter that used the
        ' same path.
        sw = New StreamWriter(pPATH, True, encode)

        swF = True
        wkF19 = True
        Try
            OUTCNT = 0

            rsZ1 = dbj.ExecuteSql2(strSQL)

            If rsZ1.HasRows = True Then
                Do Until rsZ1.Read <> True
                    Dim wkDate As Date = CDate(rsZ1("tb1_NENDO"))
                    Dim wkﾈﾝﾄﾞ As String = Date.Parse(rsZ1("tb1_NENDO")).ToString("yyyy")
                    Dim wkTCD As String = Val(rsZ1("tb1_TCD")).ToString("00")
                    Dim wkJCODE As String = "9"
                    ' Table index "19" makes the key end in the two-digit TCD plus "919", e.g.
                    ' "05919" for TCD 5.
                    Dim wkﾃｰﾌﾞﾙIndex As String = "19"
                    strOUT = ""
                    strOUT = strOUT & wkﾈﾝﾄﾞ & wkTCD & wkJCODE & wkﾃｰﾌﾞﾙIndex
                    ' Both columns go through Val, so non-numeric text is written as 0.
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0181"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0182"))

                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sw.Close()
            swF = False
            J07024公FD19 = True
        Catch ex As Exception
            Throw New Exception("J07024公FD19 " & ex.Message, ex)
        Finally
            If swF = True Then
                sw.Close()
            End If
            ' Because wkF19 is True, OUTCNT is always added to JISCNT, even when it is 0.
            If wkF19 = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If rsZ1 IsNot Nothing Then
                rsZ1.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Ｈ３０固定資産台帳2（公１）
    ''' </summary>
    Public Function J07024公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rsZ1 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""

        Dim sw As StreamWriter = Nothing

        Dim swF As Boolean = False

        ' Set True before the Try like the other appending exporters, so the empty-file delete
        ' never applies here.
        Dim wkF20 As Boolean = False

        '--------------------------------------------------------------------------------------------------------
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0191 As tb1_J0191"
        strSQL = strSQL & ",tb1.J0192 As tb1_J0192"
        strSQL = strSQL & ",tb1.J0193 As tb1_J0193"
        strSQL = strSQL & " from JISY0923公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " &
                          "  and   tb1.HCD=999 "
        '--------------------------------------------------------------------------------------------------------
        J07024公FD20 = False

        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Appends in code page 932, like the other JISY0923公 exporters.
        sw = New StreamWriter(pPATH, True, encode)

        swF = True
        wkF20 = True
        Try
            OUTCNT = 0

            rsZ1 = dbj.ExecuteSql2(strSQL)

            If rsZ1.HasRows = True Then
                Do Until rsZ1.Read <> True
                    Dim wkDate As Date = CDate(rsZ1("tb1_NENDO"))
                    Dim wkﾈﾝﾄﾞ As String = Date.Parse(rsZ1("tb1_NENDO")).ToString("yyyy")
                    Dim wkTCD As String = Val(rsZ1("tb1_TCD")).ToString("00")
                    Dim wkJCODE As String = "9"
                    ' Table index "20" gives a key ending in the TCD plus "920".
                    Dim wkﾃｰﾌﾞﾙIndex As String = "20"
                    strOUT = ""
                    strOUT = strOUT & wkﾈﾝﾄﾞ & wkTCD & wkJCODE & wkﾃｰﾌﾞﾙIndex
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0191"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0192"))
                    ' Unlike the two columns before it, J0193 is concatenated without Val, so its
                    ' stored text goes into the line unchanged rather than as a number.
                    strOUT = strOUT & "," & rsZ1("tb1_J0193")

                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sw.Close()
            swF = False
            J07024公FD20 = True
        Catch ex As Exception
            Throw New Exception("J07024公FD20 " & ex.Message, ex)
        Finally
            If swF = True Then
                sw.Close()
            End If
            ' wkF20 is True, so this always takes the branch that adds OUTCNT to JISCNT.
            If wkF20 = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If rsZ1 IsNot Nothing Then
                rsZ1.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Ｈ３０固定負債明細書（公１）
    ''' </summary>
    Public Function J07025公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rsZ1 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""

        Dim sw As StreamWriter = Nothing

        Dim swF As Boolean = False

        ' wkF01 is never set True, so the Finally block deletes the file whenever this call wrote
        ' no rows and adds to JISCNT only otherwise.
        Dim wkF01 As Boolean = False

        '--------------------------------------------------------------------------------------------------------
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0001 As tb1_J0001"
        strSQL = strSQL & " from JISY0822公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " &
                          "  and   tb1.HCD=999 "
        '--------------------------------------------------------------------------------------------------------
        J07025公FD01 = False

        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' False opens the file without appending, creating or truncating it; if the appending
        ' exporters write to the same path, this one has to run first or their lines are lost.
        sw = New StreamWriter(pPATH, False, encode)

        swF = True
        Try
            OUTCNT = 0

            rsZ1 = dbj.ExecuteSql2(strSQL)

            If rsZ1.HasRows = True Then
                Do Until rsZ1.Read <> True
                    Dim wkDate As Date = CDate(rsZ1("tb1_NENDO"))
                    Dim wkﾈﾝﾄﾞ As String = Date.Parse(rsZ1("tb1_NENDO")).ToString("yyyy")
                    Dim wkTCD As String = Val(rsZ1("tb1_TCD")).ToString("00")
                    Dim wkJCODE As String = "9"
                    ' Table index "01" gives a key ending in the TCD plus "901".
                    Dim wkﾃｰﾌﾞﾙIndex As String = "01"
                    strOUT = ""
                    strOUT = strOUT & wkﾈﾝﾄﾞ & wkTCD & wkJCODE & wkﾃｰﾌﾞﾙIndex
                    ' J0001 is parsed as a Decimal and always written with eight decimal places,
                    ' so 1.5 becomes "1.50000000"; text that does not parse as a decimal throws
                    ' and is rethrown with the method name.
                    strOUT = strOUT & "," & Decimal.Parse(rsZ1("tb1_J0001")).ToString("0.00000000")

                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sw.Close()
            swF = False
            J07025公FD01 = True
        Catch ex As Exception
            Throw New Exception("J07025公FD01 " & ex.Message, ex)
        Finally
            If swF = True Then
                sw.Close()
            End If
            ' With no matching rows, or an exception before the first line was written, OUTCNT is
            ' 0 and the freshly truncated file is removed; otherwise its rows are added to JISCNT.
            If wkF01 = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If rsZ1 IsNot Nothing Then
                rsZ1.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Ｈ３０固定負債明細書（公１）
    ''' </summary>
    Public Function J07025公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rsZ1 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""

        Dim sw As StreamWriter = Nothing

        Dim swF As Boolean = False

        ' Set True before the Try, so unlike J07025公FD01 this exporter keeps its file when no row
        ' is written.
        Dim wkF02 As Boolean = False

        '--------------------------------------------------------------------------------------------------------
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ",tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ",tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ",tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ",tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ",tb1.J0019 As tb1_J0019"
        ' Reads the same JISY0822公 table as J07025公FD01 with the same filter.
        strSQL = strSQL & " from JISY0822公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " &
                          "  and   tb1.HCD=999 "
        '--------------------------------------------------------------------------------------------------------
        J07025公FD02 = False

        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Appends, so it relies on J07025公FD01 or an earlier call to have created the file if a
        ' fresh file is wanted.
        sw = New StreamWriter(pPATH, True, encode)

        swF = True
        wkF02 = True
        Try
            OUTCNT = 0

            rsZ1 = dbj.ExecuteSql2(strSQL)

            If rsZ1.HasRows = True Then
                Do Until rsZ1.Read <> True
                    Dim wkDate As Date = CDate(rsZ1("tb1_NENDO"))
                    Dim wkﾈﾝﾄﾞ As String = Date.Parse(rsZ1("tb1_NENDO")).ToString("yyyy")
                    Dim wkTCD As String = Val(rsZ1("tb1_TCD")).ToString("00")
                    Dim wkJCODE As String = "9"
                    ' Table index "02" gives a key ending in the TCD plus "902".
                    Dim wkﾃｰﾌﾞﾙIndex As String = "02"
                    strOUT = ""
                    strOUT = strOUT & wkﾈﾝﾄﾞ & wkTCD & wkJCODE & wkﾃｰﾌﾞﾙIndex
                    ' All eight columns go through Val, so each is written as a number and
                    ' non-numeric text as 0.
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0011"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0012"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0013"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0015"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0016"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0017"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0018"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0019"))

                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sw.Close()
            swF = False
            J07025公FD02 = True
        Catch ex As Exception
            Throw New Exception("J07025公FD02 " & ex.Message, ex)
        Finally
            If swF = True Then
                sw.Close()
            End If
            ' wkF02 is True, so the file is kept and OUTCNT is always added to JISCNT.
            If wkF02 = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If rsZ1 IsNot Nothing Then
                rsZ1.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Ｈ３０固定負債明細書（公１）
    ''' </summary>
    Public Function J07025公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rsZ1 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strOUT As String = ""

        Dim sw As StreamWriter = Nothing

        Dim swF As Boolean = False

        ' Set True before the Try, so the file is always kept and its count always added.
        Dim wkF03 As Boolean = False

        '--------------------------------------------------------------------------------------------------------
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
        ' Same table and filter as the other JISY0822公 exporters; J0021 to J0029 are exported in
        ' the listed order.
        strSQL = strSQL & " from JISY0822公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                          "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " &
                          "  and   tb1.HCD=999 "
        '--------------------------------------------------------------------------------------------------------
        J07025公FD03 = False

        Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        sw = New StreamWriter(pPATH, True, encode)

        swF = True
        wkF03 = True
        Try
            OUTCNT = 0

            rsZ1 = dbj.ExecuteSql2(strSQL)

            If rsZ1.HasRows = True Then
                Do Until rsZ1.Read <> True
                    Dim wkDate As Date = CDate(rsZ1("tb1_NENDO"))
                    Dim wkﾈﾝﾄﾞ As String = Date.Parse(rsZ1("tb1_NENDO")).ToString("yyyy")
                    Dim wkTCD As String = Val(rsZ1("tb1_TCD")).ToString("00")
                    Dim wkJCODE As String = "9"
                    ' Table index "03" gives a key ending in the TCD plus "903", e.g. "05903" for
                    ' TCD 5.
                    Dim wkﾃｰﾌﾞﾙIndex As String = "03"
                    strOUT = ""
                    strOUT = strOUT & wkﾈﾝﾄﾞ & wkTCD & wkJCODE & wkﾃｰﾌﾞﾙIndex
                    ' Each value passes through Val, so a numeric string is written as its number
                    ' and other text as 0.
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0021"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0022"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0023"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0025"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0026"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0027"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0028"))
                    strOUT = strOUT & "," & Val(rsZ1("tb1_J0029"))

                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT = OUTCNT + 1
                Loop
            End If

            sw.Close()
            swF = False
            J07025公FD03 = True
        Catch ex As Exception
            Throw New Exception("J07025公FD03 " & ex.Message, ex)
        Finally
            If swF = True Then
                sw.Close()
            End If
            ' wkF03 is True, so this always adds OUTCNT to JISCNT, including rows written before
            ' an exception.
            If wkF03 = False And OUTCNT = 0 Then
                If System.IO.File.Exists(pPATH) = True Then
                    System.IO.File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If rsZ1 IsNot Nothing Then
                rsZ1.Dispose()
            End If
        End Try

    End Function


End Class
