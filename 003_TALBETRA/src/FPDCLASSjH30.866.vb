' Exports rows for one NENDO and one TCD into comma-separated text files encoded with code page
' 932 (Shift_JIS), writing one line per row read. JB41FD02, JB43FD02 and JB44FD02 read a numbered
' column set chosen by gNO from JB04002 and append to the target file. JB43FD01 and JB44FD01 read
' JB04001 over an HCD range, overwrite the file, and add a name looked up in 保険者マスタ. Each call
' resets OUTCNT, counts the lines it writes, and adds that count to the running total JISCNT. A
' call either returns True or throws an exception whose message starts with the function name.
Imports TALBETRA.FPDCLASS
Imports System.Data.Odbc
Imports System.Text
Imports System.Math
Imports System.IO
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' gNO becomes a two-digit column suffix, so gNO 3 selects HCD03, 件数03, JB001203, JB001303,
    ''' JB001603 and JB001703 and sorts by HCD03. Output lines hold the key and then five numbers.
    ''' </summary>
    Function JB41FD02(ByVal gDIV As Integer, ByVal gNO As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim jHART As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        Dim wx As String
        ' Decides whether Finally may delete the output when no rows were written. This function
        ' sets it True once the writer is open, so an appended file is never removed here.
        Dim wﾌｧｲﾙは新規作成 As Boolean = False    '区分(TRUE: 新規ﾌｧｲﾙだから,FALSE: 追記)
        ' True from when the writer opens until the normal path closes it. Finally uses it to
        ' close the writer after an exception.
        Dim wTRED As Boolean

        JB41FD02 = False
        'SQL問合せ 保険者       JB04002

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.HCD" & gNO.ToString("00") & " As tb1_HCD" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & ",tb1.件数" & gNO.ToString("00") & " As tb1_件数" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & ",tb1.JB0012" & gNO.ToString("00") & " As tb1_JB0012" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & ",tb1.JB0013" & gNO.ToString("00") & " As tb1_JB0013" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & ",tb1.JB0016" & gNO.ToString("00") & " As tb1_JB0016" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & ",tb1.JB0017" & gNO.ToString("00") & " As tb1_JB0017" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & " from JB04002 As tb1 "
        ' Single quotes in pﾈﾝﾄﾞ are doubled so that the value stays inside its literal. Val turns
        ' pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ into a number, so "13" gives 13 and non-numeric text gives 0. A row
        ' matches when any of DIV01, DIV02 or DIV03 equals gDIV.
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  "  and   (tb1.DIV01=" & gDIV & " Or tb1.DIV02=" & gDIV & " Or tb1.DIV03=" & gDIV & ")"
        SQLSTR = SQLSTR & " ORDER BY NENDO ASC , TCD ASC , HCD" & gNO.ToString("00") & " ASC "

        wTRED = False
        ' Opens the file in append mode, creating it if it is absent. This happens before the Try,
        ' so a failure to open propagates without the function-name prefix and without the Finally
        ' cleanup.
        Dim sw As StreamWriter = New StreamWriter(pPATH, True, Encoding.GetEncoding(932))
        wTRED = True
        wﾌｧｲﾙは新規作成 = True

        Try
            ' Reset per call, so that after the loop it holds only this call's line count, which
            ' Finally adds into JISCNT.
            OUTCNT = 0

            jHART = dbj.ExecuteSql2(SQLSTR)
            If jHART.HasRows Then


                Do Until jHART.Read = False

                    ' NENDO must convert to a date through both CDate and Date.Parse. If it does
                    ' not, the loop stops with an exception, and lines already written stay in the
                    ' file and are still counted.
                    Dim DBtb1_NENDO = CDate(jHART("tb1_NENDO"))
                    Dim tb1_NENDO As String
                    tb1_NENDO = Date.Parse(jHART("tb1_NENDO")).ToString("yyyy")
                    Dim tb1_TCD As String
                    tb1_TCD = Val(jHART("tb1_TCD")).ToString("00")
                    Dim tb1_HCD As String
                    tb1_HCD = jHART("tb1_HCD" & gNO.ToString("00"))

                    wx = ""
                    ' The key is the four-digit year, TCD padded to two digits and HCD padded to
                    ' three. For example, TCD 7 and HCD 42 append 07042 after the year.
                    wx = wx & Date.Parse(jHART("tb1_NENDO")).ToString("yyyy") & Val(jHART("tb1_TCD")).ToString("00") & Val(jHART("tb1_HCD" & gNO.ToString("00"))).ToString("000")
                    ' Each value passes through Val and CStr, so numeric text such as 0012 is
                    ' written as 12.
                    wx = wx & "," & CStr(Val(jHART("tb1_件数" & gNO.ToString("00"))))
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0012" & gNO.ToString("00"))))
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0013" & gNO.ToString("00"))))
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0016" & gNO.ToString("00"))))
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0017" & gNO.ToString("00"))))
                    Call sw.WriteLine(CNM_CUT(wx))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            wTRED = False
        Catch ex As Exception
            ' Keeps the original exception as the inner exception and prefixes the function name.
            ' Finally still runs before this propagates.
            Throw New Exception("JB41FD02 " & ex.Message, ex)
        Finally
            ' Only reached with wTRED True when an exception interrupted the normal close.
            If wTRED = True Then
                sw.Close()
            End If
            ' The delete needs the flag False, no lines written this call, and an existing file.
            ' Otherwise OUTCNT is added to JISCNT, and this also happens after an exception.
            If wﾌｧｲﾙは新規作成 = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If IsNothing(jHART) = False Then
                jHART.Dispose()
            End If

        End Try

        ' Reached only when nothing threw, so callers see either True or an exception, never
        ' False.
        JB41FD02 = True

    End Function
    ''' <summary>
    ''' Reads JB04001 rows whose DIV equals gDIV and whose HCD lies between gSHCD and gEHCD. It
    ''' replaces the file's contents with one line per row. Each line holds the key, the quoted name
    ''' from 保険者マスタ and JB0012.
    ''' </summary>
    Function JB43FD01(ByVal gDIV As Integer, ByVal gSHCD As Integer, ByVal gEHCD As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim jHART As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        Dim wx As String
        Dim wﾌｧｲﾙは新規作成 As Boolean = False    '区分(TRUE: 新規ﾌｧｲﾙだから,FALSE: 追記)
        Dim wTRED As Boolean

        JB43FD01 = False
        'SQL問合せ 保険者       JB04001

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ",tb1.TCD  As tb1_TCD "
        SQLSTR = SQLSTR & ",tb1.JB0012 As tb1_JB0012"
        SQLSTR = SQLSTR & " from JB04001 As tb1 "
        ' The bounds are embedded as quoted literals, so gSHCD 1 and gEHCD 120 produce between '1'
        ' and '120'.
        SQLSTR = SQLSTR & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  "  and   tb1.DIV=" & gDIV & " and " &
                  " tb1.HCD between '" & gSHCD & "' and '" & gEHCD & "' "
        SQLSTR = SQLSTR & " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

        wTRED = False
        ' Append is False, so any existing file is truncated. The flag is never set True here, so
        ' an output that receives no lines is deleted in Finally.
        Dim sw As StreamWriter = New StreamWriter(pPATH, False, Encoding.GetEncoding(932))
        wTRED = True

        Try
            OUTCNT = 0

            jHART = dbj.ExecuteSql2(SQLSTR)
            If jHART.HasRows Then


                Do Until jHART.Read = False

                    Dim DBtb1_NENDO = CDate(jHART("tb1_NENDO"))
                    Dim tb1_NENDO As String
                    tb1_NENDO = Date.Parse(jHART("tb1_NENDO")).ToString("yyyy")
                    Dim tb1_TCD As String
                    tb1_TCD = Val(jHART("tb1_TCD")).ToString("00")
                    Dim tb1_HCD As String
                    ' Looks up OLDHCD in 保険者マスタ for this row's HCD and TCD.
                    tb1_HCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & jHART("tb1_HCD") & " and TCD=" & jHART("tb1_TCD"))
                    ' A result of "0" is handled the same as no old code.
                    If tb1_HCD = "0" Then tb1_HCD = ""
                    ' The old code wins when present. For example, OLDHCD 17 gives 017 in the key,
                    ' while an empty or "0" result falls back to the row's HCD, so 42 gives 042.
                    Dim PHCD As String = If(tb1_HCD <> "", tb1_HCD, jHART("tb1_HCD"))

                    wx = ""
                    wx = wx & Date.Parse(jHART("tb1_NENDO")).ToString("yyyy") & Val(jHART("tb1_TCD")).ToString("00") & Val(PHCD).ToString("000")
                    ' The name is looked up by the row's current HCD, not by PHCD, and is written
                    ' between double quotes.
                    wx = wx & ",""" & Refer("保険者マスタ", "HNM", "TCD=" & jHART("tb1_TCD") & " AND " & "HCD" & "=" & jHART("tb1_HCD")) & """"
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0012")))
                    Call sw.WriteLine(CNM_CUT(wx))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            wTRED = False
        Catch ex As Exception
            Throw New Exception("JB43FD01 " & ex.Message, ex)
        Finally
            If wTRED = True Then
                sw.Close()
            End If
            ' With the flag still False, a call that wrote no lines, including one that failed
            ' before its first line, leaves no file behind.
            If wﾌｧｲﾙは新規作成 = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If IsNothing(jHART) = False Then
                jHART.Dispose()
            End If

        End Try

        JB43FD01 = True

    End Function

    ''' <summary>
    ''' Follows the same steps as JB41FD02, but selects only 件数 and JB0012 from column set gNO. Each
    ''' line is the key followed by two numbers.
    ''' </summary>
    Function JB43FD02(ByVal gDIV As Integer, ByVal gNO As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim jHART As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        Dim wx As String
        Dim wﾌｧｲﾙは新規作成 As Boolean = False    '区分(TRUE: 新規ﾌｧｲﾙだから,FALSE: 追記)
        Dim wTRED As Boolean

        JB43FD02 = False
        'SQL問合せ 保険者       JB04002

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        ' gNO 12 selects HCD12, 件数12 and JB001212, and the ORDER BY uses HCD12.
        SQLSTR = SQLSTR & ",tb1.HCD" & gNO.ToString("00") & " As tb1_HCD" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & ",tb1.件数" & gNO.ToString("00") & " As tb1_件数" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & ",tb1.JB0012" & gNO.ToString("00") & " As tb1_JB0012" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & " from JB04002 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  "  and   (tb1.DIV01=" & gDIV & " Or tb1.DIV02=" & gDIV & " Or tb1.DIV03=" & gDIV & ")"
        SQLSTR = SQLSTR & " ORDER BY NENDO ASC , TCD ASC , HCD" & gNO.ToString("00") & " ASC "

        wTRED = False
        ' Appends to the file, so lines from earlier calls that share pPATH are kept ahead of this
        ' call's lines.
        Dim sw As StreamWriter = New StreamWriter(pPATH, True, Encoding.GetEncoding(932))
        wTRED = True
        wﾌｧｲﾙは新規作成 = True

        Try
            OUTCNT = 0

            jHART = dbj.ExecuteSql2(SQLSTR)
            If jHART.HasRows Then


                Do Until jHART.Read = False

                    Dim DBtb1_NENDO = CDate(jHART("tb1_NENDO"))
                    Dim tb1_NENDO As String
                    tb1_NENDO = Date.Parse(jHART("tb1_NENDO")).ToString("yyyy")
                    Dim tb1_TCD As String
                    tb1_TCD = Val(jHART("tb1_TCD")).ToString("00")
                    Dim tb1_HCD As String
                    tb1_HCD = jHART("tb1_HCD" & gNO.ToString("00"))

                    wx = ""
                    ' Uses the same key layout as JB41FD02, with the year, two-digit TCD and
                    ' three-digit HCD from column set gNO.
                    wx = wx & Date.Parse(jHART("tb1_NENDO")).ToString("yyyy") & Val(jHART("tb1_TCD")).ToString("00") & Val(jHART("tb1_HCD" & gNO.ToString("00"))).ToString("000")
                    wx = wx & "," & CStr(Val(jHART("tb1_件数" & gNO.ToString("00"))))
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0012" & gNO.ToString("00"))))
                    Call sw.WriteLine(CNM_CUT(wx))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            wTRED = False
        Catch ex As Exception
            Throw New Exception("JB43FD02 " & ex.Message, ex)
        Finally
            If wTRED = True Then
                sw.Close()
            End If
            ' Because the flag was set True after opening, this branch never deletes the file, and
            ' the count always goes into JISCNT.
            If wﾌｧｲﾙは新規作成 = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If IsNothing(jHART) = False Then
                jHART.Dispose()
            End If

        End Try

        JB43FD02 = True

    End Function

    ''' <summary>
    ''' Follows the same steps as JB43FD01, and also writes JB0013, JB0014 and JB0015 after JB0012.
    ''' Each line therefore holds the key, the quoted name and four numbers.
    ''' </summary>
    Function JB44FD01(ByVal gDIV As Integer, ByVal gSHCD As Integer, ByVal gEHCD As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim jHART As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        Dim wx As String
        Dim wﾌｧｲﾙは新規作成 As Boolean = False    '区分(TRUE: 新規ﾌｧｲﾙだから,FALSE: 追記)
        Dim wTRED As Boolean

        JB44FD01 = False
        'SQL問合せ 保険者       JB04001

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ",tb1.TCD  As tb1_TCD "
        SQLSTR = SQLSTR & ",tb1.JB0012 As tb1_JB0012"
        SQLSTR = SQLSTR & ",tb1.JB0013 As tb1_JB0013"
        SQLSTR = SQLSTR & ",tb1.JB0014 As tb1_JB0014"
        SQLSTR = SQLSTR & ",tb1.JB0015 As tb1_JB0015"
        SQLSTR = SQLSTR & " from JB04001 As tb1 "
        ' The same filters as JB43FD01 apply: the doubled quotes in pﾈﾝﾄﾞ, the numeric TCD, a
        ' single DIV column equal to gDIV, and the quoted HCD bounds.
        SQLSTR = SQLSTR & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  "  and   tb1.DIV=" & gDIV & " and " &
                  " tb1.HCD between '" & gSHCD & "' and '" & gEHCD & "' "
        SQLSTR = SQLSTR & " ORDER BY NENDO ASC , TCD ASC , HCD ASC "

        wTRED = False
        ' Overwrites the file. When the query yields no rows, the file created here is removed in
        ' Finally.
        Dim sw As StreamWriter = New StreamWriter(pPATH, False, Encoding.GetEncoding(932))
        wTRED = True

        Try
            OUTCNT = 0

            jHART = dbj.ExecuteSql2(SQLSTR)
            If jHART.HasRows Then


                Do Until jHART.Read = False

                    Dim DBtb1_NENDO = CDate(jHART("tb1_NENDO"))
                    Dim tb1_NENDO As String
                    tb1_NENDO = Date.Parse(jHART("tb1_NENDO")).ToString("yyyy")
                    Dim tb1_TCD As String
                    tb1_TCD = Val(jHART("tb1_TCD")).ToString("00")
                    Dim tb1_HCD As String
                    ' The HCD used in the key comes from OLDHCD when that lookup gives something
                    ' other than "" or "0". The name lookup below still uses the row's HCD.
                    tb1_HCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & jHART("tb1_HCD") & " and TCD=" & jHART("tb1_TCD"))
                    If tb1_HCD = "0" Then tb1_HCD = ""
                    Dim PHCD As String = If(tb1_HCD <> "", tb1_HCD, jHART("tb1_HCD"))

                    wx = ""
                    wx = wx & Date.Parse(jHART("tb1_NENDO")).ToString("yyyy") & Val(jHART("tb1_TCD")).ToString("00") & Val(PHCD).ToString("000")
                    wx = wx & ",""" & Refer("保険者マスタ", "HNM", "TCD=" & jHART("tb1_TCD") & " AND " & "HCD" & "=" & jHART("tb1_HCD")) & """"
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0012")))
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0013")))
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0014")))
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0015")))
                    Call sw.WriteLine(CNM_CUT(wx))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            wTRED = False
        Catch ex As Exception
            Throw New Exception("JB44FD01 " & ex.Message, ex)
        Finally
            If wTRED = True Then
                sw.Close()
            End If
            ' Removes the empty output only when this call wrote nothing. Otherwise OUTCNT joins
            ' JISCNT.
            If wﾌｧｲﾙは新規作成 = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If IsNothing(jHART) = False Then
                jHART.Dispose()
            End If

        End Try

        JB44FD01 = True

    End Function

    ''' <summary>
    ''' Follows the same steps as JB41FD02, but writes JB0014 and JB0015 from column set gNO instead
    ''' of JB0016 and JB0017. Each line holds the key followed by five numbers.
    ''' </summary>
    Function JB44FD02(ByVal gDIV As Integer, ByVal gNO As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim jHART As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        Dim wx As String
        Dim wﾌｧｲﾙは新規作成 As Boolean = False    '区分(TRUE: 新規ﾌｧｲﾙだから,FALSE: 追記)
        Dim wTRED As Boolean

        JB44FD02 = False
        'SQL問合せ 保険者       JB04002

        SQLSTR = "select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ",tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ",tb1.HCD" & gNO.ToString("00") & " As tb1_HCD" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & ",tb1.件数" & gNO.ToString("00") & " As tb1_件数" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & ",tb1.JB0012" & gNO.ToString("00") & " As tb1_JB0012" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & ",tb1.JB0013" & gNO.ToString("00") & " As tb1_JB0013" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & ",tb1.JB0014" & gNO.ToString("00") & " As tb1_JB0014" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & ",tb1.JB0015" & gNO.ToString("00") & " As tb1_JB0015" & gNO.ToString("00") & ""
        SQLSTR = SQLSTR & " from JB04002 As tb1 "
        SQLSTR = SQLSTR & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                  "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                  "  and   (tb1.DIV01=" & gDIV & " Or tb1.DIV02=" & gDIV & " Or tb1.DIV03=" & gDIV & ")"
        SQLSTR = SQLSTR & " ORDER BY NENDO ASC , TCD ASC , HCD" & gNO.ToString("00") & " ASC "

        wTRED = False
        ' Appends with code page 932, like the other JB04002 exports, so that one file can collect
        ' output from several calls.
        Dim sw As StreamWriter = New StreamWriter(pPATH, True, Encoding.GetEncoding(932))
        wTRED = True
        wﾌｧｲﾙは新規作成 = True

        Try
            OUTCNT = 0

            jHART = dbj.ExecuteSql2(SQLSTR)
            If jHART.HasRows Then


                Do Until jHART.Read = False

                    Dim DBtb1_NENDO = CDate(jHART("tb1_NENDO"))
                    Dim tb1_NENDO As String
                    tb1_NENDO = Date.Parse(jHART("tb1_NENDO")).ToString("yyyy")
                    Dim tb1_TCD As String
                    tb1_TCD = Val(jHART("tb1_TCD")).ToString("00")
                    Dim tb1_HCD As String
                    tb1_HCD = jHART("tb1_HCD" & gNO.ToString("00"))

                    wx = ""
                    ' For example, TCD 13 and HCD05 holding 5 give 13005 after the year.
                    wx = wx & Date.Parse(jHART("tb1_NENDO")).ToString("yyyy") & Val(jHART("tb1_TCD")).ToString("00") & Val(jHART("tb1_HCD" & gNO.ToString("00"))).ToString("000")
                    wx = wx & "," & CStr(Val(jHART("tb1_件数" & gNO.ToString("00"))))
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0012" & gNO.ToString("00"))))
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0013" & gNO.ToString("00"))))
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0014" & gNO.ToString("00"))))
                    wx = wx & "," & CStr(Val(jHART("tb1_JB0015" & gNO.ToString("00"))))
                    Call sw.WriteLine(CNM_CUT(wx))
                    OUTCNT += 1
                Loop
            End If
            sw.Close()
            wTRED = False
        Catch ex As Exception
            Throw New Exception("JB44FD02 " & ex.Message, ex)
        Finally
            If wTRED = True Then
                sw.Close()
            End If
            ' The flag is True here, so existing content is never deleted. Lines written before
            ' any failure are still added to JISCNT.
            If wﾌｧｲﾙは新規作成 = False And OUTCNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OUTCNT
            End If
            If IsNothing(jHART) = False Then
                jHART.Dispose()
            End If

        End Try

        ' Returns True only after the reader is disposed and the counts are updated.
        JB44FD02 = True

    End Function

End Class
