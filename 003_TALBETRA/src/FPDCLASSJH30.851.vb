' Writes rows of table JISY093公 to a comma-separated text file, with one method for each record
' kind, 09 through 14. Each kind selects its own group of J columns from the rows that match a
' given NENDO and TCD, with HCD fixed at 999. Every method takes the same path: it builds the SQL
' text, opens pPATH in append mode with code page 932 (Shift_JIS), reads rows through
' dbj.ExecuteSql2, and writes one line per row. Each line is a nine-character key followed by the
' column values. The methods share OUTCNT, which each call resets and counts up, and JISCNT, to
' which each call adds its own count, so calls made in sequence on one path append their lines and
' build a running total.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends kind 09 lines, from columns J0081 to J0089 without J0084 and J0087, to pPATH. pﾈﾝﾄﾞ
    ''' is compared to NENDO as a quoted string and pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ to TCD as a number. The method
    ''' returns True when it runs to its end; any failure inside the Try is thrown, not returned as
    ''' False.
    ''' </summary>
    Public Function J07043公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim W_hen As String = ""
        ' JFILE_flg records whether the writer still needs closing; FD1_flg is part of the delete
        ' test in the Finally.
        Dim JFILE_flg As Boolean = False
        Dim FD1_flg As Boolean = False

        sSQL = "select "
        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"
        sSQL = sSQL & ",tb1.J0081 As tb1_J0081"
        sSQL = sSQL & ",tb1.J0082 As tb1_J0082"
        sSQL = sSQL & ",tb1.J0083 As tb1_J0083"
        sSQL = sSQL & ",tb1.J0085 As tb1_J0085"
        sSQL = sSQL & ",tb1.J0086 As tb1_J0086"
        sSQL = sSQL & ",tb1.J0088 As tb1_J0088"
        sSQL = sSQL & ",tb1.J0089 As tb1_J0089"
        sSQL = sSQL & " from JISY093公 As tb1 "
        ' Single quotes in pﾈﾝﾄﾞ are doubled so that the value stays inside the SQL string
        ' literal; for example 2023' becomes '2023'''.
        sSQL = sSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val reads the leading number of the text, so "07" gives 7, "13x" gives 13, and text with
        ' no leading digits gives 0. The SQL therefore always receives a numeric literal here.
        sSQL = sSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        sSQL = sSQL & "   and   tb1.HCD=999 "
        ' The result is replaced with True only at the last line, so a caller never receives this
        ' False; a failure reaches the caller as an exception.
        J07043公FD09 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode keeps lines that earlier calls wrote to pPATH and creates the file if it is
        ' absent. The writer is opened before the Try, so an error while opening it is not wrapped
        ' by the Catch below.
        Dim fs As New System.IO.StreamWriter(pPATH, True, enc)
        JFILE_flg = True
        ' Both flags become True once the writer exists, and FD1_flg keeps that value for the rest
        ' of the call.
        FD1_flg = True
        Try
            ' OUTCNT is reset on every call, so it counts only the lines this method writes.
            OUTCNT = 0
            ' If ExecuteSql2 throws, rd stays Nothing, and the Finally checks for that before
            ' disposing.
            rd = dbj.ExecuteSql2(sSQL)
            ' With no rows, control jumps straight to closing the writer, so the file keeps its
            ' earlier content, or is left empty if this call created it.
            If Not (rd.HasRows) Then GoTo J07043公FD09_1
            Do Until Not rd.Read
                Dim wNENDO As Date = rd.Item("tb1_NENDO")
                ' Only the year of NENDO is kept; a NENDO of 2023-04-01 gives "2023".
                Dim w_NENDO As String = DateTime.Parse(rd.Item("tb1_NENDO")).ToString("yyyy")
                ' TCD is padded to two digits, so 7 becomes "07"; a value of 100 or more would
                ' give three digits and make the key longer.
                Dim w_TCD As String = Val(rd.Item("tb1_TCD")).ToString("00")
                Dim w_rc As String = "9"
                Dim w_hcd As String = "09"
                W_hen = ""
                ' The key is the year, then TCD, then "9", then the kind code. For NENDO
                ' 2023-04-01 and TCD 7 it is "2023" & "07" & "9" & "09" = "202307909".
                W_hen = W_hen & w_NENDO & w_TCD & w_rc & w_hcd
                ' Each column goes through Val and is joined as a Double, so a stored 12.00 prints
                ' as 12. A full line before CNM_CUT might read 202307909,12,0,3,5,0,1,2.
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0081"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0082"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0083"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0085"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0086"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0088"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0089"))
                ' The finished line passes through CNM_CUT before it is written, and OUTCNT counts
                ' each line written.
                fs.WriteLine(CNM_CUT(W_hen)) : OUTCNT += 1
            Loop
