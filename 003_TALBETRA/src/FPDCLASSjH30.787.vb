' Writes selected JISY102 rows for a year range and one prefecture code, optionally narrowed to
' one insurer code, into a fixed-width text file encoded with code page 932, one record per row.
' DJOY09022 builds the SQL text, reads the rows through dbj.ExecuteSql2, fetches extra insurer
' columns per row with Refer and Refer2, and appends each formatted record to the file. It shares
' two counters with the rest of the class: OUTCNT is reset and counted on each call, and its final
' value is added to JISCNT. A call that writes no record leaves no file behind, and any failure is
' rethrown with the method name in front.
Partial Public Class FPDCLASSjH30


    Public Function DJOY09022(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS1 As System.Data.Odbc.OdbcDataReader = Nothing


        Dim SqlString As String = ""
        Dim strin As String = ""


        ' Selects NENDO, TCD, HCD and twenty amount columns in four groups of five (J02, J03, J05,
        ' J06), each aliased with a tb1_ prefix so the reader below can index by alias.
        SqlString = "select "
        SqlString &= " tb1.NENDO as tb1_NENDO"
        SqlString &= ",tb1.TCD as tb1_TCD"
        SqlString &= ",tb1.HCD as tb1_HCD"
        SqlString &= ",tb1.J0211 as tb1_J0211"
        SqlString &= ",tb1.J0221 as tb1_J0221"
        SqlString &= ",tb1.J0231 as tb1_J0231"
        SqlString &= ",tb1.J0232 as tb1_J0232"
        SqlString &= ",tb1.J0233 as tb1_J0233"
        SqlString &= ",tb1.J0311 as tb1_J0311"
        SqlString &= ",tb1.J0321 as tb1_J0321"
        SqlString &= ",tb1.J0331 as tb1_J0331"
        SqlString &= ",tb1.J0332 as tb1_J0332"
        SqlString &= ",tb1.J0333 as tb1_J0333"
        SqlString &= ",tb1.J0511 as tb1_J0511"
        SqlString &= ",tb1.J0521 as tb1_J0521"
        SqlString &= ",tb1.J0531 as tb1_J0531"
        SqlString &= ",tb1.J0532 as tb1_J0532"
        SqlString &= ",tb1.J0533 as tb1_J0533"
        SqlString &= ",tb1.J0611 as tb1_J0611"
        SqlString &= ",tb1.J0621 as tb1_J0621"
        SqlString &= ",tb1.J0631 as tb1_J0631"
        SqlString &= ",tb1.J0632 as tb1_J0632"
        SqlString &= ",tb1.J0633 as tb1_J0633"
        SqlString &= " from JISY102 as tb1 "


        ' Both branches apply the same filters, and the Else branch only adds an HCD match. The
        ' year bounds are quoted with apostrophes doubled, while TCD and HCD are joined in without
        ' quotes and so act as numeric literals. A row is kept only when its insurer exists in
        ' 保険者マスタ for the same TCD, 報告マスタ has J_FPD = 1 for it, HCD is not 901 through 914, and DIV
        ' is 01.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SqlString &= " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
            & "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "" _
            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903'" _
            & " and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908'" _
            & " and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
            & "   and   tb1.DIV=01"
        Else
            SqlString &= " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
            & "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "" _
            & "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
            & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903'" _
            & " and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908'" _
            & " and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
            & "   and   tb1.DIV=01 "
        End If

        ' This ordering fixes the order of records in the output file.
        SqlString &= " ORDER BY TCD ASC , HCD ASC "


        ' A failure leaves through the rethrow in Catch, so a normal return always yields True.
        DJOY09022 = False

        Dim fs1 As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS, and every character written here is ASCII, so each
            ' character takes one byte and the record length in bytes equals its length in
            ' characters.
            Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            OUTCNT = 0
            ' Passing False for append means any existing file at gPATH is overwritten.
            fs1 = New System.IO.StreamWriter(gPATH, False, sjis)

            'データレーダへカーソルセット
            RS1 = dbj.ExecuteSql2(SqlString)
            If RS1.HasRows Then


                Do Until RS1.Read = False
                    Dim nendo_ As Date = RS1("tb1_NENDO")
                    ' OLDHCD from 保険者マスタ replaces the current HCD in the record when present. A
                    ' value of "0" is treated as absent, so the record falls back to tb1_HCD.
                    Dim ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & RS1("tb1_HCD") & " and TCD=" & RS1("tb1_TCD"))
                    If ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "0" Then ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = ""
                    Dim ﾎｹﾝｼｬﾊﾞﾝｺﾞｳA As String = If(ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <> "", ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, RS1("tb1_HCD"))

                    '確報　CSV編集

                    strin = ""

                    ' The 100-character header holds a 2-digit year from NENDO, a 2-digit TCD, a
                    ' 3-digit insurer number, a literal "01", today's date as yyMMdd, a 1-digit
                    ' DIV from 保険者マスタ and 84 spaces (2+2+3+2+6+1+84 = 100).
                    strin &= Date.Parse(RS1("tb1_NENDO")).ToString("yy")                                                          '年度
                    strin &= Val(RS1("tb1_TCD")).ToString("00")                                                                       ' 都道府県
                    strin &= Val(ﾎｹﾝｼｬﾊﾞﾝｺﾞｳA).ToString("000")                                                                         ' 保険者番号
                    strin &= "01"
                    strin &= Date.Today().ToString("yyMMdd")                                                                       'データの出力日
                    strin &= Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS1("tb1_HCD") & " and TCD=" & RS1("tb1_TCD"))).ToString("0")                           '形式区分
                    strin &= Space(84)                                                                                              'スペース

                    ' Each of the twenty amounts takes 13 characters: "0" for zero or positive,
                    ' "-" for negative, then the absolute value zero-padded to 12 digits, so -1234
                    ' becomes "-000000001234". The format string rounds away any fraction.
                    strin &= If(RS1("tb1_J0211") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0211"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0221") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0221"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0221"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0231") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0231"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0231"))).ToString("000000000000"))
                    ' J0232, J0332, J0532 and J0632 are multiplied by 100000000 first, so eight
                    ' decimal places survive as digits: 0.125 becomes 12500000 and is written as
                    ' "0000012500000".
                    strin &= If(RS1("tb1_J0232") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0232") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0232") * 100000000)).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0233") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0233"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0233"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0311") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0311"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0311"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0321") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0321"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0321"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0331") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0331"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0331"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0332") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0332") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0332") * 100000000)).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0333") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0333"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0333"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0511") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0511"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0511"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0521") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0521"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0521"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0531") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0531"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0531"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0532") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0532") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0532") * 100000000)).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0533") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0533"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0533"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0611") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0611"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0611"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0621") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0621"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0621"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0631") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0631"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0631"))).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0632") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0632") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0632") * 100000000)).ToString("000000000000"))
                    strin &= If(RS1("tb1_J0633") >= 0, "0" & Math.Abs(Decimal.Parse(RS1("tb1_J0633"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1("tb1_J0633"))).ToString("000000000000"))
                    ' The trailing 664 spaces bring the record to 100 + 20×13 + 664 = 1024
                    ' characters before the CRLF.
                    strin &= Space(664)                                                                                            'スペース
                    strin &= vbCrLf

                    fs1.Write(strin)
                    ' Finally reads this count to choose between deleting the file and adding to
                    ' JISCNT.
                    OUTCNT += 1
                Loop
            End If
            ' Close flushes the buffered records before Finally checks the file.
            fs1.Close()

        Catch ex As Exception

            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name.
            Throw New Exception("DJOY09022 " & ex.Message, ex)

        Finally
            ' Disposing here also runs on failure, and it releases the file handle before the
            ' possible Delete below.
            If fs1 IsNot Nothing Then fs1.Dispose()

            ' A zero count means no record was written, either because there were no rows or
            ' because a failure came before the first record, so the empty file is removed.
            ' Otherwise the count is added to JISCNT, and that includes a failed call that had
            ' already written some records.
            If (OUTCNT = 0 And System.IO.File.Exists(gPATH) = True) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is released last, after the file has been handled.
            If RS1 IsNot Nothing Then
                RS1.Dispose()

            End If

        End Try

        ' Reached only when no exception was thrown.
        DJOY09022 = True

    End Function

End Class
