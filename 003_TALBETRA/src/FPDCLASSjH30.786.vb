' Exports the JISY102 rows that match a year range, a prefecture code and, optionally, one insurer
' code into a fixed-width Shift_JIS text file, one record per row. DJOY09021 builds a filtered
' SELECT, opens the output file and reads the rows in order. For each row it looks up the
' insurer's old code and DIV in 保険者マスタ, then appends a header, thirty signed numeric fields and
' padding. OUTCNT counts the records written in this call. Afterwards an output file with no
' records is deleted; otherwise the count is added to JISCNT.
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ' JISY102ファイル
    Public Function DJOY09021(g開始年度 As String, g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Set to True only at the exit label. Any failure leaves the method through an exception,
        ' so callers never receive False.
        Dim returnDjoy09021 As Boolean

        Dim reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Holds the one output record for the current row and is cleared at the start of each row.
        Dim wKLJISrec As String = ""
        Dim wNENDO As Date
        Dim wﾎｹﾝｼｬCD As String

        ' The thirty J columns are read later by their tb1_ alias, so their order here does not
        ' matter. The order in which they are appended below is what fixes the file layout.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0131 as tb1_J0131"
        strSQL = strSQL & ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL & ",tb1.J0133 as tb1_J0133"
        strSQL = strSQL & ",tb1.J0211 as tb1_J0211"
        strSQL = strSQL & ",tb1.J0221 as tb1_J0221"
        strSQL = strSQL & ",tb1.J0231 as tb1_J0231"
        strSQL = strSQL & ",tb1.J0232 as tb1_J0232"
        strSQL = strSQL & ",tb1.J0233 as tb1_J0233"
        strSQL = strSQL & ",tb1.J0311 as tb1_J0311"
        strSQL = strSQL & ",tb1.J0321 as tb1_J0321"
        strSQL = strSQL & ",tb1.J0331 as tb1_J0331"
        strSQL = strSQL & ",tb1.J0332 as tb1_J0332"
        strSQL = strSQL & ",tb1.J0333 as tb1_J0333"
        strSQL = strSQL & ",tb1.J0411 as tb1_J0411"
        strSQL = strSQL & ",tb1.J0421 as tb1_J0421"
        strSQL = strSQL & ",tb1.J0431 as tb1_J0431"
        strSQL = strSQL & ",tb1.J0432 as tb1_J0432"
        strSQL = strSQL & ",tb1.J0433 as tb1_J0433"
        strSQL = strSQL & ",tb1.J0511 as tb1_J0511"
        strSQL = strSQL & ",tb1.J0521 as tb1_J0521"
        strSQL = strSQL & ",tb1.J0531 as tb1_J0531"
        strSQL = strSQL & ",tb1.J0532 as tb1_J0532"
        strSQL = strSQL & ",tb1.J0533 as tb1_J0533"
        strSQL = strSQL & ",tb1.J0611 as tb1_J0611"
        strSQL = strSQL & ",tb1.J0621 as tb1_J0621"
        strSQL = strSQL & ",tb1.J0631 as tb1_J0631"
        strSQL = strSQL & ",tb1.J0632 as tb1_J0632"
        strSQL = strSQL & ",tb1.J0633 as tb1_J0633"
        strSQL = strSQL & " from JISY102 as tb1 "

        ' An empty insurer number exports every insurer of the prefecture. Both branches keep only
        ' rows whose NENDO is inside the inclusive range and whose insurer exists in 保険者マスタ for
        ' the same prefecture. The rows also need a 報告マスタ J_FPD of 1, an HCD outside '901' to
        ' '914', and a DIV of 0. The year bounds are quoted with any embedded quotes doubled. The
        ' prefecture code goes through Val, so "13" becomes 13 and non-numeric text becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and  " _
                & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "" _
                & " and  " _
                & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " _
                & " and  " _
                & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and  " _
                & " tb1.DIV=00"
        Else
            ' Same filters plus a single insurer. Val turns a code such as "001" into 1, so
            ' leading zeros are dropped before the value reaches the SQL.
            strSQL = strSQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and  " _
                & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
                & "  and  " _
                & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "" _
                & " and  " _
                & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " _
                & " and  " _
                & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and  " _
                & " tb1.DIV=00 "
        End If

        'ORDER1: 都道府県コード・保険者
        strSQL = strSQL & " ORDER BY TCD ASC , HCD ASC "

        returnDjoy09021 = False

        ' Declared outside Try so that Finally can dispose it even when opening or writing fails.
        Dim SR As StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS. Every character written is a digit, sign, blank or CRLF,
            ' so each one is a single byte and a 1024-character record is 1024 bytes.
            Dim myEncoding As Encoding = Encoding.GetEncoding(932)
            ' Reset on every call, because Finally uses it to decide whether to delete the file
            ' and how much to add to JISCNT.
            OUTCNT = 0
            ' With False as the append flag, any existing file at gPATH is truncated, so each call
            ' starts a fresh file.
            SR = New StreamWriter(gPATH, False, myEncoding)

            ' The file already exists when the query runs. If the query throws, OUTCNT is still 0
            ' and Finally removes the empty file.
            reader = dbj.ExecuteSql2(strSQL)

            ' With no rows nothing is written and OUTCNT stays 0, so Finally deletes the empty
            ' file and the method still returns True.
            If (reader.HasRows = True) Then

                While reader.Read

                    'システム年度
                    wNENDO = reader("tb1_NENDO")

                    '保険者
                    Dim wKLJICD As String
                    ' Fetches OLDHCD for this row's HCD and TCD. Both values are concatenated into
                    ' the condition without quotes.
                    wKLJICD = Refer("保険者マスタ", "OLDHCD", "HCD=" & reader("tb1_HCD") & " and TCD=" & reader("tb1_TCD"))
                    ' An OLDHCD of "0" is handled the same as no old code.
                    If wKLJICD = "0" Then
                        wKLJICD = ""
                    End If

                    ' An old code, when present, replaces HCD in the output. For example, OLDHCD
                    ' "0" was blanked above, so HCD is used.
                    wﾎｹﾝｼｬCD = If(wKLJICD <> "", wKLJICD, reader("tb1_HCD"))

                    wKLJISrec = ""
                    ' Header characters 1-2 are the last two digits of the NENDO year.
                    wKLJISrec += DateTime.Parse(reader("tb1_NENDO")).ToString("yy")
                    ' Characters 3-4 are the prefecture code, zero-padded, so 1 becomes "01".
                    wKLJISrec += Val(reader("tb1_TCD")).ToString("00")
                    ' Characters 5-7 are the insurer code, so 12 becomes "012". Val stops at the
                    ' first non-numeric character.
                    wKLJISrec += Val(wﾎｹﾝｼｬCD).ToString("000")
                    ' Characters 8-9 are the constant "01".
                    wKLJISrec += "01"
                    ' Characters 10-15 are the run date, not a value from the row, so running
                    ' again on another day changes these six characters.
                    wKLJISrec += DateTime.Today.ToString("yyMMdd")
                    ' Character 16 is the insurer's DIV from 保険者マスタ. The positions below hold only
                    ' while DIV is a single digit from 0 to 9.
                    wKLJISrec += Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader("tb1_HCD") & " and TCD=" & reader("tb1_TCD"))).ToString("0")
                    ' These 84 blanks bring the header to 100 characters (16 + 84). Each of the
                    ' thirty fields that follow is 13 characters: "0" for zero or positive, "-"
                    ' for negative, then the absolute value in 12 zero-padded digits. For example,
                    ' -345 becomes "-000000000345". J0132, J0232, J0332, J0432, J0532 and J0632
                    ' are multiplied by 100000000 first, so 0.5 becomes "0000050000000". The
                    ' widths hold while each magnitude stays below 10^12.
                    wKLJISrec += New String(" "c, 84)

                    ' J0111 	国保総額１（符号）
                    wKLJISrec += If(reader("tb1_J0111") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0111"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0111"))).ToString("000000000000"))

                    ' J0121 	国保総額２（符号）
                    wKLJISrec += If(reader("tb1_J0121") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0121"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0121"))).ToString("000000000000"))

                    ' J0131 	国保低所得Ⅰ、一部負担金等を減額した件数（符号）
                    wKLJISrec += If(reader("tb1_J0131") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0131"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0131"))).ToString("000000000000"))

                    ' J0132 	国保低所得Ⅰ、一部負担金等を減額した額（符号）
                    wKLJISrec += If(reader("tb1_J0132") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0132") * 100000000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0132") * 100000000)).ToString("000000000000"))

                    ' J0133 	国保低所得Ⅰ、一部負担金等を減額する前の額（符号）
                    wKLJISrec += If(reader("tb1_J0133") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0133"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0133"))).ToString("000000000000"))

                    ' J0211 	国保低所得Ⅱ、一部負担金等を減額した件数（符号）
                    wKLJISrec += If(reader("tb1_J0211") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0211"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0211"))).ToString("000000000000"))

                    ' J0221 	国保低所得Ⅱ、一部負担金等を減額した額（符号）
                    wKLJISrec += If(reader("tb1_J0221") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0221"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0221"))).ToString("000000000000"))

                    ' J0231 	国保低所得Ⅱ、一部負担金等を減額する前の額（符号）
                    wKLJISrec += If(reader("tb1_J0231") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0231"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0231"))).ToString("000000000000"))

                    ' J0232 	国保低所得Ⅱ、一部負担金等を減額した額（符号）
                    wKLJISrec += If(reader("tb1_J0232") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0232") * 100000000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0232") * 100000000)).ToString("000000000000"))

                    ' J0233 	国保低所得Ⅱ、一部負担金等を減額する前の額（符号）
                    wKLJISrec += If(reader("tb1_J0233") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0233"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0233"))).ToString("000000000000"))

                    ' J0311 	後期総額１（符号）
                    wKLJISrec += If(reader("tb1_J0311") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0311"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0311"))).ToString("000000000000"))

                    ' J0321 	後期総額２（符号）
                    wKLJISrec += If(reader("tb1_J0321") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0321"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0321"))).ToString("000000000000"))

                    ' J0331 	後期低所得Ⅰ、一部負担金等を減額した件数（符号）
                    wKLJISrec += If(reader("tb1_J0331") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0331"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0331"))).ToString("000000000000"))

                    ' J0332 	後期低所得Ⅰ、一部負担金等を減額した額（符号）
                    wKLJISrec += If(reader("tb1_J0332") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0332") * 100000000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0332") * 100000000)).ToString("000000000000"))

                    ' J0333 	後期低所得Ⅰ、一部負担金等を減額する前の額（符号）
                    wKLJISrec += If(reader("tb1_J0333") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0333"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0333"))).ToString("000000000000"))

                    ' J0411 	後期低所得Ⅱ、一部負担金等を減額した件数（符号）
                    wKLJISrec += If(reader("tb1_J0411") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0411"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0411"))).ToString("000000000000"))

                    ' J0421 	後期低所得Ⅱ、一部負担金等を減額した額（符号）
                    wKLJISrec += If(reader("tb1_J0421") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0421"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0421"))).ToString("000000000000"))

                    ' J0431 	後期低所得Ⅱ、一部負担金等を減額する前の額（符号）
                    wKLJISrec += If(reader("tb1_J0431") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0431"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0431"))).ToString("000000000000"))

                    ' J0432 	後期低所得Ⅱ、一部負担金等を減額した額（符号）
                    wKLJISrec += If(reader("tb1_J0432") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0432") * 100000000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0432") * 100000000)).ToString("000000000000"))

                    ' J0433 	後期低所得Ⅱ、一部負担金等を減額する前の額（符号）
                    wKLJISrec += If(reader("tb1_J0433") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0433"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0433"))).ToString("000000000000"))

                    ' J0511 	退職総額１（符号）
                    wKLJISrec += If(reader("tb1_J0511") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0511"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0511"))).ToString("000000000000"))

                    ' J0521 	退職総額２（符号）
                    wKLJISrec += If(reader("tb1_J0521") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0521"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0521"))).ToString("000000000000"))

                    ' J0531 	退職低所得Ⅰ、一部負担金等を減額した件数（符号）
                    wKLJISrec += If(reader("tb1_J0531") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0531"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0531"))).ToString("000000000000"))

                    ' J0532 	退職低所得Ⅰ、一部負担金等を減額した額（符号）
                    wKLJISrec += If(reader("tb1_J0532") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0532") * 100000000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0532") * 100000000)).ToString("000000000000"))

                    ' J0533 	退職低所得Ⅰ、一部負担金等を減額する前の額（符号）
                    wKLJISrec += If(reader("tb1_J0533") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0533"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0533"))).ToString("000000000000"))

                    ' J0611 	退職低所得Ⅱ、一部負担金等を減額した件数（符号）
                    wKLJISrec += If(reader("tb1_J0611") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0611"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0611"))).ToString("000000000000"))

                    ' J0621 	退職低所得Ⅱ、一部負担金等を減額した額（符号）
                    wKLJISrec += If(reader("tb1_J0621") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0621"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0621"))).ToString("000000000000"))

                    ' J0631 	退職低所得Ⅱ、一部負担金等を減額する前の額（符号）
                    wKLJISrec += If(reader("tb1_J0631") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0631"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0631"))).ToString("000000000000"))

                    ' J0632 	退職低所得Ⅱ、一部負担金等を減額した額（符号）
                    wKLJISrec += If(reader("tb1_J0632") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0632") * 100000000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0632") * 100000000)).ToString("000000000000"))

                    ' J0633 	退職低所得Ⅱ、一部負担金等を減額する前の額（符号）
                    wKLJISrec += If(reader("tb1_J0633") >= 0, "0" + Math.Abs(Decimal.Parse(reader("tb1_J0633"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(reader("tb1_J0633"))).ToString("000000000000"))

                    ' These 534 blanks complete the record at 1024 characters: 100 for the header
                    ' plus 30 × 13 = 390 gives 490, and 534 more makes 1024.
                    wKLJISrec += New String(" "c, 534)

                    ' The CRLF follows the 1024 characters and is not counted in them.
                    wKLJISrec = wKLJISrec & vbCrLf
                    ' Write
                    SR.Write(wKLJISrec)

                    ' Counts only records actually written. Finally uses this count for the delete
                    ' decision and for JISCNT.
                    OUTCNT += 1

                End While

            End If
            ' Closing here flushes the buffered text before the success exit. The Dispose in
            ' Finally then only releases an already closed writer.
            SR.Close()

            ' Leaving the Try block through GoTo still runs Finally before control reaches the
            ' label.
            GoTo returnDjoy09021exit

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner one. Finally still runs before the new exception reaches the caller.
            Throw New Exception("DJOY09021 " & ex.Message, ex)

        Finally
            ' Covers the paths where Close was never reached, such as an exception while reading
            ' or writing.
            If SR IsNot Nothing Then SR.Dispose()

            ' Runs on success and on failure alike. A file with no records is deleted, while a
            ' failure after some rows were written keeps the partial file and still adds its count
            ' to JISCNT.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                JISCNT += OUTCNT
            End If
            ' The reader is released last, after the file has been handled.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try

returnDjoy09021exit:
        ' Reached only through the GoTo above. Any exception leaves the method before this point.
        returnDjoy09021 = True
        Return returnDjoy09021

    End Function

End Class
