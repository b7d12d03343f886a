' Writes the JISY062 rows for a year range and one prefecture code, optionally narrowed to one
' insurer code, into a fixed-width Shift_JIS text file with one CRLF-ended record per row.
' DJOY0502 builds the SQL, runs it through the shared dbj connection, and reads the rows in
' prefecture and insurer order. For each row it looks up the old insurer code and DIV in 保険者マスタ
' through Refer and Refer2, then writes a 100-character header and 34 signed amounts, padded to
' 1024 characters. 数字コード checks the two codes before they are placed unquoted in the SQL. The
' shared counters OUTCNT and JISCNT are updated, and a run that writes no record deletes its
' output file.
Partial Public Class FPDCLASSjH30

#Region "DJOY0502"
    ''' <summary>
    ''' Returns True whenever it completes, because rtn is set to True only after the Try block.
    ''' Failures reach the caller as exceptions, so a False result is never seen.
    ''' </summary>
    Function DJOY0502(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rtn As Boolean
        ' Declared as Object, so the ExecuteSql2 call on it is late-bound.
        Dim cnAdo As Object 'ADODB.Connection
        Dim rsAdo As System.Data.Odbc.OdbcDataReader
        Dim sql As String
        ' Holds one complete record at a time and is rebuilt from empty for each row.
        Dim OUTDAT As String = ""

        'SQL文作成
        sql = "select " &
                       " tb1.NENDO as tb1_NENDO" & _
                       ",tb1.TCD as tb1_TCD" & _
                       ",tb1.HCD as tb1_HCD" & _
                       ",tb1.J0011 as tb1_J0011" & _
                       ",tb1.J0012 as tb1_J0012" & _
                       ",tb1.J0013 as tb1_J0013" & _
                       ",tb1.J0016 as tb1_J0016" & _
                       ",tb1.J0021 as tb1_J0021" & _
                       ",tb1.J0022 as tb1_J0022" & _
                       ",tb1.J0023 as tb1_J0023" & _
                       ",tb1.J0026 as tb1_J0026" & _
                       ",tb1.J0032 as tb1_J0032" & _
                       ",tb1.J0042 as tb1_J0042" & _
                       ",tb1.J0051 as tb1_J0051" & _
                       ",tb1.J0052 as tb1_J0052" & _
                       ",tb1.J0053 as tb1_J0053" & _
                       ",tb1.J0056 as tb1_J0056" & _
                       ",tb1.J0061 as tb1_J0061" & _
                       ",tb1.J0062 as tb1_J0062" & _
                       ",tb1.J0063 as tb1_J0063" & _
                       ",tb1.J0066 as tb1_J0066" & _
                       ",tb1.J0071 as tb1_J0071" & _
                       ",tb1.J0072 as tb1_J0072" & _
                       ",tb1.J0073 as tb1_J0073" & _
                       ",tb1.J0076 as tb1_J0076" & _
                       ",tb1.J0081 as tb1_J0081" & _
                       ",tb1.J0082 as tb1_J0082" & _
                       ",tb1.J0083 as tb1_J0083" & _
                       ",tb1.J0086 as tb1_J0086" & _
                       ",tb1.J0091 as tb1_J0091" & _
                       ",tb1.J0092 as tb1_J0092" & _
                       ",tb1.J0093 as tb1_J0093" & _
                       ",tb1.J0096 as tb1_J0096" & _
                       ",tb1.J0101 as tb1_J0101" & _
                       ",tb1.J0102 as tb1_J0102" & _
                       ",tb1.J0103 as tb1_J0103" & _
                       ",tb1.J0106 as tb1_J0106" & _
                       " from JISY062 as tb1 "
        ' The SQL is built before the Try block. A non-numeric code therefore throws 数字コード's
        ' ArgumentException directly: no file is opened, OUTCNT is untouched, and the message is
        ' not wrapped. An empty insurer code selects every insurer in the prefecture. Both
        ' branches also require a matching 保険者マスタ row and a 報告マスタ J_FPD of 1, exclude HCD 901 to
        ' 914, and require DIV=00.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are compared as quoted strings, with any single quote doubled so a
            ' value cannot end the literal early.
            sql += " where  tb1.NENDO between " + "'" + Replace(g開始年度, "'", "''") + "'" + " and " + "'" + Replace(g終了年度, "'", "''") + "'" +
                    "  " +
                    " and  " +
                    " tb1.TCD=" + 数字コード(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) +
                    " and  " +
                    " EXISTS" +
                    "(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and  " +
                    " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " +
                    " and  " +
                    " HCD=tb1.HCD)=1 " +
                    "and  " +
                    "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" +
                    "  " +
                    " and  " +
                    " tb1.DIV=00"
        Else
            ' Identical to the other branch except for the added tb1.HCD filter on the validated
            ' insurer code.
            sql += " where  tb1.NENDO between " + "'" + Replace(g開始年度, "'", "''") + "'" + " and " + "'" + Replace(g終了年度, "'", "''") + "'" &
                    "  " +
                    " and  " +
                    " tb1.TCD=" + 数字コード(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) +
                    "  " +
                    " and  " +
                    " tb1.HCD=" + 数字コード(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) +
                    " and  " +
                    " EXISTS" +
                    "(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " +
                    " and  " +
                    " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " +
                    " and  " +
                    " HCD=tb1.HCD)=1 " +
                    "and  " +
                    "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" +
                    "  " +
                    " and  " +
                    " tb1.DIV=00 "
        End If
        ' Ordering by TCD and then HCD groups the output by prefecture first and insurer second.
        sql += " ORDER BY TCD ASC , HCD ASC "
        rtn = False
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS. Every character written is ASCII, so each record is one
            ' byte per character.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Reset before the file is opened so that the Finally check sees only this run's
            ' count, even when an exception occurs.
            OUTCNT = 0
            ' Passing False overwrites any existing file at gPATH rather than appending to it.
            sw = New System.IO.StreamWriter(gPATH, False, enc)

            cnAdo = dbj
            ' The late-bound result is cast to an OdbcDataReader so its columns can be read by
            ' alias name.
            rsAdo = CType(cnAdo.ExecuteSql2(sql), System.Data.Odbc.OdbcDataReader)
            ' With no rows the file is closed empty, and the Finally block then deletes it because
            ' OUTCNT is still 0.
            If rsAdo.HasRows = True Then
                While rsAdo.Read()

                    Dim wNENDO As Date = rsAdo("tb1_NENDO")

                    ' Fetches this insurer's OLDHCD. The key values come straight from the reader
                    ' and are spliced into the condition unquoted.
                    Dim wk_HCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & rsAdo("tb1_HCD") & " and TCD=" & rsAdo("tb1_TCD"))
                    ' An OLDHCD of "0" counts as having no old code.
                    If wk_HCD = "0" Then
                        wk_HCD = ""
                    End If

                    ' Chooses which code goes into the record. For example, OLDHCD "123" puts 123
                    ' in the insurer field, while OLDHCD "0" (blanked above) falls back to
                    ' tb1_HCD.
                    Dim wk_HCD2 As String = If(wk_HCD <> "", wk_HCD, rsAdo("tb1_HCD"))


                    ' The header is built as follows: 2-digit year from NENDO, 2-digit TCD,
                    ' 3-digit insurer code, the constant "01", today's date as yyMMdd, 1-digit
                    ' DIV, then 84 spaces. Its length is 2+2+3+2+6+1+84 = 100. Example: NENDO
                    ' 2021-04-01, TCD 13 and insurer "5" give "2113005" followed by "01". Val
                    ' turns a non-numeric text into 0, and a value wider than its format widens
                    ' the field.
                    OUTDAT = ""
                    '年度
                    OUTDAT = OUTDAT + DateTime.Parse(rsAdo("tb1_NENDO")).ToString("yy")
                    '都道府県 
                    OUTDAT = OUTDAT + Val(rsAdo("tb1_TCD")).ToString("00")
                    '保険者 
                    OUTDAT = OUTDAT + Val(wk_HCD2).ToString("000")
                    '店校別
                    OUTDAT = OUTDAT + "01"
                    '処理年月日
                    OUTDAT = OUTDAT + System.DateTime.Today.ToString("yyMMdd")
                    '事業区分
                    OUTDAT = OUTDAT + Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsAdo("tb1_HCD") & " and TCD=" & rsAdo("tb1_TCD"))).ToString("0")
                    '予備
                    OUTDAT = OUTDAT + New String(" ", 84)
                    '前月療養給付費等分一般（項目1）
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0011"))).ToString("000000000000"))
                    '今月支払療養給付費等分一般（項目2）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0012") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0012"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0012"))).ToString("000000000000"))
                    '減額査定額（項目4）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0013") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0013"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0013"))).ToString("000000000000"))
                    '累計（項目5）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0016") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0016"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0016"))).ToString("000000000000"))
                    '前月訪問看護分一般（項目6）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0021") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0021"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0021"))).ToString("000000000000"))
                    '今月療養給付費等分一般（項目7）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0022") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0022"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0022"))).ToString("000000000000"))
                    '減額査定額（項目9）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0023") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0023"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0023"))).ToString("000000000000"))
                    '累計（項目10）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0026") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0026"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0026"))).ToString("000000000000"))
                    '前月計（項目11）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0032") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0032"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0032"))).ToString("000000000000"))
                    '今月計（項目12）
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0042") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0042"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0042"))).ToString("000000000000"))
                    '減額査定額（項目13）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0051") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0051"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0051"))).ToString("000000000000"))
                    '累計（項目14）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0052") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0052"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0052"))).ToString("000000000000"))
                    '前月訪問看護分一般（項目15）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0053") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0053"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0053"))).ToString("000000000000"))
                    '今月療養給付費等分一般（項目16）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0056") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0056"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0056"))).ToString("000000000000"))
                    '減額査定額（項目21）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0061") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0061"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0061"))).ToString("000000000000"))
                    '累計（項目22）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0062") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0062"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0062"))).ToString("000000000000"))
                    '前月訪問看護分一般（項目23）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0063") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0063"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0063"))).ToString("000000000000"))
                    '今月療養給付費等分一般（項目24）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0066") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0066"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0066"))).ToString("000000000000"))
                    '減額査定額（項目27）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0071") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0071"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0071"))).ToString("000000000000"))
                    '累計（項目28）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0072") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0072"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0072"))).ToString("000000000000"))
                    '前月訪問看護分一般（項目29）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0073") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0073"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0073"))).ToString("000000000000"))
                    '今月療養給付費等分一般（項目30）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0076") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0076"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0076"))).ToString("000000000000"))
                    '減額査定額（項目33）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0081") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0081"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0081"))).ToString("000000000000"))
                    '累計（項目34）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0082") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0082"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0082"))).ToString("000000000000"))
                    '前月訪問看護分一般（項目35）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0083") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0083"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0083"))).ToString("000000000000"))
                    '今月療養給付費等分一般（項目36）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0086") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0086"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0086"))).ToString("000000000000"))
                    '減額査定額（項目39）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0091") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0091"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0091"))).ToString("000000000000"))
                    '累計（項目40）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0092") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0092"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0092"))).ToString("000000000000"))
                    '前月訪問看護分一般（項目41）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0093") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0093"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0093"))).ToString("000000000000"))
                    '今月療養給付費等分一般（項目42）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0096") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0096"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0096"))).ToString("000000000000"))
                    '減額査定額（項目45）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0101") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0101"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0101"))).ToString("000000000000"))
                    '累計（項目46）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0102") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0102"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0102"))).ToString("000000000000"))
                    '前月訪問看護分一般（項目47）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0103") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0103"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0103"))).ToString("000000000000"))
                    '今月療養給付費等分一般（項目48）  
                    OUTDAT = OUTDAT + If(rsAdo("tb1_J0106") >= 0, "0" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0106"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rsAdo("tb1_J0106"))).ToString("000000000000"))
                    ' Each amount above takes 13 characters: "0" for zero or more, or "-" for a
                    ' negative value, then the absolute value padded to 12 digits. For example,
                    ' 1500 becomes "0000000001500" and -1500 becomes "-000000001500". The 34
                    ' amounts give 442 characters, making 542 in all, and these 482 spaces bring
                    ' the record to 1024 characters.
                    OUTDAT = OUTDAT + New String(" ", 482)

                    ' The line ending is appended by hand because the record is written with
                    ' Write, not WriteLine.
                    OUTDAT = OUTDAT + vbCrLf
                    sw.Write(OUTDAT)

                    ' Counts only records actually written, and drives both the delete-or-count
                    ' choice and the JISCNT total in Finally.
                    OUTCNT += 1
                End While
            End If
            ' Closing here flushes the file on success. The second Close in Finally does nothing
            ' further, because a StreamWriter may be closed more than once.
            sw.Close()
        Catch ex As Exception
            ' Adds the method name to the message and keeps the original exception as the inner
            ' exception.
            Throw New Exception("DJOY0502 " & ex.Message, ex)
        Finally
            ' Ensures the file handle is released before the file may be deleted below; otherwise
            ' the delete could fail on an open file.
            If sw IsNot Nothing Then
                sw.Close()
            End If
            ' An output file with no records is removed, including one left behind by a failure
            ' before the first record. After a failure partway through, the records already
            ' written stay in the file and are still added to JISCNT.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If
            ' rsAdo is still Nothing if the failure came before the query returned.
            If Not rsAdo Is Nothing Then
                rsAdo.Dispose()
            End If
        End Try
        rtn = True
        Return rtn
    End Function

    ''' <summary>
    ''' Accepts only codes made of ASCII digits and returns them trimmed, because TCD and HCD are
    ''' placed in the SQL without quotes. For example, " 13 " returns "13", while "", Nothing and
    ''' "1a" all throw.
    ''' </summary>
    Private Shared Function 数字コード(ByVal value As String) As String
        ' Nothing becomes an empty string, which then fails the digit check below instead of
        ' raising a null error.
        Dim s As String = If(value, "").Trim()
        ' \A and \z anchor the whole string, so a trailing newline is not accepted. [0-9] also
        ' rejects the full-width and other Unicode digits that \d would allow.
        If Not System.Text.RegularExpressions.Regex.IsMatch(s, "\A[0-9]+\z") Then
            Throw New ArgumentException("DJOY0502 コードが数字ではありません: " & s)
        End If
        Return s
    End Function
#End Region

End Class
