' Reads yearly rows from table JISY07002 for one prefecture code, and optionally one insurer code,
' and appends each row as a record of fixed-width text fields to the class-level two-dimensional
' array JISYFDW. The shared counter OUTCNT is used as the record index. DJOY060033 builds the SQL,
' runs it through dbj.ExecuteSql2, then formats each column into a numbered slot of the current
' record. Codes are zero-padded, amounts become a sign character plus twelve digits, and labels
' are space-padded to ten. New records go after whatever OUTCNT already counts, so repeated calls
' pile records into the same array.
Option Explicit On 

Imports TALBETRA.modInit
Imports TALBETRA.modMain
Imports TALBETRA.modReport
Imports TALBETRA.modString

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one record per matching row. The year bounds go into the SQL as quoted strings,
    ''' while the prefecture and insurer numbers pass through Val, so a non-numeric value becomes 0
    ''' instead of failing. An empty insurer number selects every insurer of the prefecture. The
    ''' function returns True once all rows are stored; on any error it throws instead of returning.
    ''' </summary>
    Public Function DJOY060033(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so the Finally block can dispose it even when the query or a
        ' row fails.
        Dim RS1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql = ""

        ' Every column is aliased with a tb1_ prefix and read back by that alias below, so a
        ' column added here must be read with exactly the same alias.
        sql = "Select "
        sql &= " tb1.NENDO As tb1_NENDO"
        sql &= ", tb1.TCD As tb1_TCD"
        sql &= ", tb1.HCD As tb1_HCD"
        sql &= ", tb1.J3021 As tb1_J3021"
        sql &= ", tb1.J3031 As tb1_J3031"
        sql &= ", tb1.J300101 As tb1_J300101"
        sql &= ", tb1.J304101 As tb1_J304101"
        sql &= ", tb1.J304401 As tb1_J304401"
        sql &= ", tb1.J304501 As tb1_J304501"
        sql &= ", tb1.J300102 As tb1_J300102"
        sql &= ", tb1.J304102 As tb1_J304102"
        sql &= ", tb1.J304402 As tb1_J304402"
        sql &= ", tb1.J304502 As tb1_J304502"
        sql &= ", tb1.J300103 As tb1_J300103"
        sql &= ", tb1.J304103 As tb1_J304103"
        sql &= ", tb1.J304403 As tb1_J304403"
        sql &= ", tb1.J304503 As tb1_J304503"
        sql &= ", tb1.J300104 As tb1_J300104"
        sql &= ", tb1.J304104 As tb1_J304104"
        sql &= ", tb1.J304404 As tb1_J304404"
        sql &= ", tb1.J304504 As tb1_J304504"
        sql &= ", tb1.J300105 As tb1_J300105"
        sql &= ", tb1.J304105 As tb1_J304105"
        sql &= ", tb1.J304405 As tb1_J304405"
        sql &= ", tb1.J304505 As tb1_J304505"
        sql &= ", tb1.J300106 As tb1_J300106"
        sql &= ", tb1.J304106 As tb1_J304106"
        sql &= ", tb1.J304406 As tb1_J304406"
        sql &= ", tb1.J304506 As tb1_J304506"
        sql &= ", tb1.J300107 As tb1_J300107"
        sql &= ", tb1.J304107 As tb1_J304107"
        sql &= ", tb1.J304407 As tb1_J304407"
        sql &= ", tb1.J304507 As tb1_J304507"
        sql &= ", tb1.J300108 As tb1_J300108"
        sql &= ", tb1.J304108 As tb1_J304108"
        sql &= ", tb1.J304408 As tb1_J304408"
        sql &= ", tb1.J304508 As tb1_J304508"
        sql &= ", tb1.J300109 As tb1_J300109"
        sql &= ", tb1.J304109 As tb1_J304109"
        sql &= ", tb1.J304409 As tb1_J304409"
        sql &= ", tb1.J304509 As tb1_J304509"
        sql &= ", tb1.J3191 As tb1_J3191"
        sql &= ", tb1.J3201 As tb1_J3201"
        sql &= ", tb1.J3205 As tb1_J3205"
        sql &= ", tb1.J3211 As tb1_J3211"
        sql &= ", tb1.J3215 As tb1_J3215"
        sql &= " from JISY07002 As tb1 "
        ' Both branches share the same filters: the year range, the prefecture, a matching row in
        ' 保険者マスタ, J_FPD = 1 in 報告マスタ, HCD not among 901 to 914, and DIV = 02. The second branch
        ' adds an exact insurer match.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' Single quotes in the year strings are doubled so they stay inside the SQL literals.
            ' The prefecture value is inserted unquoted after Val, e.g. "13" gives TCD=13 and
            ' "abc" gives TCD=0.
            sql &= " where " & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " & "  and " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and " & " tb1.DIV=02"
        Else

            ' The insurer number goes through Val as well, so "012" becomes HCD=12.
            sql &= " where " & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " & "  and " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "  " & " and " & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and " & " tb1.DIV=02 "
        End If

        ' Starts as False and becomes True only at the end, after the loop finishes without an
        ' exception.
        DJOY060033 = False

        Try

            ' The reader is consumed row by row below and released in the Finally block.
            RS1 = dbj.ExecuteSql2(sql)

            ' With no rows nothing is appended and OUTCNT stays unchanged, yet the function still
            ' returns True.
            If RS1.HasRows = True Then
                ' Read moves to the next row before each pass; the loop stops when it returns
                ' False after the last row.
                Do Until RS1.Read() = False
                    Dim tb1_NENDO As Date = RS1.Item("tb1_NENDO")

                    ' OUTCNT is shared across calls, so this record lands after any already
                    ' stored. When OUTCNT starts at 0, the first record goes to index 1 and index
                    ' 0 of the second dimension stays unfilled by this code.
                    OUTCNT += 1
                    ' Preserve can only resize the last dimension, which is why records run along
                    ' the second index while the 201 field slots (0 to 200) run along the first.
                    ' Each new row copies the whole existing array.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' 年度
                    JISYFDW(0, OUTCNT) = Date.Parse(RS1.Item("tb1_NENDO")).ToString("yy")
                    ' 都道府県
                    JISYFDW(1, OUTCNT) = Val(RS1.Item("tb1_TCD")).ToString("00")
                    ' 保険者
                    JISYFDW(2, OUTCNT) = Val(RS1.Item("tb1_HCD")).ToString("000")
                    ' DIV
                    JISYFDW(3, OUTCNT) = "03"

                    ' レコード更新日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' 合併区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS1.Item("tb1_HCD") & " and TCD=" & RS1.Item("tb1_TCD"))).ToString("0")
                    ' 【J】＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿＿
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Signed amount layout used throughout: one sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value in twelve digits,
                    ' 13 characters in all. For example, -1234 gives "-000000001234" and 567 gives
                    ' "0000000000567".
                    JISYFDW(77, OUTCNT) = If(RS1.Item("tb1_J3021") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3021"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3021"))).ToString("000000000000"))
                    ' J3031 goes to slot 78, right after J3021 in slot 77. Slots 7 to 46, 56 to 76
                    ' and 111 to 200 are not written here; slot 6 holds 84 spaces.
                    JISYFDW(78, OUTCNT) = If(RS1.Item("tb1_J3031") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3031"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3031"))).ToString("000000000000"))


                    ' Label slots 47 to 55 take J300101 to J300109 in order. A value shorter than
                    ' 10 by LenB's count is right-padded with spaces to 10; a longer one is kept
                    ' whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(RS1.Item("tb1_J300101")) < 10, RS1.Item("tb1_J300101") & New String(" ", 10 - LenB(RS1.Item("tb1_J300101"))), RS1.Item("tb1_J300101"))
                    ' Group n (1 to 9) fills three consecutive slots starting at 79 + 3 × (n − 1):
                    ' the J3041 amount, the scaled J3044 value and the J3045 amount. Group 1 uses
                    ' 79 to 81 and group 9 ends at slot 105.
                    JISYFDW(79, OUTCNT) = If(RS1.Item("tb1_J304101") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304101"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304101"))).ToString("000000000000"))
                    ' The value is multiplied by 100000 before formatting, and the prefix is
                    ' always "0" because Abs drops the sign, so a negative input is written the
                    ' same as its positive. For example, 0.12345 becomes 12345, written
                    ' "0000000012345"; digits beyond the fifth decimal place are rounded off by
                    ' the whole-number format.
                    JISYFDW(80, OUTCNT) = "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304401") * 100000)).ToString("000000000000").ToString()

                    JISYFDW(81, OUTCNT) = If(RS1.Item("tb1_J304501") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304501"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304501"))).ToString("000000000000"))

                    JISYFDW(48, OUTCNT) = If(LenB(RS1.Item("tb1_J300102")) < 10, RS1.Item("tb1_J300102") & New String(" ", 10 - LenB(RS1.Item("tb1_J300102"))), RS1.Item("tb1_J300102"))

                    JISYFDW(82, OUTCNT) = If(RS1.Item("tb1_J304102") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304102"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304102"))).ToString("000000000000"))

                    JISYFDW(83, OUTCNT) = "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304402") * 100000)).ToString("000000000000").ToString()

                    JISYFDW(84, OUTCNT) = If(RS1.Item("tb1_J304502") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304502"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304502"))).ToString("000000000000"))


                    JISYFDW(49, OUTCNT) = If(LenB(RS1.Item("tb1_J300103")) < 10, RS1.Item("tb1_J300103") & New String(" ", 10 - LenB(RS1.Item("tb1_J300103"))), RS1.Item("tb1_J300103"))

                    JISYFDW(85, OUTCNT) = If(RS1.Item("tb1_J304103") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304103"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304103"))).ToString("000000000000"))

                    JISYFDW(86, OUTCNT) = "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304403") * 100000)).ToString("000000000000").ToString()

                    JISYFDW(87, OUTCNT) = If(RS1.Item("tb1_J304503") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304503"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304503"))).ToString("000000000000"))


                    JISYFDW(50, OUTCNT) = If(LenB(RS1.Item("tb1_J300104")) < 10, RS1.Item("tb1_J300104") & New String(" ", 10 - LenB(RS1.Item("tb1_J300104"))), RS1.Item("tb1_J300104"))

                    JISYFDW(88, OUTCNT) = If(RS1.Item("tb1_J304104") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304104"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304104"))).ToString("000000000000"))

                    JISYFDW(89, OUTCNT) = "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304404") * 100000)).ToString("000000000000").ToString()

                    JISYFDW(90, OUTCNT) = If(RS1.Item("tb1_J304504") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304504"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304504"))).ToString("000000000000"))


                    JISYFDW(51, OUTCNT) = If(LenB(RS1.Item("tb1_J300105")) < 10, RS1.Item("tb1_J300105") & New String(" ", 10 - LenB(RS1.Item("tb1_J300105"))), RS1.Item("tb1_J300105"))

                    JISYFDW(91, OUTCNT) = If(RS1.Item("tb1_J304105") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304105"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304105"))).ToString("000000000000"))

                    JISYFDW(92, OUTCNT) = "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304405") * 100000)).ToString("000000000000").ToString()

                    JISYFDW(93, OUTCNT) = If(RS1.Item("tb1_J304505") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304505"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304505"))).ToString("000000000000"))

                    JISYFDW(52, OUTCNT) = If(LenB(RS1.Item("tb1_J300106")) < 10, RS1.Item("tb1_J300106") & New String(" ", 10 - LenB(RS1.Item("tb1_J300106"))), RS1.Item("tb1_J300106"))

                    JISYFDW(94, OUTCNT) = If(RS1.Item("tb1_J304106") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304106"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304106"))).ToString("000000000000"))

                    JISYFDW(95, OUTCNT) = "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304406") * 100000)).ToString("000000000000").ToString()

                    JISYFDW(96, OUTCNT) = If(RS1.Item("tb1_J304506") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304506"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304506"))).ToString("000000000000"))


                    JISYFDW(53, OUTCNT) = If(LenB(RS1.Item("tb1_J300107")) < 10, RS1.Item("tb1_J300107") & New String(" ", 10 - LenB(RS1.Item("tb1_J300107"))), RS1.Item("tb1_J300107"))

                    JISYFDW(97, OUTCNT) = If(RS1.Item("tb1_J304107") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304107"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304107"))).ToString("000000000000"))

                    JISYFDW(98, OUTCNT) = "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304407") * 100000)).ToString("000000000000").ToString()

                    JISYFDW(99, OUTCNT) = If(RS1.Item("tb1_J304507") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304507"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304507"))).ToString("000000000000"))

                    JISYFDW(54, OUTCNT) = If(LenB(RS1.Item("tb1_J300108")) < 10, RS1.Item("tb1_J300108") & New String(" ", 10 - LenB(RS1.Item("tb1_J300108"))), RS1.Item("tb1_J300108"))

                    JISYFDW(100, OUTCNT) = If(RS1.Item("tb1_J304108") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304108"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304108"))).ToString("000000000000"))

                    JISYFDW(101, OUTCNT) = "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304408") * 100000)).ToString("000000000000").ToString()

                    JISYFDW(102, OUTCNT) = If(RS1.Item("tb1_J304508") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304508"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304508"))).ToString("000000000000"))


                    JISYFDW(55, OUTCNT) = If(LenB(RS1.Item("tb1_J300109")) < 10, RS1.Item("tb1_J300109") & New String(" ", 10 - LenB(RS1.Item("tb1_J300109"))), RS1.Item("tb1_J300109"))

                    JISYFDW(103, OUTCNT) = If(RS1.Item("tb1_J304109") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304109"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304109"))).ToString("000000000000"))

                    JISYFDW(104, OUTCNT) = "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304409") * 100000)).ToString("000000000000").ToString()

                    JISYFDW(105, OUTCNT) = If(RS1.Item("tb1_J304509") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304509"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J304509"))).ToString("000000000000"))


                    ' Slots 106 to 110 hold five single amounts, J3191, J3201, J3205, J3211 and
                    ' J3215, in the same 13-character signed layout, following the last group.
                    JISYFDW(106, OUTCNT) = If(RS1.Item("tb1_J3191") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3191"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3191"))).ToString("000000000000"))

                    JISYFDW(107, OUTCNT) = If(RS1.Item("tb1_J3201") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3201"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3201"))).ToString("000000000000"))

                    JISYFDW(108, OUTCNT) = If(RS1.Item("tb1_J3205") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3205"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3205"))).ToString("000000000000"))

                    JISYFDW(109, OUTCNT) = If(RS1.Item("tb1_J3211") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3211"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3211"))).ToString("000000000000"))

                    JISYFDW(110, OUTCNT) = If(RS1.Item("tb1_J3215") >= 0, "0" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3215"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(RS1.Item("tb1_J3215"))).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' The original exception is kept as InnerException and the function name is prefixed
            ' to the message so the caller can see where it failed. Records appended before the
            ' failure stay in JISYFDW, and OUTCNT keeps counting them.
            Throw New Exception("DJOY060033 " & ex.Message, ex)
        Finally
            If RS1 IsNot Nothing Then
                ' Closes the reader whether the loop finished or threw.
                RS1.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, which includes the case of zero rows.
        DJOY060033 = True

    End Function

End Class