J07043公FD09_1:
            ' Closing inside the Try and then clearing JFILE_flg keeps the Finally from closing
            ' the writer again. If any earlier step threw, JFILE_flg is still True and the Finally
            ' closes it.
            fs.Close()
            JFILE_flg = False
        Catch oExcept As Exception
            ' The method name is prefixed to the message to show which record kind failed, and the
            ' first exception is kept as InnerException. The Finally runs before this exception
            ' leaves the method.
            Throw New Exception("J07043公FD09 " & oExcept.Message, oExcept)
        Finally
            If JFILE_flg Then
                fs.Close()
            End If

            ' FD1_flg was set True before the Try, so this test is False on every path. The Else
            ' branch therefore adds OUTCNT to JISCNT, which adds zero when no rows matched.
            If FD1_flg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            ' The reader is disposed only when the query returned one.
            If rd Is Nothing Then
            Else
                rd.Dispose()
            End If
        End Try
        J07043公FD09 = True
    End Function
    ''' <summary>
    ''' Follows the same steps as J07043公FD09 but writes kind 10, from columns J0091 to J0099
    ''' without J0094 and J0097.
    ''' </summary>
    Public Function J07043公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim W_hen As String = ""
        Dim JFILE_flg As Boolean = False
        Dim FD1_flg As Boolean = False

        sSQL = "select "
        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"
        sSQL = sSQL & ",tb1.J0091 As tb1_J0091"
        sSQL = sSQL & ",tb1.J0092 As tb1_J0092"
        sSQL = sSQL & ",tb1.J0093 As tb1_J0093"
        sSQL = sSQL & ",tb1.J0095 As tb1_J0095"
        sSQL = sSQL & ",tb1.J0096 As tb1_J0096"
        sSQL = sSQL & ",tb1.J0098 As tb1_J0098"
        sSQL = sSQL & ",tb1.J0099 As tb1_J0099"
        sSQL = sSQL & " from JISY093公 As tb1 "
        sSQL = sSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' As in kind 09, a non-numeric prefecture argument becomes TCD=0.
        sSQL = sSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        sSQL = sSQL & "   and   tb1.HCD=999 "
        J07043公FD10 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fs As New System.IO.StreamWriter(pPATH, True, enc)
        JFILE_flg = True
        FD1_flg = True
        Try
            OUTCNT = 0
            rd = dbj.ExecuteSql2(sSQL)
            ' When there are no rows the lines already in pPATH stay as they were, and the count
            ' added to JISCNT is zero.
            If Not (rd.HasRows) Then GoTo J07043公FD10_1
            Do Until Not rd.Read
                Dim wNENDO As Date = rd.Item("tb1_NENDO")
                Dim w_NENDO As String = DateTime.Parse(rd.Item("tb1_NENDO")).ToString("yyyy")
                Dim w_TCD As String = Val(rd.Item("tb1_TCD")).ToString("00")
                Dim w_rc As String = "9"
                Dim w_hcd As String = "10"
                W_hen = ""
                ' For NENDO 2023-04-01 and TCD 7 the key is "202307910".
                W_hen = W_hen & w_NENDO & w_TCD & w_rc & w_hcd
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0091"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0092"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0093"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0095"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0096"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0098"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0099"))
                fs.WriteLine(CNM_CUT(W_hen)) : OUTCNT += 1
            Loop
