' Reads rows from JISY07002 for one TCD over a NENDO range, optionally narrowed to one HCD, and
' appends each row as a record of fixed-width text fields to the shared JISYFDW array. DJOY060042
' builds the SQL, runs it through dbj.ExecuteSql2, and for every row grows JISYFDW by one column,
' counted by the shared OUTCNT, before filling selected slots. Rows from earlier calls stay in
' place, so the caller controls when OUTCNT and JISYFDW are reset. Any failure surfaces as an
' exception tagged with the method name; otherwise the function returns True.
Imports System.Data.Odbc


Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Filters NENDO between g開始年度 and g終了年度 inclusive and TCD equal to gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and filters
    ''' HCD by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ only when that is not empty.
    ''' </summary>
    Public Function DJOY060042(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SQLSTR As String

        Dim reader As OdbcDataReader = Nothing

        SQLSTR = ""
        ' The select list holds NENDO, TCD, HCD and two amounts, then nine groups of four columns
        ' with suffixes 01 to 09, then eight more amounts; each tb1_ alias is looked up by name in
        ' the loop, so renaming one means changing the matching reader call.
        SQLSTR = "Select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ", tb1.J3021 As tb1_J3021"
        SQLSTR = SQLSTR & ", tb1.J3031 As tb1_J3031"
        SQLSTR = SQLSTR & ", tb1.J300101 As tb1_J300101"
        SQLSTR = SQLSTR & ", tb1.J304101 As tb1_J304101"
        SQLSTR = SQLSTR & ", tb1.J304401 As tb1_J304401"
        SQLSTR = SQLSTR & ", tb1.J304501 As tb1_J304501"
        SQLSTR = SQLSTR & ", tb1.J300102 As tb1_J300102"
        SQLSTR = SQLSTR & ", tb1.J304102 As tb1_J304102"
        SQLSTR = SQLSTR & ", tb1.J304402 As tb1_J304402"
        SQLSTR = SQLSTR & ", tb1.J304502 As tb1_J304502"
        SQLSTR = SQLSTR & ", tb1.J300103 As tb1_J300103"
        SQLSTR = SQLSTR & ", tb1.J304103 As tb1_J304103"
        SQLSTR = SQLSTR & ", tb1.J304403 As tb1_J304403"
        SQLSTR = SQLSTR & ", tb1.J304503 As tb1_J304503"
        SQLSTR = SQLSTR & ", tb1.J300104 As tb1_J300104"
        SQLSTR = SQLSTR & ", tb1.J304104 As tb1_J304104"
        SQLSTR = SQLSTR & ", tb1.J304404 As tb1_J304404"
        SQLSTR = SQLSTR & ", tb1.J304504 As tb1_J304504"
        SQLSTR = SQLSTR & ", tb1.J300105 As tb1_J300105"
        SQLSTR = SQLSTR & ", tb1.J304105 As tb1_J304105"
        SQLSTR = SQLSTR & ", tb1.J304405 As tb1_J304405"
        SQLSTR = SQLSTR & ", tb1.J304505 As tb1_J304505"
        SQLSTR = SQLSTR & ", tb1.J300106 As tb1_J300106"
        SQLSTR = SQLSTR & ", tb1.J304106 As tb1_J304106"
        SQLSTR = SQLSTR & ", tb1.J304406 As tb1_J304406"
        SQLSTR = SQLSTR & ", tb1.J304506 As tb1_J304506"
        SQLSTR = SQLSTR & ", tb1.J300107 As tb1_J300107"
        SQLSTR = SQLSTR & ", tb1.J304107 As tb1_J304107"
        SQLSTR = SQLSTR & ", tb1.J304407 As tb1_J304407"
        SQLSTR = SQLSTR & ", tb1.J304507 As tb1_J304507"
        SQLSTR = SQLSTR & ", tb1.J300108 As tb1_J300108"
        SQLSTR = SQLSTR & ", tb1.J304108 As tb1_J304108"
        SQLSTR = SQLSTR & ", tb1.J304408 As tb1_J304408"
        SQLSTR = SQLSTR & ", tb1.J304508 As tb1_J304508"
        SQLSTR = SQLSTR & ", tb1.J300109 As tb1_J300109"
        SQLSTR = SQLSTR & ", tb1.J304109 As tb1_J304109"
        SQLSTR = SQLSTR & ", tb1.J304409 As tb1_J304409"
        SQLSTR = SQLSTR & ", tb1.J304509 As tb1_J304509"
        SQLSTR = SQLSTR & ", tb1.J3191 As tb1_J3191"
        SQLSTR = SQLSTR & ", tb1.J3201 As tb1_J3201"
        SQLSTR = SQLSTR & ", tb1.J3205 As tb1_J3205"
        SQLSTR = SQLSTR & ", tb1.J3211 As tb1_J3211"
        SQLSTR = SQLSTR & ", tb1.J3215 As tb1_J3215"
        SQLSTR = SQLSTR & ", tb1.J5191 As tb1_J5191"
        SQLSTR = SQLSTR & ", tb1.J5211 As tb1_J5211"
        SQLSTR = SQLSTR & ", tb1.J5215 As tb1_J5215"
        SQLSTR = SQLSTR & " from JISY07002 As tb1 "

        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ takes every qualifying HCD under the TCD; the two branches differ
        ' only in the extra HCD condition.
        If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "") Then
            ' NENDO bounds are quoted text with embedded single quotes doubled, while TCD goes in
            ' unquoted through Val, so "13abc" is sent as 13 and non-numeric input as 0. A row
            ' also needs a matching 保険者マスタ entry and a 報告マスタ J_FPD of 1 (a missing 報告マスタ row
            ' yields NULL and drops the row), HCD outside 901 to 914, and DIV equal to 3.
            SQLSTR = SQLSTR & " where  tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904'" _
                & " and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909'" _
                & " and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                & " and   tb1.DIV=03"
        Else
            ' Same filter plus HCD equal to Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ); Val drops leading zeros, so "012"
            ' is sent as 12.
            SQLSTR = SQLSTR & " where  tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904'" _
                & " and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909'" _
                & " and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                & " and   tb1.DIV=03 "
        End If

        DJOY060042 = False

        Try


            ' The reader stays open for the whole loop and is released in Finally.
            reader = dbj.ExecuteSql2(SQLSTR)


            ' With no rows nothing is appended and OUTCNT is unchanged.
            If reader.HasRows Then
                While reader.Read

                    Dim KAGAKU As Date
                    ' Converting NENDO to Date throws here for a value that is not a date, before
                    ' OUTCNT or JISYFDW change for this row.
                    KAGAKU = reader("tb1_NENDO")

                    ' OUTCNT is shared class state; if it starts at 0 the first row lands in
                    ' column 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may change only the last dimension, so every record keeps
                    ' slots 0 to 200 and each new row becomes one more column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Slot 0 is the two-digit year of NENDO.
                    JISYFDW(0, OUTCNT) = Date.Parse(reader("tb1_NENDO")).ToString("yy")
                    ' TCD is padded to two digits, so 7 becomes "07"; values above 99 keep all
                    ' their digits.
                    JISYFDW(1, OUTCNT) = Val(reader("tb1_TCD")).ToString("00")
                    ' HCD is padded to three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(reader("tb1_HCD")).ToString("000")


                    JISYFDW(3, OUTCNT) = "02"
                    ' Slot 4 is the run date, not a value from the row.
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")
                    ' Refer2 runs a separate lookup of DIV in 保険者マスタ for every row, with HCD and
                    ' TCD concatenated unquoted; Val turns its result into a number written with
                    ' at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader("tb1_HCD") & " and TCD=" & reader("tb1_TCD"))).ToString("0")
                    ' Slot 6 is filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Signed amount layout: "0" for zero or positive, "-" for negative, then the
                    ' absolute value in 12 digits, 13 characters in all; -1234 gives
                    ' "-000000001234" and 567 gives "0000000000567". More than 12 digits print in
                    ' full and widen the field, and any fraction is rounded away by the format. A
                    ' NULL column cannot convert to String for Decimal.Parse, so the call throws.
                    JISYFDW(77, OUTCNT) = If(reader("tb1_J3021") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J3021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J3021"))).ToString("000000000000"))

                    JISYFDW(78, OUTCNT) = If(reader("tb1_J3031") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J3031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J3031"))).ToString("000000000000"))

                    ' Slots 47 to 55 hold J300101 to J300109 as text, right-padded with spaces
                    ' until modString.LenB reaches 10; longer values pass through untruncated.
                    JISYFDW(47, OUTCNT) = If(modString.LenB(reader("tb1_J300101")) < 10, reader("tb1_J300101") & New String(" ", 10 - modString.LenB(reader("tb1_J300101"))), reader("tb1_J300101"))

                    ' Slots from 79 take the three amounts of each group in order, so group n
                    ' fills 76+3n to 78+3n, for example group 9 fills 103 to 105.
                    JISYFDW(79, OUTCNT) = If(reader("tb1_J304101") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304101"))).ToString("000000000000"))

                    ' This amount is scaled by 100000 and written without a sign: 0.12345 becomes
                    ' 12345 and then "0000000012345". A negative source is written the same as its
                    ' absolute value.
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J304401") * 100000)).ToString("000000000000").ToString

                    JISYFDW(81, OUTCNT) = If(reader("tb1_J304501") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304501"))).ToString("000000000000"))

                    JISYFDW(48, OUTCNT) = If(modString.LenB(reader("tb1_J300102")) < 10, reader("tb1_J300102") & New String(" ", 10 - modString.LenB(reader("tb1_J300102"))), reader("tb1_J300102"))

                    JISYFDW(82, OUTCNT) = If(reader("tb1_J304102") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304102"))).ToString("000000000000"))

                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J304402") * 100000)).ToString("000000000000").ToString

                    JISYFDW(84, OUTCNT) = If(reader("tb1_J304502") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304502"))).ToString("000000000000"))

                    JISYFDW(49, OUTCNT) = If(modString.LenB(reader("tb1_J300103")) < 10, reader("tb1_J300103") & New String(" ", 10 - modString.LenB(reader("tb1_J300103"))), reader("tb1_J300103"))

                    JISYFDW(85, OUTCNT) = If(reader("tb1_J304103") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304103"))).ToString("000000000000"))

                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J304403") * 100000)).ToString("000000000000").ToString

                    JISYFDW(87, OUTCNT) = If(reader("tb1_J304503") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304503"))).ToString("000000000000"))

                    JISYFDW(50, OUTCNT) = If(modString.LenB(reader("tb1_J300104")) < 10, reader("tb1_J300104") & New String(" ", 10 - modString.LenB(reader("tb1_J300104"))), reader("tb1_J300104"))

                    JISYFDW(88, OUTCNT) = If(reader("tb1_J304104") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304104"))).ToString("000000000000"))

                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J304404") * 100000)).ToString("000000000000").ToString

                    JISYFDW(90, OUTCNT) = If(reader("tb1_J304504") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304504"))).ToString("000000000000"))

                    JISYFDW(51, OUTCNT) = If(modString.LenB(reader("tb1_J300105")) < 10, reader("tb1_J300105") & New String(" ", 10 - modString.LenB(reader("tb1_J300105"))), reader("tb1_J300105"))

                    JISYFDW(91, OUTCNT) = If(reader("tb1_J304105") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304105"))).ToString("000000000000"))

                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J304405") * 100000)).ToString("000000000000").ToString

                    JISYFDW(93, OUTCNT) = If(reader("tb1_J304505") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304505"))).ToString("000000000000"))

                    JISYFDW(52, OUTCNT) = If(modString.LenB(reader("tb1_J300106")) < 10, reader("tb1_J300106") & New String(" ", 10 - modString.LenB(reader("tb1_J300106"))), reader("tb1_J300106"))

                    JISYFDW(94, OUTCNT) = If(reader("tb1_J304106") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304106"))).ToString("000000000000"))

                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J304406") * 100000)).ToString("000000000000").ToString

                    JISYFDW(96, OUTCNT) = If(reader("tb1_J304506") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304506"))).ToString("000000000000"))

                    JISYFDW(53, OUTCNT) = If(modString.LenB(reader("tb1_J300107")) < 10, reader("tb1_J300107") & New String(" ", 10 - modString.LenB(reader("tb1_J300107"))), reader("tb1_J300107"))

                    JISYFDW(97, OUTCNT) = If(reader("tb1_J304107") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304107"))).ToString("000000000000"))

                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J304407") * 100000)).ToString("000000000000").ToString

                    JISYFDW(99, OUTCNT) = If(reader("tb1_J304507") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304507"))).ToString("000000000000"))

                    JISYFDW(54, OUTCNT) = If(modString.LenB(reader("tb1_J300108")) < 10, reader("tb1_J300108") & New String(" ", 10 - modString.LenB(reader("tb1_J300108"))), reader("tb1_J300108"))

                    JISYFDW(100, OUTCNT) = If(reader("tb1_J304108") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304108"))).ToString("000000000000"))

                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J304408") * 100000)).ToString("000000000000").ToString

                    JISYFDW(102, OUTCNT) = If(reader("tb1_J304508") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304508"))).ToString("000000000000"))

                    JISYFDW(55, OUTCNT) = If(modString.LenB(reader("tb1_J300109")) < 10, reader("tb1_J300109") & New String(" ", 10 - modString.LenB(reader("tb1_J300109"))), reader("tb1_J300109"))

                    JISYFDW(103, OUTCNT) = If(reader("tb1_J304109") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304109"))).ToString("000000000000"))

                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader("tb1_J304409") * 100000)).ToString("000000000000").ToString

                    JISYFDW(105, OUTCNT) = If(reader("tb1_J304509") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J304509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J304509"))).ToString("000000000000"))

                    ' Slots 106 to 113 take the remaining eight amounts in select order, using the
                    ' same signed layout.
                    JISYFDW(106, OUTCNT) = If(reader("tb1_J3191") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J3191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J3191"))).ToString("000000000000"))

                    JISYFDW(107, OUTCNT) = If(reader("tb1_J3201") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J3201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J3201"))).ToString("000000000000"))

                    JISYFDW(108, OUTCNT) = If(reader("tb1_J3205") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J3205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J3205"))).ToString("000000000000"))

                    JISYFDW(109, OUTCNT) = If(reader("tb1_J3211") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J3211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J3211"))).ToString("000000000000"))

                    JISYFDW(110, OUTCNT) = If(reader("tb1_J3215") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J3215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J3215"))).ToString("000000000000"))

                    JISYFDW(111, OUTCNT) = If(reader("tb1_J5191") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J5191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J5191"))).ToString("000000000000"))

                    JISYFDW(112, OUTCNT) = If(reader("tb1_J5211") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J5211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J5211"))).ToString("000000000000"))

                    ' Slots 7 to 46, 56 to 76 and 114 to 200 are not written here and keep their
                    ' default values in new columns.
                    JISYFDW(113, OUTCNT) = If(reader("tb1_J5215") >= 0, "0" & Math.Abs(Decimal.Parse(reader("tb1_J5215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader("tb1_J5215"))).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception

            ' The original exception is kept as the inner exception; rows appended before the
            ' failure, including a partly filled current column, remain in JISYFDW and are counted
            ' in OUTCNT.
            Throw New Exception("DJOY060042 " & ex.Message, ex)
        Finally
            If (reader IsNot Nothing) Then
                ' Runs on both success and failure, so the reader is released even when a
                ' conversion throws mid-loop.
                reader.Dispose()
            End If
        End Try



        ' Reached only when nothing threw, and True even when no rows matched, so a caller detects
        ' an empty result by OUTCNT not changing.
        DJOY060042 = True
    End Function

End Class
