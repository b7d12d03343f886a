' Exports yearly rows from JISY07011 as a fixed-width text file. DJOY06011Z builds a filtered
' query, reads the rows through dbj, and turns each row into one record line. It looks up extra
' insurer data through Refer and Refer2. SqlNumberLiteral2 keeps the prefecture and insurer
' numbers in the WHERE clause to plain digits. The method shares two counters with the rest of the
' class: OUTCNT, which it resets on every call, and JISCNT, which it adds to and never resets, so
' JISCNT keeps a total across calls.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes one line per matching row to gPATH, replacing any file already there. If no line is
    ''' written, the file is deleted. Failures are raised as exceptions whose message starts with
    ''' the method name, so any call that returns gives True. When the insurer number is empty,
    ''' every qualifying insurer in the prefecture is exported.
    ''' </summary>
    Public Function DJOY06011Z(
                             ByVal g開始年度 As String,
                             ByVal g終了年度 As String,
                             ByVal gPATH As String,
                             ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                             ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String
                           ) As Boolean

        'TRACK2004/09/16
        Dim dbrJ As System.Data.Odbc.OdbcDataReader = Nothing
        ' sBUF holds the SQL text. sOUT is rebuilt for each row and holds one output line.
        Dim sBUF As String = ""
        Dim sOUT As String = ""
        '
        'SQL文の設定
        '
        sBUF = "select "
        ' After the key columns come nine groups, suffixes 01 to 09. Each group has four columns:
        ' J2001nn, J2041nn, J2044nn and J2045nn. The output loop writes them in this same order.
        sBUF &= " tb1.NENDO as tb1_NENDO"
        sBUF &= ",tb1.TCD as tb1_TCD"
        sBUF &= ",tb1.HCD as tb1_HCD"
        sBUF &= ",tb1.J200101 as tb1_J200101"
        sBUF &= ",tb1.J204101 as tb1_J204101"
        sBUF &= ",tb1.J204401 as tb1_J204401"
        sBUF &= ",tb1.J204501 as tb1_J204501"
        sBUF &= ",tb1.J200102 as tb1_J200102"
        sBUF &= ",tb1.J204102 as tb1_J204102"
        sBUF &= ",tb1.J204402 as tb1_J204402"
        sBUF &= ",tb1.J204502 as tb1_J204502"
        sBUF &= ",tb1.J200103 as tb1_J200103"
        sBUF &= ",tb1.J204103 as tb1_J204103"
        sBUF &= ",tb1.J204403 as tb1_J204403"
        sBUF &= ",tb1.J204503 as tb1_J204503"
        sBUF &= ",tb1.J200104 as tb1_J200104"
        sBUF &= ",tb1.J204104 as tb1_J204104"
        sBUF &= ",tb1.J204404 as tb1_J204404"
        sBUF &= ",tb1.J204504 as tb1_J204504"
        sBUF &= ",tb1.J200105 as tb1_J200105"
        sBUF &= ",tb1.J204105 as tb1_J204105"
        sBUF &= ",tb1.J204405 as tb1_J204405"
        sBUF &= ",tb1.J204505 as tb1_J204505"
        sBUF &= ",tb1.J200106 as tb1_J200106"
        sBUF &= ",tb1.J204106 as tb1_J204106"
        sBUF &= ",tb1.J204406 as tb1_J204406"
        sBUF &= ",tb1.J204506 as tb1_J204506"
        sBUF &= ",tb1.J200107 as tb1_J200107"
        sBUF &= ",tb1.J204107 as tb1_J204107"
        sBUF &= ",tb1.J204407 as tb1_J204407"
        sBUF &= ",tb1.J204507 as tb1_J204507"
        sBUF &= ",tb1.J200108 as tb1_J200108"
        sBUF &= ",tb1.J204108 as tb1_J204108"
        sBUF &= ",tb1.J204408 as tb1_J204408"
        sBUF &= ",tb1.J204508 as tb1_J204508"
        sBUF &= ",tb1.J200109 as tb1_J200109"
        sBUF &= ",tb1.J204109 as tb1_J204109"
        sBUF &= ",tb1.J204409 as tb1_J204409"
        sBUF &= ",tb1.J204509 as tb1_J204509"
        ' These two columns come after the nine groups and form the last two numeric fields of
        ' each line.
        sBUF &= ",tb1.J2201 as tb1_J2201"
        sBUF &= ",tb1.J2205 as tb1_J2205"
        sBUF &= " from JISY07011 as tb1 "
        ' Both branches apply the same filters: a year range, an insurer that exists in 保険者マスタ,
        ' J_FPD = 1 in 報告マスタ, an HCD outside 901 to 914, and DIV = 02. The only difference is
        ' whether HCD is also pinned to one value. Quotes in the year values are doubled, so 'x'y'
        ' becomes 'x''y'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sBUF &= " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & "  tb1.TCD=" & SqlNumberLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()) & " and " _
                 & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and " _
                 & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                 & " and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                 & "  and " _
                 & "  tb1.DIV=02"
        Else 'ひとつの保険者の時
            ' A non-numeric insurer number turns into HCD=NULL. In SQL that comparison is never
            ' true, so no rows come back and the output file ends up deleted.
            sBUF &= " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & "  tb1.TCD=" & SqlNumberLiteral2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()) & " " _
                 & "  and " _
                 & "  tb1.HCD=" & SqlNumberLiteral2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()) & "" _
                 & " and " _
                 & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and " _
                 & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                 & " and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                 & "  and " _
                 & "  tb1.DIV=02 "
        End If
        'SQL文の設定終わり

        sBUF &= " ORDER BY TCD ASC , HCD ASC "

        ' Stays False only until the normal exit label sets True. Exceptions leave the method
        ' before that point.
        DJOY06011Z = False
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is the Windows Japanese Shift-JIS encoding, so Japanese text in the
            ' records is written in that form.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' OUTCNT is reset here, so the Finally block only sees the records written by this
            ' call.
            OUTCNT = 0
            ' Passing False overwrites an existing file instead of appending to it.
            sw = New System.IO.StreamWriter(gPATH, False, enc)
            dbrJ = dbj.ExecuteSql2(sBUF)
            ' With no rows, the writer is closed with nothing written. The Finally block then
            ' deletes the file because OUTCNT is 0.
            If dbrJ.HasRows = True Then
                Do Until dbrJ.Read = False
                    Dim YYMMDD As Date = dbrJ("tb1_NENDO")
                    ' Looks up the insurer's OLDHCD. A result of "0" is treated as "no old code".
                    Dim HOSNAME As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & dbrJ("tb1_HCD") & " and TCD=" & dbrJ("tb1_TCD"))
                    If HOSNAME = "0" Then
                        HOSNAME = ""
                    End If
                    ' Uses the old insurer code when one exists, otherwise the current HCD. The
                    ' chosen code goes into the insurer field of the line.
                    Dim HOSJISNO As String = If(HOSNAME <> "", HOSNAME, dbrJ("tb1_HCD")) 'パッチNO反映
                    '
                    sOUT = ""
                    ' The line begins with the last two digits of NENDO's year, then TCD padded to
                    ' 2 digits and the insurer code padded to 3. For example, TCD 1 and HCD 7 give
                    ' "01007".
                    sOUT &= DateTime.Parse(dbrJ("tb1_NENDO")).ToString("yy")
                    sOUT &= Val(dbrJ("tb1_TCD")).ToString("00")
                    sOUT &= Val(HOSJISNO).ToString("000")
                    sOUT &= "01"
                    ' Today's date is written as yyMMdd, so the same data exported on different
                    ' days gives different lines.
                    sOUT &= System.DateTime.Today.ToString("yyMMdd")         'パッチNO反映
                    ' The one-digit DIV comes from the insurer master, not from the JISY07011 row.
                    sOUT &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbrJ("tb1_HCD") & " and TCD=" & dbrJ("tb1_TCD"))).ToString("0")
                    ' The prefix before this padding is 2+2+3+2+6+1 = 16 characters. The 84 spaces
                    ' bring the header to 100 characters when every field fits its width.
                    sOUT &= New String(" "c, 84)
                    ' The text field is padded with spaces to 10 by LenB. A value whose LenB is 10
                    ' or more is appended unchanged, so the line gets longer.
                    sOUT &= If(LenB(dbrJ("tb1_J200101")) < 10, dbrJ("tb1_J200101") & New String(" "c, 10 - LenB(dbrJ("tb1_J200101"))), dbrJ("tb1_J200101"))
                    ' A signed field is 13 characters: a sign character ("0" when the value is
                    ' zero or more, "-" when it is negative) followed by 12 digits. For example,
                    ' -1234 becomes "-000000001234" and 0 becomes "0000000000000".
                    sOUT &= If(dbrJ("tb1_J204101") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204101"))).ToString("000000000000"))
                    ' The value is scaled by 100000 and always gets "0" as its sign character,
                    ' because its absolute value is used. For example, 0.12345 becomes 12345,
                    ' written as "0000000012345".
                    sOUT &= "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204401") * 100000)).ToString("000000000000").ToString
                    sOUT &= If(dbrJ("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204501"))).ToString("000000000000"))
                    sOUT &= If(LenB(dbrJ("tb1_J200102")) < 10, dbrJ("tb1_J200102") & New String(" "c, 10 - LenB(dbrJ("tb1_J200102"))), dbrJ("tb1_J200102"))
                    sOUT &= If(dbrJ("tb1_J204102") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204102"))).ToString("000000000000"))
                    sOUT &= "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204402") * 100000)).ToString("000000000000").ToString
                    sOUT &= If(dbrJ("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204502"))).ToString("000000000000"))
                    sOUT &= If(LenB(dbrJ("tb1_J200103")) < 10, dbrJ("tb1_J200103") & New String(" "c, 10 - LenB(dbrJ("tb1_J200103"))), dbrJ("tb1_J200103"))
                    sOUT &= If(dbrJ("tb1_J204103") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204103"))).ToString("000000000000"))
                    sOUT &= "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204403") * 100000)).ToString("000000000000").ToString
                    sOUT &= If(dbrJ("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204503"))).ToString("000000000000"))
                    sOUT &= If(LenB(dbrJ("tb1_J200104")) < 10, dbrJ("tb1_J200104") & New String(" "c, 10 - LenB(dbrJ("tb1_J200104"))), dbrJ("tb1_J200104"))
                    sOUT &= If(dbrJ("tb1_J204104") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204104"))).ToString("000000000000"))
                    sOUT &= "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204404") * 100000)).ToString("000000000000").ToString
                    sOUT &= If(dbrJ("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204504"))).ToString("000000000000"))
                    sOUT &= If(LenB(dbrJ("tb1_J200105")) < 10, dbrJ("tb1_J200105") & New String(" "c, 10 - LenB(dbrJ("tb1_J200105"))), dbrJ("tb1_J200105"))
                    sOUT &= If(dbrJ("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204105"))).ToString("000000000000"))
                    sOUT &= "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204405") * 100000)).ToString("000000000000").ToString
                    sOUT &= If(dbrJ("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204505"))).ToString("000000000000"))
                    sOUT &= If(LenB(dbrJ("tb1_J200106")) < 10, dbrJ("tb1_J200106") & New String(" "c, 10 - LenB(dbrJ("tb1_J200106"))), dbrJ("tb1_J200106"))
                    sOUT &= If(dbrJ("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204106"))).ToString("000000000000"))
                    sOUT &= "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204406") * 100000)).ToString("000000000000").ToString
                    sOUT &= If(dbrJ("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204506"))).ToString("000000000000"))
                    sOUT &= If(LenB(dbrJ("tb1_J200107")) < 10, dbrJ("tb1_J200107") & New String(" "c, 10 - LenB(dbrJ("tb1_J200107"))), dbrJ("tb1_J200107"))
                    sOUT &= If(dbrJ("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204107"))).ToString("000000000000"))
                    sOUT &= "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204407") * 100000)).ToString("000000000000").ToString
                    sOUT &= If(dbrJ("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204507"))).ToString("000000000000"))
                    sOUT &= If(LenB(dbrJ("tb1_J200108")) < 10, dbrJ("tb1_J200108") & New String(" "c, 10 - LenB(dbrJ("tb1_J200108"))), dbrJ("tb1_J200108"))
                    sOUT &= If(dbrJ("tb1_J204108") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204108"))).ToString("000000000000"))
                    sOUT &= "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204408") * 100000)).ToString("000000000000").ToString
                    sOUT &= If(dbrJ("tb1_J204508") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204508"))).ToString("000000000000"))
                    sOUT &= If(LenB(dbrJ("tb1_J200109")) < 10, dbrJ("tb1_J200109") & New String(" "c, 10 - LenB(dbrJ("tb1_J200109"))), dbrJ("tb1_J200109"))
                    sOUT &= If(dbrJ("tb1_J204109") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204109"))).ToString("000000000000"))
                    sOUT &= "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204409") * 100000)).ToString("000000000000").ToString
                    sOUT &= If(dbrJ("tb1_J204509") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J204509"))).ToString("000000000000"))
                    ' The two trailing signed fields use the same 13-character sign-and-12-digit
                    ' layout as the group fields.
                    sOUT &= If(dbrJ("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J2201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J2201"))).ToString("000000000000"))
                    sOUT &= If(dbrJ("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(dbrJ("tb1_J2205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbrJ("tb1_J2205"))).ToString("000000000000"))
                    ' Each group takes 10+13+13+13 = 49 characters, so nine groups take 441. Total
                    ' line length: 100 + 441 + 26 + 457 = 1024 characters before CRLF, when every
                    ' field fits its width.
                    sOUT &= New String(" "c, 457)                                              '20140107 スペース生成
                    sOUT &= vbCrLf
                    sw.Write(sOUT)
                    ' Only rows that are fully written are counted. The Finally block uses this
                    ' count to decide whether to delete the file or add to JISCNT.
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw.Close()
            GoTo DJOY06011Z_EXIT
        Catch ex As System.Exception
            ' The original exception is kept as InnerException, and its message gets the method
            ' name as a prefix.
            Throw New System.Exception("DJOY06011Z " & ex.Message, ex)
        Finally
            If sw IsNot Nothing Then sw.Dispose()
            ' Runs on both the success path and the exception path. An empty file is removed.
            ' Otherwise this call's count is added to JISCNT, the running total shared across
            ' calls.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, after the file has been handled. It is Nothing if the
            ' query was never reached.
            If dbrJ IsNot Nothing Then
                dbrJ.Dispose()
            End If
        End Try
DJOY06011Z_EXIT:
        ' Reached only through the GoTo after a normal close.
        DJOY06011Z = True
    End Function

    ''' <summary>
    ''' Guards numeric values that are built into the SQL text. Anything that is not purely digits
    ''' becomes NULL instead of being inserted as it is.
    ''' </summary>
    Private Function SqlNumberLiteral2(ByVal value As String) As String
        ' Digits with optional surrounding whitespace are allowed. " 13 " is returned as it is,
        ' while "13a", "-1" and "" all give "NULL".
        If System.Text.RegularExpressions.Regex.IsMatch(value, "^\s*[0-9]+\s*$") Then
            Return value
        End If
        Return "NULL"
    End Function
End Class