J07043公FD10_1:
            ' Clearing the flag after this close keeps the Finally from closing the writer a
            ' second time.
            fs.Close()
            JFILE_flg = False
        Catch oExcept As Exception
            Throw New Exception("J07043公FD10 " & oExcept.Message, oExcept)
        Finally
            If JFILE_flg Then
                fs.Close()
            End If

            If FD1_flg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' This branch is the one taken, because FD1_flg is True here as well.
                JISCNT += OUTCNT
            End If

            If rd Is Nothing Then
            Else
                rd.Dispose()
            End If
        End Try
        J07043公FD10 = True
    End Function
    ''' <summary>
    ''' Follows the same steps as J07043公FD09 but writes kind 11, from columns J0101 to J0109
    ''' without J0104 and J0107.
    ''' </summary>
    Public Function J07043公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim W_hen As String = ""
        Dim JFILE_flg As Boolean = False
        Dim FD1_flg As Boolean = False

        sSQL = "select "
        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"
        sSQL = sSQL & ",tb1.J0101 As tb1_J0101"
        sSQL = sSQL & ",tb1.J0102 As tb1_J0102"
        sSQL = sSQL & ",tb1.J0103 As tb1_J0103"
        sSQL = sSQL & ",tb1.J0105 As tb1_J0105"
        sSQL = sSQL & ",tb1.J0106 As tb1_J0106"
        sSQL = sSQL & ",tb1.J0108 As tb1_J0108"
        sSQL = sSQL & ",tb1.J0109 As tb1_J0109"
        sSQL = sSQL & " from JISY093公 As tb1 "
        sSQL = sSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sSQL = sSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        sSQL = sSQL & "   and   tb1.HCD=999 "
        J07043公FD11 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fs As New System.IO.StreamWriter(pPATH, True, enc)
        JFILE_flg = True
        FD1_flg = True
        Try
            OUTCNT = 0
            rd = dbj.ExecuteSql2(sSQL)
            If Not (rd.HasRows) Then GoTo J07043公FD11_1
            Do Until Not rd.Read
                Dim wNENDO As Date = rd.Item("tb1_NENDO")
                Dim w_NENDO As String = DateTime.Parse(rd.Item("tb1_NENDO")).ToString("yyyy")
                Dim w_TCD As String = Val(rd.Item("tb1_TCD")).ToString("00")
                Dim w_rc As String = "9"
                Dim w_hcd As String = "11"
                W_hen = ""
                ' For NENDO 2023-04-01 and TCD 7 the key is "202307911", followed by seven values.
                W_hen = W_hen & w_NENDO & w_TCD & w_rc & w_hcd
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0101"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0102"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0103"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0105"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0106"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0108"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0109"))
                fs.WriteLine(CNM_CUT(W_hen)) : OUTCNT += 1
            Loop
