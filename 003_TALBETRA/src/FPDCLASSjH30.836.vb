' Six functions each append comma-separated lines to a Shift JIS text file at pPATH. Each one
' reads rows from JISY0932公 that match the given NENDO, the given TCD and HCD=999, and writes one
' line per row. A line starts with a key made of the four-digit year, the two-digit TCD, the
' constant 9 and a function-specific number from 10 to 15. The numeric values of that function's
' selected columns follow, in select order. Because the writer opens in append mode, callers can
' run several of these against one path to build a single file, and each call adds its row count,
' held in the shared OUTCNT, to the running JISCNT total.
Imports System.IO
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30

    '******************************************************************************
    '*  会計事務                                                                     
    '******************************************************************************

    '-----------------------------------------------------------------------------------------------------------------------
    'NAME              	                                      : J07033公FD10
    '機能              	                                      : (残高(差異)計上額状況書(決算統計)_公営企業会計用)
    '----------------------------------------------------------------------------------------------------------------------
    Public Function J07033公FD10(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so Finally can tell whether the query ever produced a reader that
        ' needs disposing.
        Dim dr1 As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim wrtstr As String = ""
        ' fl stays True until the normal Close runs, so Finally closes the writer only when an
        ' exception skipped that Close.
        Dim fl As Boolean = False
        Dim sw1 As Boolean = False

        'データを取得
        strsql = "select "
        strsql &= " tb1.NENDO As tb1_NENDO"
        strsql &= ",tb1.TCD As tb1_TCD"
        strsql &= ",tb1.J0091 As tb1_J0091"
        strsql &= ",tb1.J0092 As tb1_J0092"
        strsql &= ",tb1.J0093 As tb1_J0093"
        strsql &= ",tb1.J0095 As tb1_J0095"
        strsql &= ",tb1.J0096 As tb1_J0096"
        strsql &= ",tb1.J0098 As tb1_J0098"
        strsql &= ",tb1.J0099 As tb1_J0099"
        strsql &= " from JISY0932公 As tb1 "
        ' Single quotes in the NENDO text are doubled to keep it inside the quoted literal. TCD
        ' goes through Val and is inserted as a bare number: "13" gives 13, "13abc" gives 13, and
        ' non-numeric text gives 0, which then matches TCD=0.
        strsql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  "  and   tb1.HCD=999 "
        '-------------------------------------------------------------

        J07033公FD10 = False

        ' Shift JISで書き込む
        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        ' Opened before the Try, so a failure to open the file propagates as the raw exception,
        ' without the function-name prefix and without changing OUTCNT or JISCNT. Append mode
        ' keeps lines already in the file, and the file is created if it does not exist.
        Dim SW_1 As New StreamWriter(pPATH, True, enc)
        fl = True
        sw1 = True

        Try
            ' OUTCNT is a class-level counter shared by all six functions. It is reset here so
            ' that, by the time Finally runs, it holds only this call's rows.
            OUTCNT = 0

            dr1 = dbj.ExecuteSql2(strsql)
            ' With no matching rows the loop is skipped, nothing is appended, and OUTCNT stays 0.
            If dr1.HasRows = True Then

                While dr1.Read = True

                    Dim wNENDO As Date = dr1("tb1_NENDO")
                    ' The year comes from parsing the column value as a date. For example,
                    ' 2023-04-01 gives "2023". A value that cannot be parsed fails the call with
                    ' the wrapped exception.
                    Dim wNENDO1 As String = Date.Parse(dr1("tb1_NENDO")).ToString("yyyy")
                    ' TCD is padded to at least two digits: 5 becomes "05" and 13 stays "13". A
                    ' three-digit value would print all three and lengthen the key.
                    Dim wTCD As String = Val(dr1("tb1_TCD")).ToString("00")
                    Dim wSHUBETU As String = "9"
                    Dim wSTATUS_NO As String = "10"

                    wrtstr = ""
                    ' The key parts are joined with no separator. For year 2023 and TCD 5, this
                    ' gives "2023" & "05" & "9" & "10" = "202305910".
                    wrtstr = wrtstr &
                            wNENDO1 &
                            wTCD &
                            wSHUBETU &
                            wSTATUS_NO
                    ' Each value goes through Val, so the line carries numbers rather than raw
                    ' column text, e.g. "202305910,1500,0,…". The order of these lines alone fixes
                    ' the field order in the output.
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0091"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0092"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0093"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0095"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0096"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0098"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0099"))

                    ' The whole assembled line is passed through CNM_CUT, and its result is what
                    ' gets written.
                    SW_1.WriteLine(CNM_CUT(wrtstr))

                    OUTCNT += 1
                End While
            End If

            ' The normal Close flushes the buffered lines. Clearing fl afterwards stops Finally
            ' from closing the writer a second time.
            SW_1.Close()
            fl = False

        Catch ex As Exception
            ' The function name is prefixed to the message and the original is kept as the inner
            ' exception. Failure therefore reaches the caller as an exception; the earlier False
            ' is never returned.
            Throw New Exception("J07033公FD10 " & ex.Message, ex)
        Finally
            If fl = True Then
                SW_1.Close()
            End If
            If sw1 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT keeps a running total across calls. The amount added is this call's
                ' OUTCNT, which after an exception in the loop counts only the lines written
                ' before it.
                JISCNT += OUTCNT
            End If
            ' dr1 is still Nothing when ExecuteSql2 itself threw, so disposal is guarded.
            If dr1 Is Nothing = False Then
                dr1.Dispose()
            End If
        End Try

        ' Reached only on the normal path, since every failure leaves through the rethrow.
        J07033公FD10 = True
    End Function

    '-----------------------------------------------------------------------------------------------------------------------
    'NAME              	                                      : J07033公FD11
    '機能              	                                      : (残高(差異)計上額状況書(決算統計)_公営企業会計用)
    '----------------------------------------------------------------------------------------------------------------------
    Public Function J07033公FD11(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' As in FD10, the reader starts empty so Finally can dispose it only when the query
        ' returned one.
        Dim dr1 As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim wrtstr As String = ""
        Dim fl As Boolean = False
        Dim sw1 As Boolean = False

        'データを取得
        strsql = "select "
        strsql &= " tb1.NENDO As tb1_NENDO"
        strsql &= ",tb1.TCD As tb1_TCD"
        ' Columns J0101 to J0109 are read in this order, without J0104 or J0107; the output fields
        ' follow exactly this list.
        strsql &= ",tb1.J0101 As tb1_J0101"
        strsql &= ",tb1.J0102 As tb1_J0102"
        strsql &= ",tb1.J0103 As tb1_J0103"
        strsql &= ",tb1.J0105 As tb1_J0105"
        strsql &= ",tb1.J0106 As tb1_J0106"
        strsql &= ",tb1.J0108 As tb1_J0108"
        strsql &= ",tb1.J0109 As tb1_J0109"
        strsql &= " from JISY0932公 As tb1 "
        strsql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  "  and   tb1.HCD=999 "
        '-------------------------------------------------------------

        J07033公FD11 = False

        ' Shift JISで書き込む
        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        ' When given the same path as the other functions, this call's lines land after whatever
        ' they already appended.
        Dim SW_1 As New StreamWriter(pPATH, True, enc)
        fl = True
        sw1 = True

        Try
            OUTCNT = 0

            ' The reader comes from dbj.ExecuteSql2. Only HasRows and sequential Read are used on
            ' it.
            dr1 = dbj.ExecuteSql2(strsql)
            If dr1.HasRows = True Then

                While dr1.Read = True

                    Dim wNENDO As Date = dr1("tb1_NENDO")
                    Dim wNENDO1 As String = Date.Parse(dr1("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dr1("tb1_TCD")).ToString("00")
                    Dim wSHUBETU As String = "9"
                    ' The number 11 is the only key part that differs from the other functions.
                    ' Readers of the combined file tell the record kinds apart by the two
                    ' characters after the 9.
                    Dim wSTATUS_NO As String = "11"

                    wrtstr = ""
                    wrtstr = wrtstr &
                            wNENDO1 &
                            wTCD &
                            wSHUBETU &
                            wSTATUS_NO
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0101"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0102"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0103"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0105"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0106"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0108"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0109"))

                    ' One line is written per row, so OUTCNT and the number of lines added by this
                    ' call stay equal.
                    SW_1.WriteLine(CNM_CUT(wrtstr))

                    OUTCNT += 1
                End While
            End If

            SW_1.Close()
            fl = False

        Catch ex As Exception
            Throw New Exception("J07033公FD11 " & ex.Message, ex)
        Finally
            ' This close is needed only if an exception skipped the normal Close above.
            If fl = True Then
                SW_1.Close()
            End If
            If sw1 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' This call's OUTCNT is added to the class-wide JISCNT running total.
                JISCNT += OUTCNT
            End If
            If dr1 Is Nothing = False Then
                dr1.Dispose()
            End If
        End Try

        J07033公FD11 = True
    End Function

    '-----------------------------------------------------------------------------------------------------------------------
    'NAME              	                                      : J07033公FD12
    '機能              	                                      : (残高(差異)計上額状況書(決算統計)_公営企業会計用)
    '----------------------------------------------------------------------------------------------------------------------
    Public Function J07033公FD12(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr1 As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim wrtstr As String = ""
        Dim fl As Boolean = False
        Dim sw1 As Boolean = False

        'データを取得
        strsql = "select "
        strsql &= " tb1.NENDO As tb1_NENDO"
        strsql &= ",tb1.TCD As tb1_TCD"
        strsql &= ",tb1.J0111 As tb1_J0111"
        strsql &= ",tb1.J0112 As tb1_J0112"
        strsql &= ",tb1.J0113 As tb1_J0113"
        strsql &= ",tb1.J0115 As tb1_J0115"
        strsql &= ",tb1.J0116 As tb1_J0116"
        strsql &= ",tb1.J0118 As tb1_J0118"
        strsql &= ",tb1.J0119 As tb1_J0119"
        strsql &= " from JISY0932公 As tb1 "
        ' The same filter is used by every function here, so all six read the same row set and
        ' differ only in columns and key number.
        strsql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  "  and   tb1.HCD=999 "
        '-------------------------------------------------------------

        J07033公FD12 = False

        ' Shift JISで書き込む
        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        Dim SW_1 As New StreamWriter(pPATH, True, enc)
        fl = True
        sw1 = True

        Try
            OUTCNT = 0

            dr1 = dbj.ExecuteSql2(strsql)
            If dr1.HasRows = True Then

                While dr1.Read = True

                    Dim wNENDO As Date = dr1("tb1_NENDO")
                    Dim wNENDO1 As String = Date.Parse(dr1("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dr1("tb1_TCD")).ToString("00")
                    Dim wSHUBETU As String = "9"
                    ' Lines from this function carry 12 in the key, e.g. "202305912" for year 2023
                    ' and TCD 5.
                    Dim wSTATUS_NO As String = "12"

                    wrtstr = ""
                    wrtstr = wrtstr &
                            wNENDO1 &
                            wTCD &
                            wSHUBETU &
                            wSTATUS_NO
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0111"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0112"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0113"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0115"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0116"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0118"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0119"))

                    ' The line is written only after all seven values are appended, so a failure
                    ' partway through a row writes nothing for that row.
                    SW_1.WriteLine(CNM_CUT(wrtstr))

                    OUTCNT += 1
                End While
            End If

            SW_1.Close()
            fl = False

        Catch ex As Exception
            ' The wrapped message begins with "J07033公FD12 " so the failing function can be
            ' identified from the error text.
            Throw New Exception("J07033公FD12 " & ex.Message, ex)
        Finally
            If fl = True Then
                SW_1.Close()
            End If
            If sw1 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If dr1 Is Nothing = False Then
                dr1.Dispose()
            End If
        End Try

        J07033公FD12 = True
    End Function

    '-----------------------------------------------------------------------------------------------------------------------
    'NAME              	                                      : J07033公FD13
    '機能              	                                      : (残高(差異)計上額状況書(決算統計)_公営企業会計用)
    '----------------------------------------------------------------------------------------------------------------------
    Public Function J07033公FD13(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr1 As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim wrtstr As String = ""
        Dim fl As Boolean = False
        Dim sw1 As Boolean = False

        'データを取得
        strsql = "select "
        strsql &= " tb1.NENDO As tb1_NENDO"
        strsql &= ",tb1.TCD As tb1_TCD"
        ' Only two value columns are selected here, so each line has the key plus two numbers,
        ' e.g. "202305913,100,200".
        strsql &= ",tb1.J0121 As tb1_J0121"
        strsql &= ",tb1.J0122 As tb1_J0122"
        strsql &= " from JISY0932公 As tb1 "
        strsql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  "  and   tb1.HCD=999 "
        '-------------------------------------------------------------

        J07033公FD13 = False

        ' Shift JISで書き込む
        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        Dim SW_1 As New StreamWriter(pPATH, True, enc)
        fl = True
        sw1 = True

        Try
            OUTCNT = 0

            ' The query runs inside the Try, so its errors are wrapped with this function's name,
            ' unlike a failure to open the file.
            dr1 = dbj.ExecuteSql2(strsql)
            If dr1.HasRows = True Then

                While dr1.Read = True

                    Dim wNENDO As Date = dr1("tb1_NENDO")
                    Dim wNENDO1 As String = Date.Parse(dr1("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dr1("tb1_TCD")).ToString("00")
                    Dim wSHUBETU As String = "9"
                    ' Status number 13 marks these shorter two-value lines.
                    Dim wSTATUS_NO As String = "13"

                    wrtstr = ""
                    wrtstr = wrtstr &
                            wNENDO1 &
                            wTCD &
                            wSHUBETU &
                            wSTATUS_NO
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0121"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0122"))

                    SW_1.WriteLine(CNM_CUT(wrtstr))

                    OUTCNT += 1
                End While
            End If

            SW_1.Close()
            fl = False

        Catch ex As Exception
            Throw New Exception("J07033公FD13 " & ex.Message, ex)
        Finally
            If fl = True Then
                SW_1.Close()
            End If
            ' Finally runs on both the normal path and the exception path before the count is
            ' recorded and the reader is released.
            If sw1 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If dr1 Is Nothing = False Then
                dr1.Dispose()
            End If
        End Try

        J07033公FD13 = True
    End Function

    '-----------------------------------------------------------------------------------------------------------------------
    'NAME              	                                      : J07033公FD14
    '機能              	                                      : (残高(差異)計上額状況書(決算統計)_公営企業会計用)
    '----------------------------------------------------------------------------------------------------------------------
    Public Function J07033公FD14(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr1 As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim wrtstr As String = ""
        Dim fl As Boolean = False
        Dim sw1 As Boolean = False

        'データを取得
        strsql = "select "
        strsql &= " tb1.NENDO As tb1_NENDO"
        strsql &= ",tb1.TCD As tb1_TCD"
        ' Eight columns are read, J0131 to J0139 without J0134, so these lines carry one more
        ' value than those of FD10 through FD12.
        strsql &= ",tb1.J0131 As tb1_J0131"
        strsql &= ",tb1.J0132 As tb1_J0132"
        strsql &= ",tb1.J0133 As tb1_J0133"
        strsql &= ",tb1.J0135 As tb1_J0135"
        strsql &= ",tb1.J0136 As tb1_J0136"
        strsql &= ",tb1.J0137 As tb1_J0137"
        strsql &= ",tb1.J0138 As tb1_J0138"
        strsql &= ",tb1.J0139 As tb1_J0139"
        strsql &= " from JISY0932公 As tb1 "
        strsql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  "  and   tb1.HCD=999 "
        '-------------------------------------------------------------

        J07033公FD14 = False

        ' Shift JISで書き込む
        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        Dim SW_1 As New StreamWriter(pPATH, True, enc)
        fl = True
        sw1 = True

        Try
            OUTCNT = 0

            dr1 = dbj.ExecuteSql2(strsql)
            If dr1.HasRows = True Then

                While dr1.Read = True

                    Dim wNENDO As Date = dr1("tb1_NENDO")
                    Dim wNENDO1 As String = Date.Parse(dr1("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dr1("tb1_TCD")).ToString("00")
                    Dim wSHUBETU As String = "9"
                    ' 14 identifies these eight-value lines in the shared file.
                    Dim wSTATUS_NO As String = "14"

                    wrtstr = ""
                    wrtstr = wrtstr &
                            wNENDO1 &
                            wTCD &
                            wSHUBETU &
                            wSTATUS_NO
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0131"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0132"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0133"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0135"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0136"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0137"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0138"))
                    ' This is the last of the eight values. Appending a column here also requires
                    ' adding it to the select list above, or the reader lookup fails.
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0139"))

                    SW_1.WriteLine(CNM_CUT(wrtstr))

                    OUTCNT += 1
                End While
            End If

            ' Closing releases the file, so the next function can open the same path for
            ' appending.
            SW_1.Close()
            fl = False

        Catch ex As Exception
            Throw New Exception("J07033公FD14 " & ex.Message, ex)
        Finally
            If fl = True Then
                SW_1.Close()
            End If
            If sw1 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If dr1 Is Nothing = False Then
                dr1.Dispose()
            End If
        End Try

        J07033公FD14 = True
    End Function

    '-----------------------------------------------------------------------------------------------------------------------
    'NAME              	                                      : J07033公FD15
    '機能              	                                      : (残高(差異)計上額状況書(決算統計)_公営企業会計用)
    '----------------------------------------------------------------------------------------------------------------------
    Public Function J07033公FD15(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr1 As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim wrtstr As String = ""
        Dim fl As Boolean = False
        Dim sw1 As Boolean = False

        'データを取得
        strsql = "select "
        strsql &= " tb1.NENDO As tb1_NENDO"
        strsql &= ",tb1.TCD As tb1_TCD"
        ' The same eight-column shape as FD14, here using J0141 to J0149 without J0144.
        strsql &= ",tb1.J0141 As tb1_J0141"
        strsql &= ",tb1.J0142 As tb1_J0142"
        strsql &= ",tb1.J0143 As tb1_J0143"
        strsql &= ",tb1.J0145 As tb1_J0145"
        strsql &= ",tb1.J0146 As tb1_J0146"
        strsql &= ",tb1.J0147 As tb1_J0147"
        strsql &= ",tb1.J0148 As tb1_J0148"
        strsql &= ",tb1.J0149 As tb1_J0149"
        strsql &= " from JISY0932公 As tb1 "
        strsql &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  "  and   tb1.HCD=999 "
        '-------------------------------------------------------------

        J07033公FD15 = False

        ' Shift JISで書き込む
        Dim enc As System.Text.Encoding =
            System.Text.Encoding.GetEncoding(932)

        Dim SW_1 As New StreamWriter(pPATH, True, enc)
        fl = True
        sw1 = True

        Try
            OUTCNT = 0

            dr1 = dbj.ExecuteSql2(strsql)
            If dr1.HasRows = True Then

                While dr1.Read = True

                    Dim wNENDO As Date = dr1("tb1_NENDO")
                    Dim wNENDO1 As String = Date.Parse(dr1("tb1_NENDO")).ToString("yyyy")
                    Dim wTCD As String = Val(dr1("tb1_TCD")).ToString("00")
                    Dim wSHUBETU As String = "9"
                    ' 15 is the highest key number used in this group.
                    Dim wSTATUS_NO As String = "15"

                    wrtstr = ""
                    wrtstr = wrtstr &
                            wNENDO1 &
                            wTCD &
                            wSHUBETU &
                            wSTATUS_NO
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0141"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0142"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0143"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0145"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0146"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0147"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0148"))
                    wrtstr = wrtstr & "," & Val(dr1("tb1_J0149"))

                    ' The written line is CNM_CUT's result, not necessarily the assembled text
                    ' unchanged.
                    SW_1.WriteLine(CNM_CUT(wrtstr))

                    OUTCNT += 1
                End While
            End If

            SW_1.Close()
            fl = False

        Catch ex As Exception
            ' Wrapped like the others, with the original exception kept as the inner exception for
            ' diagnosis.
            Throw New Exception("J07033公FD15 " & ex.Message, ex)
        Finally
            If fl = True Then
                SW_1.Close()
            End If
            If sw1 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If dr1 Is Nothing = False Then
                dr1.Dispose()
            End If
        End Try

        ' True means the query ran and every matching row was written; zero matching rows also
        ' ends here with True.
        J07033公FD15 = True
    End Function

End Class
