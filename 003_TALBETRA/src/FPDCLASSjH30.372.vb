' Gathers the rows of JISY07012 that match a range of years, one prefecture code, an optional
' insurer code and a DIV value. Only insurers listed in 保険者マスタ, with J_FPD = 1 in 報告マスタ and a code
' outside 901–914, are kept. Each matching row is appended as a new column of the shared
' two-dimensional JISYFDW buffer, and OUTCNT counts rows across calls, so a second call adds after
' the earlier results. Slots 0–6 receive fixed-width header text and slots 77–100 receive
' 13-character signed amounts. The reader is disposed whether or not the query succeeds, and
' errors are rethrown with the method name prefixed.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports VB = Microsoft.VisualBasic
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every row has been appended; a failure surfaces as an exception rather
    ''' than a False result.
    ''' </summary>
    Public Function DJOY0601214(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, gDIV As Integer) As Boolean

        Dim DTWork As DateTime

        Dim DB_READ As OdbcDataReader = Nothing

        Dim SQLstr As String = ""
        ' Every column is given a tb1_ alias, and the reads below use those aliases, so renaming a
        ' column here means changing the matching DB_READ lookup too.
        SQLstr = "Select "

        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ", tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ", tb1.HCD As tb1_HCD"
        SQLstr = SQLstr & ", tb1.J3321 As tb1_J3321"
        SQLstr = SQLstr & ", tb1.J3331 As tb1_J3331"
        ' The J3341xx and J3345xx columns come in interleaved pairs 01–07, and they land in
        ' consecutive slots 79–92 in that same order.
        SQLstr = SQLstr & ", tb1.J334101 As tb1_J334101"
        SQLstr = SQLstr & ", tb1.J334501 As tb1_J334501"
        SQLstr = SQLstr & ", tb1.J334102 As tb1_J334102"
        SQLstr = SQLstr & ", tb1.J334502 As tb1_J334502"
        SQLstr = SQLstr & ", tb1.J334103 As tb1_J334103"
        SQLstr = SQLstr & ", tb1.J334503 As tb1_J334503"
        SQLstr = SQLstr & ", tb1.J334104 As tb1_J334104"
        SQLstr = SQLstr & ", tb1.J334504 As tb1_J334504"
        SQLstr = SQLstr & ", tb1.J334105 As tb1_J334105"
        SQLstr = SQLstr & ", tb1.J334505 As tb1_J334505"
        SQLstr = SQLstr & ", tb1.J334106 As tb1_J334106"
        SQLstr = SQLstr & ", tb1.J334506 As tb1_J334506"
        SQLstr = SQLstr & ", tb1.J334107 As tb1_J334107"
        SQLstr = SQLstr & ", tb1.J334507 As tb1_J334507"
        SQLstr = SQLstr & ", tb1.J3491 As tb1_J3491"
        SQLstr = SQLstr & ", tb1.J3501 As tb1_J3501"
        SQLstr = SQLstr & ", tb1.J3505 As tb1_J3505"
        SQLstr = SQLstr & ", tb1.J3511 As tb1_J3511"
        SQLstr = SQLstr & ", tb1.J3515 As tb1_J3515"
        SQLstr = SQLstr & ", tb1.J5491 As tb1_J5491"
        SQLstr = SQLstr & ", tb1.J5511 As tb1_J5511"
        SQLstr = SQLstr & ", tb1.J5515 As tb1_J5515"

        SQLstr = SQLstr & " from JISY07012 As tb1 "

        ' An empty insurer code selects all insurers of the prefecture, otherwise only the one
        ' given; apart from that, both branches build the same filter, so any change has to be
        ' made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are compared as quoted strings, with single quotes doubled. The
            ' prefecture code passes through Val, so "13" becomes 13 and non-numeric text becomes
            ' 0, while DIV is appended as an integer.
            SQLstr = SQLstr & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                                "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD" &
                                                                          " and TCD=tb1.TCD) " &
                                  " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                                                                       "  and   HCD=tb1.HCD)=1" &
                                 " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                                  "  and   tb1.DIV=" & gDIV
        Else
            ' The insurer code also passes through Val, so "012" is written into the SQL as 12.
            SQLstr = SQLstr & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                                  "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                                  "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                                 " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD" &
                                                                          " and TCD=tb1.TCD) " &
                                  " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                                                                       "  and   HCD=tb1.HCD)=1" &
                                 " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                                   "  and   tb1.DIV=" & gDIV
        End If


        DJOY0601214 = False
        Try

            ' The reader is forward-only, so every column of a row must be read inside the loop
            ' before moving on.
            DB_READ = dbj.ExecuteSql2(SQLstr)

            If DB_READ.HasRows = True Then

                ' Repeats until Read returns False, i.e. after the last row.
                Do Until DB_READ.Read <> True

                    ' With Option Strict Off, NENDO is converted implicitly to DateTime here; a
                    ' value that cannot be converted throws and ends the whole call through the
                    ' Catch below.
                    DTWork = DB_READ("tb1_NENDO")
                    ''
                    ''属性設定
                    ''
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, which is why the row index
                    ' is the second one and the slot range stays 0–200. Slots not assigned below
                    ' keep whatever they held, which is Nothing for a newly added column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The two-digit year of the parsed NENDO, e.g. a date in 2023 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(DB_READ("tb1_NENDO")).ToString("yy")

                    ' The prefecture code is zero-padded to two digits, so 7 becomes "07".
                    JISYFDW(1, OUTCNT) = Val(DB_READ("tb1_TCD")).ToString("00")

                    ' The insurer code is zero-padded to three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(DB_READ("tb1_HCD")).ToString("000")

                    JISYFDW(3, OUTCNT) = "04" '固定

                    ' The run date, not a value from the row, as two digits each of year, month
                    ' and day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' Looks up DIV in 保険者マスタ through Refer2 for this row's HCD and TCD. Val turns
                    ' an empty or non-numeric result into 0, and the "0" format prints it with no
                    ' padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DB_READ("tb1_HCD") & " and TCD=" & DB_READ("tb1_TCD"))).ToString("0")

                    ' Slot 6 is filled with 84 blanks.
                    JISYFDW(6, OUTCNT) = New String(" ", 84) 'データなし



                    ' Each amount becomes a sign character ("0" for zero or positive, "-" for
                    ' negative) followed by the absolute value rounded to a whole number and
                    ' padded to 12 digits. For example, -345 gives "-000000000345" and 1200 gives
                    ' "0000000001200". The format pads but never truncates, so more than 12
                    ' integer digits make a longer string.
                    JISYFDW(77, OUTCNT) = If(DB_READ("tb1_J3321") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3321"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3321"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(DB_READ("tb1_J3331") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3331"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3331"))).ToString("000000000000"))

                    ' Pair 01 of J3341xx/J3345xx fills slots 79 and 80; each following pair takes
                    ' the next two slots, up to 91 and 92.
                    JISYFDW(79, OUTCNT) = If(DB_READ("tb1_J334101") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334101"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(DB_READ("tb1_J334501") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334501"))).ToString("000000000000"))

                    JISYFDW(81, OUTCNT) = If(DB_READ("tb1_J334102") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334102"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(DB_READ("tb1_J334502") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334502"))).ToString("000000000000"))

                    JISYFDW(83, OUTCNT) = If(DB_READ("tb1_J334103") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334103"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(DB_READ("tb1_J334503") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334503"))).ToString("000000000000"))

                    JISYFDW(85, OUTCNT) = If(DB_READ("tb1_J334104") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334104"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(DB_READ("tb1_J334504") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334504"))).ToString("000000000000"))

                    JISYFDW(87, OUTCNT) = If(DB_READ("tb1_J334105") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334105"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(DB_READ("tb1_J334505") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334505"))).ToString("000000000000"))

                    JISYFDW(89, OUTCNT) = If(DB_READ("tb1_J334106") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334106"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(DB_READ("tb1_J334506") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334506"))).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If(DB_READ("tb1_J334107") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334107"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(DB_READ("tb1_J334507") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J334507"))).ToString("000000000000"))


                    ' J3491 goes alone into slot 93, between the paired block and the J35xx block.
                    JISYFDW(93, OUTCNT) = If(DB_READ("tb1_J3491") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3491"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3491"))).ToString("000000000000"))

                    ' J3501/J3505 and J3511/J3515 fill slots 94–97 in select-list order.
                    JISYFDW(94, OUTCNT) = If(DB_READ("tb1_J3501") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3501"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(DB_READ("tb1_J3505") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3505"))).ToString("000000000000"))

                    JISYFDW(96, OUTCNT) = If(DB_READ("tb1_J3511") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3511"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3511"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(DB_READ("tb1_J3515") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3515"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J3515"))).ToString("000000000000"))


                    ' The last three amounts, J5491, J5511 and J5515, take slots 98–100, the
                    ' highest slots this method writes.
                    JISYFDW(98, OUTCNT) = If(DB_READ("tb1_J5491") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J5491"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J5491"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(DB_READ("tb1_J5511") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J5511"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J5511"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(DB_READ("tb1_J5515") >= 0, "0" & Math.Abs(Decimal.Parse(DB_READ("tb1_J5515"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DB_READ("tb1_J5515"))).ToString("000000000000"))


                Loop
            End If


        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the message gains the
            ' method name so the caller can tell which extractor failed.
            Throw New Exception("DJOY0601214 " & ex.Message, ex)

        Finally
            ' DB_READ is still Nothing if ExecuteSql2 threw, so the check keeps the Finally block
            ' from raising a second error that would hide the first.
            If DB_READ IsNot Nothing Then
                DB_READ.Dispose()
            End If
        End Try

        ' Reached only when the query and every row conversion completed without an exception;
        ' OUTCNT then holds the total row count, including rows from earlier calls.
        DJOY0601214 = True

    End Function
End Class