J07043公FD11_1:
            fs.Close()
            JFILE_flg = False
        Catch oExcept As Exception
            ' The wrapped message starts with this method's name, so kind 11 failures can be told
            ' apart from the others.
            Throw New Exception("J07043公FD11 " & oExcept.Message, oExcept)
        Finally
            If JFILE_flg Then
                fs.Close()
            End If

            If FD1_flg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If rd Is Nothing Then
            Else
                rd.Dispose()
            End If
        End Try
        J07043公FD11 = True
    End Function
    ''' <summary>
    ''' Follows the same steps as J07043公FD09 but writes kind 12, from columns J0111 to J0119
    ''' without J0114 and J0117.
    ''' </summary>
    Public Function J07043公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim W_hen As String = ""
        Dim JFILE_flg As Boolean = False
        Dim FD1_flg As Boolean = False

        sSQL = "select "
        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"
        sSQL = sSQL & ",tb1.J0111 As tb1_J0111"
        sSQL = sSQL & ",tb1.J0112 As tb1_J0112"
        sSQL = sSQL & ",tb1.J0113 As tb1_J0113"
        sSQL = sSQL & ",tb1.J0115 As tb1_J0115"
        sSQL = sSQL & ",tb1.J0116 As tb1_J0116"
        sSQL = sSQL & ",tb1.J0118 As tb1_J0118"
        sSQL = sSQL & ",tb1.J0119 As tb1_J0119"
        sSQL = sSQL & " from JISY093公 As tb1 "
        sSQL = sSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sSQL = sSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        sSQL = sSQL & "   and   tb1.HCD=999 "
        J07043公FD12 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fs As New System.IO.StreamWriter(pPATH, True, enc)
        JFILE_flg = True
        FD1_flg = True
        Try
            OUTCNT = 0
            rd = dbj.ExecuteSql2(sSQL)
            If Not (rd.HasRows) Then GoTo J07043公FD12_1
            Do Until Not rd.Read
                Dim wNENDO As Date = rd.Item("tb1_NENDO")
                Dim w_NENDO As String = DateTime.Parse(rd.Item("tb1_NENDO")).ToString("yyyy")
                Dim w_TCD As String = Val(rd.Item("tb1_TCD")).ToString("00")
                Dim w_rc As String = "9"
                Dim w_hcd As String = "12"
                W_hen = ""
                ' For NENDO 2023-04-01 and TCD 7 the key is "202307912".
                W_hen = W_hen & w_NENDO & w_TCD & w_rc & w_hcd
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0111"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0112"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0113"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0115"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0116"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0118"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0119"))
                fs.WriteLine(CNM_CUT(W_hen)) : OUTCNT += 1
            Loop
J07043公FD12_1:
            fs.Close()
            JFILE_flg = False
        Catch oExcept As Exception
            Throw New Exception("J07043公FD12 " & oExcept.Message, oExcept)
        Finally
            If JFILE_flg Then
                fs.Close()
            End If

            If FD1_flg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT accumulates across every kind written, while OUTCNT covers this call
                ' only.
                JISCNT += OUTCNT
            End If

            If rd Is Nothing Then
            Else
                rd.Dispose()
            End If
        End Try
        J07043公FD12 = True
    End Function
    ''' <summary>
    ''' Writes kind 13, which selects only J0121 and J0122, so each line holds the key and two
    ''' values; the open, count, close and cleanup steps match J07043公FD09.
    ''' </summary>
    Public Function J07043公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim W_hen As String = ""
        Dim JFILE_flg As Boolean = False
        Dim FD1_flg As Boolean = False

        sSQL = "select "
        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"
        sSQL = sSQL & ",tb1.J0121 As tb1_J0121"
        sSQL = sSQL & ",tb1.J0122 As tb1_J0122"
        sSQL = sSQL & " from JISY093公 As tb1 "
        sSQL = sSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sSQL = sSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        sSQL = sSQL & "   and   tb1.HCD=999 "
        J07043公FD13 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fs As New System.IO.StreamWriter(pPATH, True, enc)
        JFILE_flg = True
        FD1_flg = True
        Try
            OUTCNT = 0
            rd = dbj.ExecuteSql2(sSQL)
            If Not (rd.HasRows) Then GoTo J07043公FD13_1
            Do Until Not rd.Read
                Dim wNENDO As Date = rd.Item("tb1_NENDO")
                Dim w_NENDO As String = DateTime.Parse(rd.Item("tb1_NENDO")).ToString("yyyy")
                Dim w_TCD As String = Val(rd.Item("tb1_TCD")).ToString("00")
                Dim w_rc As String = "9"
                Dim w_hcd As String = "13"
                W_hen = ""
                W_hen = W_hen & w_NENDO & w_TCD & w_rc & w_hcd
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0121"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0122"))
                ' A line here looks like 202307913,4,6 before CNM_CUT.
                fs.WriteLine(CNM_CUT(W_hen)) : OUTCNT += 1
            Loop
