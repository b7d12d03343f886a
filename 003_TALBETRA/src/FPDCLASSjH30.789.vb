' Exports JISY21 figures to a fixed-width text file and remaps old insurer codes held in shared
' code arrays. DJOY2100 queries JISY21 for a year range and a prefecture code, optionally narrowed
' to one insurer. It writes each row as a 1024-character line in code page 932, using 保険者マスタ
' lookups through Refer and Refer2. It resets OUTCNT for each call and adds it to JISCNT. DJRK0400
' and DJRK0400B rewrite row 2 of JISK04W1 and JISK04BW1 with current codes found through Exist and
' Refer. Each method rethrows failures with its own name in front of the message.
Imports System.Text.Encoding
Imports System.IO
Imports System.IO.Stream
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Writes the matching JISY21 rows to gPATH, replacing any existing file. It returns True when
    ''' it finishes normally; on failure it throws instead of returning False.
    ''' </summary>
    Public Function DJOY2100(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim objrs As OdbcDataReader = Nothing
        Dim mySQL As String = ""
        Dim datOUTBUF As String = ""
        ' Each column gets a tb1_ alias, and the loop below reads the row by those names. A column
        ' added here must also be read and formatted there.
        mySQL = "select "

        mySQL += " tb1.NENDO as tb1_NENDO"
        mySQL += ",tb1.TCD as tb1_TCD"
        mySQL += ",tb1.HCD as tb1_HCD"
        mySQL += ",tb1.J0011 as tb1_J0011"
        mySQL += ",tb1.J0031 as tb1_J0031"
        mySQL += ",tb1.J0041 as tb1_J0041"
        mySQL += ",tb1.J0051 as tb1_J0051"
        mySQL += ",tb1.J0061 as tb1_J0061"
        mySQL += ",tb1.J0071 as tb1_J0071"
        mySQL += ",tb1.J0081 as tb1_J0081"
        mySQL += ",tb1.J0012 as tb1_J0012"
        mySQL += ",tb1.J0032 as tb1_J0032"
        mySQL += ",tb1.J0042 as tb1_J0042"
        mySQL += ",tb1.J0052 as tb1_J0052"
        mySQL += ",tb1.J0062 as tb1_J0062"
        mySQL += ",tb1.J0072 as tb1_J0072"
        mySQL += ",tb1.J0082 as tb1_J0082"
        mySQL += ",tb1.J0013 as tb1_J0013"
        mySQL += ",tb1.J0033 as tb1_J0033"
        mySQL += ",tb1.J0043 as tb1_J0043"
        mySQL += ",tb1.J0053 as tb1_J0053"
        mySQL += ",tb1.J0063 as tb1_J0063"
        mySQL += ",tb1.J0073 as tb1_J0073"
        mySQL += ",tb1.J0083 as tb1_J0083"
        mySQL += ",tb1.J0014 as tb1_J0014"
        mySQL += ",tb1.J0034 as tb1_J0034"
        mySQL += ",tb1.J0044 as tb1_J0044"
        mySQL += ",tb1.J0054 as tb1_J0054"
        mySQL += ",tb1.J0064 as tb1_J0064"
        mySQL += ",tb1.J0074 as tb1_J0074"
        mySQL += ",tb1.J0084 as tb1_J0084"
        mySQL += ",tb1.J0016 as tb1_J0016"
        mySQL += ",tb1.J0036 as tb1_J0036"
        mySQL += ",tb1.J0046 as tb1_J0046"
        mySQL += ",tb1.J0056 as tb1_J0056"
        mySQL += ",tb1.J0066 as tb1_J0066"
        mySQL += ",tb1.J0076 as tb1_J0076"
        mySQL += ",tb1.J0086 as tb1_J0086"
        mySQL += ",tb1.J0901 as tb1_J0901"
        mySQL += ",tb1.J0902 as tb1_J0902"
        mySQL += ",tb1.J0903 as tb1_J0903"
        mySQL += ",tb1.J0904 as tb1_J0904"
        mySQL += ",tb1.J0906 as tb1_J0906"

        mySQL += " from JISY21 as tb1 "
        ' An empty insurer code selects every insurer of the prefecture; otherwise only that one
        ' insurer is selected.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year strings are quoted with single quotes doubled and compared as text with an
            ' inclusive BETWEEN. The prefecture goes through Val, so "13" gives 13 and a
            ' non-numeric value gives 0. Rows must have a 保険者マスタ entry and J_FPD = 1 in 報告マスタ, and
            ' HCD 901 to 914 are left out.
            mySQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                        "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                       " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the other branch, plus HCD equal to Val of the insurer code.
            mySQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                        "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                        "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                       " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Rows come out grouped by prefecture and then by insurer in ascending order.
        mySQL += " ORDER BY TCD ASC , HCD ASC "

        DJOY2100 = False
        Dim sw As StreamWriter = Nothing
        Try
            ' OUTCNT is shared, so it is reset here and counts only this call's lines; the Finally
            ' block depends on it.
            OUTCNT = 0
            ' False truncates any existing file. Code page 932 keeps the padding and digits one
            ' byte each.
            sw = New StreamWriter(gPATH, False, GetEncoding(932))
            objrs = dbj.ExecuteSql2(mySQL)
            If objrs.HasRows Then
                'データあり。
                While objrs.Read
                    Dim w年度 As Date = objrs("tb1_NENDO")
                    ' A nonzero OLDHCD in the master replaces the row's own HCD in the output. A
                    ' value of "0" is treated the same as none.
                    Dim sha As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & objrs("tb1_HCD") & " and TCD=" & objrs("tb1_TCD"))
                    If sha = "0" Then sha = ""
                    Dim rhcd As String = If(sha = "", objrs("tb1_HCD"), sha)

                    datOUTBUF = ""
                    ' The header is 100 characters: 2-digit year, 2-digit prefecture, 3-digit
                    ' insurer, "01", today's date as yyMMdd, a 1-digit DIV and 84 spaces.
                    datOUTBUF += Date.Parse(objrs("tb1_NENDO")).ToString("yy")
                    datOUTBUF += Val(objrs("tb1_TCD")).ToString("00")
                    datOUTBUF += Val(rhcd).ToString("000")
                    datOUTBUF += "01"
                    datOUTBUF += Date.Today.ToString("yyMMdd")
                    ' Val of an empty lookup result gives 0, so this field is "0" when no DIV is
                    ' found.
                    datOUTBUF += Val(Refer2("保険者マスタ", "DIV", "HCD=" & objrs("tb1_HCD") & " and TCD=" & objrs("tb1_TCD"))).ToString("0")
                    datOUTBUF += Space(84) '予備
                    ' Each amount is 13 characters: "0" or "-" as the sign, then 12 zero-padded
                    ' digits of the absolute value. For example, -1234 becomes "-000000001234".
                    datOUTBUF += If(objrs("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0011"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0031"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0041") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0041"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0051") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0051"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0061") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0061"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0071") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0071"))).ToString("000000000000")
                    ' J008x values are multiplied by 1000000000 before formatting, which keeps
                    ' nine decimals. For example, 0.5 becomes 500000000 and is written as
                    ' "0000500000000".
                    datOUTBUF += If(objrs("tb1_J0081") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0081") * 1000000000)).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0012"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0032") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0032"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0042") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0042"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0052") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0052"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0062") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0062"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0072") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0072"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0082") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0082") * 1000000000)).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0013"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0033") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0033"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0043") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0043"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0053") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0053"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0063") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0063"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0073") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0073"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0083") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0083") * 1000000000)).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0014") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0014"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0034") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0034"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0044") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0044"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0054") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0054"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0064") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0064"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0074") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0074"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0084") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0084") * 1000000000)).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0016"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0036") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0036"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0046") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0046"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0056") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0056"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0066") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0066"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0076") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0076"))).ToString("000000000000")
                    datOUTBUF += If(objrs("tb1_J0086") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objrs("tb1_J0086") * 1000000000)).ToString("000000000000")
                    ' The five J090x values are written as one digit each. This keeps the line
                    ' width only for values from 0 to 9.
                    datOUTBUF += Val(objrs("tb1_J0901")).ToString("0")
                    datOUTBUF += Val(objrs("tb1_J0902")).ToString("0")
                    datOUTBUF += Val(objrs("tb1_J0903")).ToString("0")
                    datOUTBUF += Val(objrs("tb1_J0904")).ToString("0")
                    datOUTBUF += Val(objrs("tb1_J0906")).ToString("0")
                    ' The trailing spaces complete the 1024-character record: 100 + 35 × 13 + 5 +
                    ' 464.
                    datOUTBUF += Space(464) '予備
                    datOUTBUF += vbCrLf

                    sw.Write(datOUTBUF)
                    ' Counts written lines; the Finally block uses the total both to delete an
                    ' empty file and to add to JISCNT.
                    OUTCNT += 1
                End While
            End If
            ' Closing flushes the buffered lines to disk before the Finally block checks the file.
            sw.Close()
        Catch ex As System.Exception
            ' The original exception is kept as the inner exception, and the method name is put in
            ' front of the message.
            Throw New System.Exception("DJOY2100 " & ex.Message, ex)
        Finally
            If sw IsNot Nothing Then sw.Dispose()
            ' When no line was written, the newly created empty file is deleted, so callers see no
            ' file at all. This block also runs after an exception, so lines already written stay
            ' and are added to JISCNT.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If
            If Not (objrs Is Nothing) Then
                objrs.Dispose()
            End If
        End Try
        ' Reached only when the Try block finished without throwing.
        DJOY2100 = True
    End Function
    ''' <summary>
    ''' Replaces old insurer codes in row 2 of JISK04W1 with current ones and returns True when
    ''' every column has been processed.
    ''' </summary>
    Public Function DJRK0400() As Boolean
        Dim i As Integer

        Dim c As Integer
        DJRK0400 = False


        Try
            ' The column count comes from the second dimension of JISYFDW2, not from JISK04W1
            ' itself.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                ' Integer.Parse throws on an empty or non-numeric code, which ends the loop
                ' through the Catch. "045" parses to 45.
                c = Integer.Parse(JISK04W1(2, i))

                ' Rows 0, 1, 3, 4 and 5 are assigned to themselves and stay unchanged.
                JISK04W1(0, i) = JISK04W1(0, i) 'コード番号
                JISK04W1(1, i) = JISK04W1(1, i) '異動年月
                ' When Exist finds an OLDKBN=1 entry for code c and the TCD taken from row 1, the
                ' HCD whose OLDHCD equals c is written as three digits; otherwise the code is left
                ' as it was. For example, old code 45 mapped to HCD 7 becomes "007".
                JISK04W1(2, i) = If(Exist(1, c, "保険者マスタ", "OLDHCD", "OLDKBN=1  and  TCD=" & JISK04W1(1, i)), Val(Refer("保険者マスタ", "HCD", "OLDKBN=1 AND OLDHCD=" & c)).ToString("000"), JISK04W1(2, i))
                JISK04W1(3, i) = JISK04W1(3, i) '資料作成年月
                JISK04W1(4, i) = JISK04W1(4, i)
                JISK04W1(5, i) = JISK04W1(5, i)
            Next
            DJRK0400 = True
        Catch ex As System.Exception
            Throw New System.Exception("DJRK0400 " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Does the same old-to-current code replacement as DJRK0400, but on JISK04BW1, with the same
    ''' loop bound from JISYFDW2.
    ''' </summary>
    Public Function DJRK0400B() As Boolean
        Dim i As Integer

        Dim c As Integer
        DJRK0400B = False


        Try
            For i = 0 To JISYFDW2.GetLength(1) - 1
                ' The code must parse as an integer; otherwise the exception is rethrown with the
                ' DJRK0400B prefix.
                c = Integer.Parse(JISK04BW1(2, i))

                JISK04BW1(0, i) = JISK04BW1(0, i) 'コード番号
                JISK04BW1(1, i) = JISK04BW1(1, i) '異動年月
                ' Only row 2 changes, and only when a mapping for the old code exists under
                ' OLDKBN=1.
                JISK04BW1(2, i) = If(Exist(1, c, "保険者マスタ", "OLDHCD", "OLDKBN=1  and  TCD=" & JISK04BW1(1, i)), Val(Refer("保険者マスタ", "HCD", "OLDKBN=1 AND OLDHCD=" & c)).ToString("000"), JISK04BW1(2, i))
                JISK04BW1(3, i) = JISK04BW1(3, i) '資料作成年月
                JISK04BW1(4, i) = JISK04BW1(4, i)
                JISK04BW1(5, i) = JISK04BW1(5, i)
            Next
            DJRK0400B = True
        Catch ex As System.Exception
            Throw New System.Exception("DJRK0400B " & ex.Message, ex)
        End Try
    End Function
End Class
