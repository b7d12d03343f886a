' Exports rows of JISY0814公 as comma-separated lines appended to a text file, with one method per
' section code from "10" to "15". Each method builds a SELECT for one year and one code, limited
' to HCD 999, and runs it through dbj.ExecuteSql2. It opens pPATH for appending in code page 932
' and turns each row into a key followed by numeric values. Each line passes through CNM_CUT
' before it is written. The methods share OUTCNT, which is reset on each call and counts that
' call's lines, and JISCNT, a running total that grows in each Finally. Because the file is opened
' for appending, calling several methods with the same path stacks their lines in call order.
Imports System.IO
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the rows that match year pﾈﾝﾄﾞ and code pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as section "10" lines with
    ''' seven values: J0091 to J0099, without J0094 and J0097. It returns True when it completes
    ''' normally, and any failure inside the Try reaches the caller as an exception.
    ''' </summary>
    Public Function J07041公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim sdr As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim strdt As String = ""

        ' OpenFlg records whether the writer still needs closing, so Finally closes it only when
        ' the close inside the Try was not reached, and the writer is closed once on either path.
        Dim OpenFlg As Boolean = False
        Dim ExistsFlg As Boolean = False

        SQLtxt = "select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ",tb1.TCD As tb1_TCD"
        SQLtxt += ",tb1.J0091 As tb1_J0091"
        SQLtxt += ",tb1.J0092 As tb1_J0092"
        SQLtxt += ",tb1.J0093 As tb1_J0093"
        SQLtxt += ",tb1.J0095 As tb1_J0095"
        SQLtxt += ",tb1.J0096 As tb1_J0096"
        SQLtxt += ",tb1.J0098 As tb1_J0098"
        SQLtxt += ",tb1.J0099 As tb1_J0099"
        SQLtxt += " from JISY0814公 As tb1 "
        ' The year is single-quoted and any embedded quotes are doubled, so it stays one literal.
        ' The code goes through Val, so "13" and "13abc" both become 13, while "" or text with no
        ' leading number becomes 0 and matches only TCD 0 rows.
        SQLtxt += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07041公FD10 = False

        ' The writer is opened before the Try, so if the path cannot be opened the raw exception
        ' propagates without the method-name prefix and Finally does not run. Append mode (True)
        ' keeps lines from earlier calls, and code page 932 is Shift_JIS.
        Dim sw As StreamWriter = New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        OpenFlg = True
        ExistsFlg = True

        Try
            ' Resetting OUTCNT here means only this call's lines are added to JISCNT in Finally.
            OUTCNT = 0

            sdr = dbj.ExecuteSql2(SQLtxt)
            ' If no rows match, nothing is written, but the file has still been created or opened,
            ' and OUTCNT stays 0.
            If sdr.HasRows() = True Then
                Do While sdr.Read()
                    Dim Nendo As Date = sdr("tb1_NENDO")
                    ' The year is read from the parsed date, so a NENDO of 2020-04-01 gives
                    ' "2020". A value that does not parse as a date throws and fails the whole
                    ' call.
                    Dim sNENDO As String = DateTime.Parse(sdr("tb1_NENDO")).ToString("yyyy")
                    ' Val returns a Double and "00" pads it to two digits, so 1 gives "01" and 13
                    ' gives "13". A code of 100 or more gives three digits and lengthens the key.
                    Dim sTodouhukenCode As String = Val(sdr("tb1_TCD")).ToString("00")
                    Dim sFC As String = "9"
                    Dim sSC As String = "10"

                    strdt = ""
                    ' The key parts are joined with no separator: year, two-digit code, "9", then
                    ' the section code. For example, year 2020 and code 1 give "202001910".
                    strdt &= sNENDO & sTodouhukenCode & sFC & sSC
                    ' Each value goes through Val, so numeric text becomes a number and text with
                    ' no leading number becomes 0. The number is turned back into text when it is
                    ' joined after the comma.
                    strdt &= "," & Val(sdr("tb1_J0091"))
                    strdt &= "," & Val(sdr("tb1_J0092"))
                    strdt &= "," & Val(sdr("tb1_J0093"))
                    strdt &= "," & Val(sdr("tb1_J0095"))
                    strdt &= "," & Val(sdr("tb1_J0096"))
                    strdt &= "," & Val(sdr("tb1_J0098"))
                    strdt &= "," & Val(sdr("tb1_J0099"))

                    ' The whole line, key and values together, passes through CNM_CUT before
                    ' WriteLine adds the line break.
                    sw.WriteLine(CNM_CUT(strdt))

                    OUTCNT += 1

                Loop
            End If
            ' Closing here flushes the buffered lines to disk. Clearing OpenFlg stops Finally from
            ' closing the writer a second time.
            sw.Close()
            OpenFlg = False

        Catch ex As Exception
            ' The new exception is prefixed with the method name and keeps the original as
            ' InnerException. Finally still runs before the exception leaves.
            Throw New Exception("J07041公FD10 " & ex.Message, ex)
        Finally
            If OpenFlg Then
                sw.Close()
            End If
            If ExistsFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' This runs in Finally, so after a failure the lines written before it are still
                ' added to JISCNT.
                JISCNT += OUTCNT
            End If
            ' sdr stays Nothing if ExecuteSql2 threw, which is why it is checked before Dispose.
            If sdr IsNot Nothing Then
                sdr.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped the Try.
        J07041公FD10 = True

    End Function

    ''' <summary>
    ''' Follows the same flow as J07041公FD10 but writes section "11" lines with seven values: J0101
    ''' to J0109, without J0104 and J0107.
    ''' </summary>
    Public Function J07041公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim sdr As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim strdt As String = ""

        Dim OpenFlg As Boolean = False
        Dim ExistsFlg As Boolean = False

        SQLtxt = "select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ",tb1.TCD As tb1_TCD"
        SQLtxt += ",tb1.J0101 As tb1_J0101"
        SQLtxt += ",tb1.J0102 As tb1_J0102"
        SQLtxt += ",tb1.J0103 As tb1_J0103"
        SQLtxt += ",tb1.J0105 As tb1_J0105"
        SQLtxt += ",tb1.J0106 As tb1_J0106"
        SQLtxt += ",tb1.J0108 As tb1_J0108"
        SQLtxt += ",tb1.J0109 As tb1_J0109"
        SQLtxt += " from JISY0814公 As tb1 "
        SQLtxt += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07041公FD11 = False

        Dim sw As StreamWriter = New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        OpenFlg = True
        ExistsFlg = True

        Try
            ' This reset means the count added to JISCNT below covers only this call's rows.
            OUTCNT = 0

            sdr = dbj.ExecuteSql2(SQLtxt)
            If sdr.HasRows() = True Then
                Do While sdr.Read()
                    Dim Nendo As Date = sdr("tb1_NENDO")
                    Dim sNENDO As String = DateTime.Parse(sdr("tb1_NENDO")).ToString("yyyy")
                    Dim sTodouhukenCode As String = Val(sdr("tb1_TCD")).ToString("00")
                    Dim sFC As String = "9"
                    ' With year 2020 and code 13, the key comes out as "202013911".
                    Dim sSC As String = "11"

                    strdt = ""
                    strdt &= sNENDO & sTodouhukenCode & sFC & sSC
                    strdt &= "," & Val(sdr("tb1_J0101"))
                    strdt &= "," & Val(sdr("tb1_J0102"))
                    strdt &= "," & Val(sdr("tb1_J0103"))
                    strdt &= "," & Val(sdr("tb1_J0105"))
                    strdt &= "," & Val(sdr("tb1_J0106"))
                    strdt &= "," & Val(sdr("tb1_J0108"))
                    strdt &= "," & Val(sdr("tb1_J0109"))

                    sw.WriteLine(CNM_CUT(strdt))

                    OUTCNT += 1

                Loop
            End If
            ' This close flushes the lines so that a later call appending to the same path writes
            ' after them.
            sw.Close()
            OpenFlg = False

        Catch ex As Exception
            Throw New Exception("J07041公FD11 " & ex.Message, ex)
        Finally
            If OpenFlg Then
                sw.Close()
            End If
            If ExistsFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT grows by this call's line count, including the partial count if a row
                ' failed part way.
                JISCNT += OUTCNT
            End If
            If sdr IsNot Nothing Then
                sdr.Dispose()
            End If
        End Try

        J07041公FD11 = True

    End Function

    ''' <summary>
    ''' Follows the same flow as J07041公FD10 but writes section "12" lines with seven values: J0111
    ''' to J0119, without J0114 and J0117.
    ''' </summary>
    Public Function J07041公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim sdr As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim strdt As String = ""

        Dim OpenFlg As Boolean = False
        Dim ExistsFlg As Boolean = False

        SQLtxt = "select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ",tb1.TCD As tb1_TCD"
        SQLtxt += ",tb1.J0111 As tb1_J0111"
        SQLtxt += ",tb1.J0112 As tb1_J0112"
        SQLtxt += ",tb1.J0113 As tb1_J0113"
        SQLtxt += ",tb1.J0115 As tb1_J0115"
        SQLtxt += ",tb1.J0116 As tb1_J0116"
        SQLtxt += ",tb1.J0118 As tb1_J0118"
        SQLtxt += ",tb1.J0119 As tb1_J0119"
        SQLtxt += " from JISY0814公 As tb1 "
        SQLtxt += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07041公FD12 = False

        Dim sw As StreamWriter = New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        OpenFlg = True
        ExistsFlg = True

        Try
            OUTCNT = 0

            sdr = dbj.ExecuteSql2(SQLtxt)
            If sdr.HasRows() = True Then
                Do While sdr.Read()
                    Dim Nendo As Date = sdr("tb1_NENDO")
                    Dim sNENDO As String = DateTime.Parse(sdr("tb1_NENDO")).ToString("yyyy")
                    Dim sTodouhukenCode As String = Val(sdr("tb1_TCD")).ToString("00")
                    Dim sFC As String = "9"
                    ' With year 2020 and code 1, the key comes out as "202001912".
                    Dim sSC As String = "12"

                    strdt = ""
                    strdt &= sNENDO & sTodouhukenCode & sFC & sSC
                    strdt &= "," & Val(sdr("tb1_J0111"))
                    strdt &= "," & Val(sdr("tb1_J0112"))
                    strdt &= "," & Val(sdr("tb1_J0113"))
                    strdt &= "," & Val(sdr("tb1_J0115"))
                    strdt &= "," & Val(sdr("tb1_J0116"))
                    strdt &= "," & Val(sdr("tb1_J0118"))
                    strdt &= "," & Val(sdr("tb1_J0119"))

                    sw.WriteLine(CNM_CUT(strdt))

                    OUTCNT += 1

                Loop
            End If
            sw.Close()
            OpenFlg = False

        Catch ex As Exception
            ' The "J07041公FD12 " prefix identifies which section failed when several of these
            ' methods run in sequence.
            Throw New Exception("J07041公FD12 " & ex.Message, ex)
        Finally
            If OpenFlg Then
                sw.Close()
            End If
            If ExistsFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT grows by this call's line count, including the partial count if a row
                ' failed part way.
                JISCNT += OUTCNT
            End If
            If sdr IsNot Nothing Then
                sdr.Dispose()
            End If
        End Try

        J07041公FD12 = True

    End Function

    ''' <summary>
    ''' Follows the same flow as J07041公FD10 but writes section "13" lines with only three values,
    ''' J0121 to J0123, so each line has four fields.
    ''' </summary>
    Public Function J07041公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim sdr As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim strdt As String = ""

        Dim OpenFlg As Boolean = False
        Dim ExistsFlg As Boolean = False

        SQLtxt = "select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ",tb1.TCD As tb1_TCD"
        SQLtxt += ",tb1.J0121 As tb1_J0121"
        SQLtxt += ",tb1.J0122 As tb1_J0122"
        SQLtxt += ",tb1.J0123 As tb1_J0123"
        SQLtxt += " from JISY0814公 As tb1 "
        SQLtxt += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07041公FD13 = False

        Dim sw As StreamWriter = New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        OpenFlg = True
        ExistsFlg = True

        Try
            OUTCNT = 0

            sdr = dbj.ExecuteSql2(SQLtxt)
            If sdr.HasRows() = True Then
                Do While sdr.Read()
                    Dim Nendo As Date = sdr("tb1_NENDO")
                    Dim sNENDO As String = DateTime.Parse(sdr("tb1_NENDO")).ToString("yyyy")
                    Dim sTodouhukenCode As String = Val(sdr("tb1_TCD")).ToString("00")
                    Dim sFC As String = "9"
                    ' With year 2020 and code 1, the key comes out as "202001913", the same length
                    ' as the other sections' keys.
                    Dim sSC As String = "13"

                    strdt = ""
                    strdt &= sNENDO & sTodouhukenCode & sFC & sSC
                    strdt &= "," & Val(sdr("tb1_J0121"))
                    strdt &= "," & Val(sdr("tb1_J0122"))
                    strdt &= "," & Val(sdr("tb1_J0123"))

                    ' Each line passes through CNM_CUT, even though these lines are shorter than
                    ' the other sections' lines.
                    sw.WriteLine(CNM_CUT(strdt))

                    OUTCNT += 1

                Loop
            End If
            sw.Close()
            OpenFlg = False

        Catch ex As Exception
            Throw New Exception("J07041公FD13 " & ex.Message, ex)
        Finally
            If OpenFlg Then
                sw.Close()
            End If
            If ExistsFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If sdr IsNot Nothing Then
                sdr.Dispose()
            End If
        End Try

        J07041公FD13 = True

    End Function

    ''' <summary>
    ''' Follows the same flow as J07041公FD10 but writes section "14" lines with eight values: J0131
    ''' to J0139, without J0134.
    ''' </summary>
    Public Function J07041公FD14(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim sdr As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim strdt As String = ""

        Dim OpenFlg As Boolean = False
        Dim ExistsFlg As Boolean = False

        SQLtxt = "select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ",tb1.TCD As tb1_TCD"
        SQLtxt += ",tb1.J0131 As tb1_J0131"
        SQLtxt += ",tb1.J0132 As tb1_J0132"
        SQLtxt += ",tb1.J0133 As tb1_J0133"
        SQLtxt += ",tb1.J0135 As tb1_J0135"
        SQLtxt += ",tb1.J0136 As tb1_J0136"
        SQLtxt += ",tb1.J0137 As tb1_J0137"
        SQLtxt += ",tb1.J0138 As tb1_J0138"
        SQLtxt += ",tb1.J0139 As tb1_J0139"
        SQLtxt += " from JISY0814公 As tb1 "
        SQLtxt += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07041公FD14 = False

        Dim sw As StreamWriter = New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        OpenFlg = True
        ExistsFlg = True

        Try
            OUTCNT = 0

            sdr = dbj.ExecuteSql2(SQLtxt)
            If sdr.HasRows() = True Then
                Do While sdr.Read()
                    Dim Nendo As Date = sdr("tb1_NENDO")
                    Dim sNENDO As String = DateTime.Parse(sdr("tb1_NENDO")).ToString("yyyy")
                    Dim sTodouhukenCode As String = Val(sdr("tb1_TCD")).ToString("00")
                    Dim sFC As String = "9"
                    ' With year 2020 and code 13, the key comes out as "202013914".
                    Dim sSC As String = "14"

                    strdt = ""
                    strdt &= sNENDO & sTodouhukenCode & sFC & sSC
                    strdt &= "," & Val(sdr("tb1_J0131"))
                    strdt &= "," & Val(sdr("tb1_J0132"))
                    strdt &= "," & Val(sdr("tb1_J0133"))
                    strdt &= "," & Val(sdr("tb1_J0135"))
                    strdt &= "," & Val(sdr("tb1_J0136"))
                    strdt &= "," & Val(sdr("tb1_J0137"))
                    strdt &= "," & Val(sdr("tb1_J0138"))
                    strdt &= "," & Val(sdr("tb1_J0139"))

                    sw.WriteLine(CNM_CUT(strdt))

                    ' OUTCNT counts lines written, one per row read.
                    OUTCNT += 1

                Loop
            End If
            sw.Close()
            OpenFlg = False

        Catch ex As Exception
            Throw New Exception("J07041公FD14 " & ex.Message, ex)
        Finally
            If OpenFlg Then
                sw.Close()
            End If
            If ExistsFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If sdr IsNot Nothing Then
                sdr.Dispose()
            End If
        End Try

        J07041公FD14 = True

    End Function

    ''' <summary>
    ''' Follows the same flow as J07041公FD10 but writes section "15" lines with eight values: J0141
    ''' to J0149, without J0144.
    ''' </summary>
    Public Function J07041公FD15(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim sdr As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim strdt As String = ""

        Dim OpenFlg As Boolean = False
        Dim ExistsFlg As Boolean = False

        SQLtxt = "select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ",tb1.TCD As tb1_TCD"
        SQLtxt += ",tb1.J0141 As tb1_J0141"
        SQLtxt += ",tb1.J0142 As tb1_J0142"
        SQLtxt += ",tb1.J0143 As tb1_J0143"
        SQLtxt += ",tb1.J0145 As tb1_J0145"
        SQLtxt += ",tb1.J0146 As tb1_J0146"
        SQLtxt += ",tb1.J0147 As tb1_J0147"
        SQLtxt += ",tb1.J0148 As tb1_J0148"
        SQLtxt += ",tb1.J0149 As tb1_J0149"
        SQLtxt += " from JISY0814公 As tb1 "
        SQLtxt += "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07041公FD15 = False

        Dim sw As StreamWriter = New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))

        OpenFlg = True
        ExistsFlg = True

        Try
            OUTCNT = 0

            sdr = dbj.ExecuteSql2(SQLtxt)
            If sdr.HasRows() = True Then
                Do While sdr.Read()
                    Dim Nendo As Date = sdr("tb1_NENDO")
                    Dim sNENDO As String = DateTime.Parse(sdr("tb1_NENDO")).ToString("yyyy")
                    Dim sTodouhukenCode As String = Val(sdr("tb1_TCD")).ToString("00")
                    Dim sFC As String = "9"
                    ' With year 2020 and code 1, the key comes out as "202001915".
                    Dim sSC As String = "15"

                    strdt = ""
                    strdt &= sNENDO & sTodouhukenCode & sFC & sSC
                    strdt &= "," & Val(sdr("tb1_J0141"))
                    strdt &= "," & Val(sdr("tb1_J0142"))
                    strdt &= "," & Val(sdr("tb1_J0143"))
                    strdt &= "," & Val(sdr("tb1_J0145"))
                    strdt &= "," & Val(sdr("tb1_J0146"))
                    strdt &= "," & Val(sdr("tb1_J0147"))
                    strdt &= "," & Val(sdr("tb1_J0148"))
                    strdt &= "," & Val(sdr("tb1_J0149"))

                    sw.WriteLine(CNM_CUT(strdt))

                    OUTCNT += 1

                Loop
            End If
            sw.Close()
            OpenFlg = False

        Catch ex As Exception
            ' The original error stays available as InnerException under the method-name prefix.
            Throw New Exception("J07041公FD15 " & ex.Message, ex)
        Finally
            If OpenFlg Then
                sw.Close()
            End If
            If ExistsFlg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' As in the other sections, this total is added whether the call succeeded or
                ' threw.
                JISCNT += OUTCNT
            End If
            If sdr IsNot Nothing Then
                sdr.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped the Try.
        J07041公FD15 = True

    End Function


End Class