J07043公FD13_1:
            fs.Close()
            JFILE_flg = False
        Catch oExcept As Exception
            Throw New Exception("J07043公FD13 " & oExcept.Message, oExcept)
        Finally
            If JFILE_flg Then
                fs.Close()
            End If

            ' This test is False on every path, as in the other kinds, so OUTCNT is added to
            ' JISCNT.
            If FD1_flg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            If rd Is Nothing Then
            Else
                rd.Dispose()
            End If
        End Try
        J07043公FD13 = True
    End Function
    ''' <summary>
    ''' Writes kind 14 with eight values, J0131 to J0139 without J0134. Unlike kinds 09 to 12, it
    ''' includes the digit-7 column J0137; the control flow is the same as in J07043公FD09.
    ''' </summary>
    Public Function J07043公FD14(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim W_hen As String = ""
        Dim JFILE_flg As Boolean = False
        Dim FD1_flg As Boolean = False

        sSQL = "select "
        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ",tb1.TCD As tb1_TCD"
        sSQL = sSQL & ",tb1.J0131 As tb1_J0131"
        sSQL = sSQL & ",tb1.J0132 As tb1_J0132"
        sSQL = sSQL & ",tb1.J0133 As tb1_J0133"
        sSQL = sSQL & ",tb1.J0135 As tb1_J0135"
        sSQL = sSQL & ",tb1.J0136 As tb1_J0136"
        sSQL = sSQL & ",tb1.J0137 As tb1_J0137"
        sSQL = sSQL & ",tb1.J0138 As tb1_J0138"
        sSQL = sSQL & ",tb1.J0139 As tb1_J0139"
        sSQL = sSQL & " from JISY093公 As tb1 "
        sSQL = sSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sSQL = sSQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        sSQL = sSQL & "   and   tb1.HCD=999 "
        J07043公FD14 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim fs As New System.IO.StreamWriter(pPATH, True, enc)
        JFILE_flg = True
        FD1_flg = True
        Try
            OUTCNT = 0
            rd = dbj.ExecuteSql2(sSQL)
            If Not (rd.HasRows) Then GoTo J07043公FD14_1
            Do Until Not rd.Read
                Dim wNENDO As Date = rd.Item("tb1_NENDO")
                Dim w_NENDO As String = DateTime.Parse(rd.Item("tb1_NENDO")).ToString("yyyy")
                Dim w_TCD As String = Val(rd.Item("tb1_TCD")).ToString("00")
                Dim w_rc As String = "9"
                Dim w_hcd As String = "14"
                W_hen = ""
                ' For NENDO 2023-04-01 and TCD 7 the key is "202307914", followed by eight
                ' comma-separated values.
                W_hen = W_hen & w_NENDO & w_TCD & w_rc & w_hcd
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0131"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0132"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0133"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0135"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0136"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0137"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0138"))
                W_hen = W_hen & "," & Val(rd.Item("tb1_J0139"))
                fs.WriteLine(CNM_CUT(W_hen)) : OUTCNT += 1
            Loop
J07043公FD14_1:
            ' An error while reading rows skips this close; the writer is then closed in the
            ' Finally because JFILE_flg is still True.
            fs.Close()
            JFILE_flg = False
        Catch oExcept As Exception
            Throw New Exception("J07043公FD14 " & oExcept.Message, oExcept)
        Finally
            If JFILE_flg Then
                fs.Close()
            End If

            If FD1_flg = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If

            ' rd is Nothing when ExecuteSql2 threw, and disposal is skipped in that case.
            If rd Is Nothing Then
            Else
                rd.Dispose()
            End If
        End Try
        ' The method reaches this line only when no exception was raised, so True means the rows
        ' were appended to pPATH.
        J07043公FD14 = True
    End Function
End Class
