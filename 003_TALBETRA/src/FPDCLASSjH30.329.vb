' Turns rows of JISY07002 for a range of years and one prefecture into fixed-width text fields,
' one record per row, appended to the shared array JISYFDW. The single function builds a filtered
' SQL query and reads it through dbj.ExecuteSql2. For each row it grows JISYFDW by one column
' indexed by the shared counter OUTCNT, fills header slots (year, prefecture, insurer, business
' code "04", today's date, a type code looked up through Refer2, a blank run), then the formatted
' amount, day-count and unit-price slots. Because it only appends, repeated calls accumulate
' records, and resetting OUTCNT and JISYFDW is left to the caller.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True after all matching rows have been appended, including when none match. It never
    ''' returns False, because every failure inside the Try is rethrown. The year bounds are
    ''' compared as text and are inclusive, so they must be written in the same form as NENDO for
    ''' BETWEEN to select the intended range. An empty insurer number selects every qualifying
    ''' insurer in the prefecture.
    ''' </summary>
    Public Function DJOY060024(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained, and
        ' disposes only one that exists.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' Every column gets a tb1_ alias, and the loop below reads values only through these
        ' aliases, so a column added or renamed here must be changed there too. The J30xx columns
        ' form four groups ending 01 to 04, each with count, tally, days, cost, co-payment and
        ' benefit values. There are also five unit-price columns, J300101 to J300105, and two
        ' totals, J3021 and J3031.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J3021 As tb1_J3021"
        strSQL += ", tb1.J3031 As tb1_J3031"
        strSQL += ", tb1.J300101 As tb1_J300101"
        strSQL += ", tb1.J304101 As tb1_J304101"
        strSQL += ", tb1.J304201 As tb1_J304201"
        strSQL += ", tb1.J304401 As tb1_J304401"
        strSQL += ", tb1.J304501 As tb1_J304501"
        strSQL += ", tb1.J304701 As tb1_J304701"
        strSQL += ", tb1.J304801 As tb1_J304801"
        strSQL += ", tb1.J300102 As tb1_J300102"
        strSQL += ", tb1.J304102 As tb1_J304102"
        strSQL += ", tb1.J304202 As tb1_J304202"
        strSQL += ", tb1.J304402 As tb1_J304402"
        strSQL += ", tb1.J304502 As tb1_J304502"
        strSQL += ", tb1.J304702 As tb1_J304702"
        strSQL += ", tb1.J304802 As tb1_J304802"
        strSQL += ", tb1.J300103 As tb1_J300103"
        strSQL += ", tb1.J304103 As tb1_J304103"
        strSQL += ", tb1.J304203 As tb1_J304203"
        strSQL += ", tb1.J304403 As tb1_J304403"
        strSQL += ", tb1.J304503 As tb1_J304503"
        strSQL += ", tb1.J304703 As tb1_J304703"
        strSQL += ", tb1.J304803 As tb1_J304803"
        strSQL += ", tb1.J300104 As tb1_J300104"
        strSQL += ", tb1.J304104 As tb1_J304104"
        strSQL += ", tb1.J304204 As tb1_J304204"
        strSQL += ", tb1.J304404 As tb1_J304404"
        strSQL += ", tb1.J304504 As tb1_J304504"
        strSQL += ", tb1.J304704 As tb1_J304704"
        strSQL += ", tb1.J304804 As tb1_J304804"
        strSQL += ", tb1.J300105 As tb1_J300105"
        strSQL += " from JISY07002 As tb1 "
        ' Both branches share the same filter. The insurer must exist in 保険者マスタ for the same
        ' prefecture, and the matching 報告マスタ row must have J_FPD equal to 1; with no matching row
        ' the subquery yields NULL, so the row is dropped. Insurer numbers 901 to 914 are
        ' excluded, and DIV must be 01. Year values have single quotes doubled so they stay inside
        ' their literals. The prefecture goes in unquoted through Val, which reads leading digits
        ' only: "13" becomes 13, "12a" becomes 12, and text without leading digits becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL + " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") &
            "'" & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() &
            " and  " _
            & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and  " _
            & " (select J_FPD from 報告マスタ " _
            & "where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
            & "and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
            & "  and " _
            & "  tb1.DIV=01"
        Else
            ' Adds a match on a single insurer, also passed through Val, so "005" is compared as
            ' the number 5.
            strSQL = strSQL + " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") &
            "'" & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " and  " _
            & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and  " _
            & " (select J_FPD from 報告マスタ " _
            & "where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
            & "and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
            & "  and " _
            & "  tb1.DIV=01 "
        End If
        ' Default result only: success replaces it with Return True, and an exception leaves the
        ' function before it can be returned.
        DJOY060024 = False

        Try
            ' Runs the assembled query. The reader it returns is read forward once, one row per
            ' record, and is disposed in Finally.
            dr = dbj.ExecuteSql2(strSQL)

            ' With no rows, nothing is appended and OUTCNT is unchanged, but the result is still
            ' True.
            If dr.HasRows() = True Then
                ' Each row read produces exactly one new record column in JISYFDW.
                While dr.Read() = True

                    Dim 改計 As Date = CDate(dr("tb1_NENDO"))


                    ' The counter is raised before the array grows, so new records start in the
                    ' column after the current OUTCNT. For example, with OUTCNT at 3 and two rows,
                    ' the records land in columns 4 and 5 and OUTCNT ends at 5. Slots 7 to 46, 52
                    ' to 76 and 103 to 200 are not written by this method. Day counts take the
                    ' absolute value after scaling, so -1.5 gives the same "0000000150000" as 1.5.
                    ' The scaled value is rounded, so 1.234567 becomes 123456.7 and is written as
                    ' 123457.
                    OUTCNT = OUTCNT + 1
                    ' Preserve may resize only the last dimension, which is why rows are the
                    ' second index. Signed amount slots are "0" or "-" followed by 12 digits,
                    ' rounded to whole units: -1234 gives "-000000001234" and 5678 gives
                    ' "0000000005678". More than 12 digits lengthens the field. Day-count slots
                    ' are scaled by 100000 and always start with "0": 1.5 gives "0000000150000".
                    ' Unit-price slots are padded with spaces to 10 as measured by LenB, and
                    ' longer values pass unchanged. The year slot keeps two digits of NENDO, so
                    ' 2018-04-01 gives "18". The type-code lookup is given the insurer number
                    ' and the prefecture, and becomes one digit through Val.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '年度
                    JISYFDW(0, OUTCNT) = Date.Parse(dr("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000")
                    '業務コード
                    JISYFDW(3, OUTCNT) = "04"
                    '処理日付
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")
                    '種別コード
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    'ブランク
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    '国庫 合計
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J3021") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J3021"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J3021"))).ToString("000000000000"))
                    '国庫 内再掲 送付額  
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J3031") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J3031"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J3031"))).ToString("000000000000"))
                    '(4)転入老人1人当り医療給付費単価 
                    JISYFDW(47, OUTCNT) = If(LenB(dr("tb1_J300101")) < 10, dr("tb1_J300101") & New String(" "c, 10 - LenB(dr("tb1_J300101"))), dr("tb1_J300101"))
                    'Ⅰ 一般被保険者 (ｲ)医療給付費
                    '件数
                    JISYFDW(79, OUTCNT) = If(dr("tb1_J304101") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304101"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304101"))).ToString("000000000000"))
                    '集計欄
                    JISYFDW(80, OUTCNT) = If(dr("tb1_J304201") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304201"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304201"))).ToString("000000000000"))
                    '日数
                    JISYFDW(81, OUTCNT) = "0" + Math.Abs(Decimal.Parse(dr("tb1_J304401") * 100000)).ToString("000000000000").ToString()
                    '費用額
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J304501") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304501"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304501"))).ToString("000000000000"))
                    '一部負担金
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J304701") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304701"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304701"))).ToString("000000000000"))
                    '給付額✖在料旧88%
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J304801") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304801"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304801"))).ToString("000000000000"))
                    '(3)転入老人1人当り医療給付費単価 
                    JISYFDW(48, OUTCNT) = If(LenB(dr("tb1_J300102")) < 10, dr("tb1_J300102") & New String(" "c, 10 - LenB(dr("tb1_J300102"))), dr("tb1_J300102"))
                    '退職 (ｲ)医療給付費
                    '件数
                    JISYFDW(85, OUTCNT) = If(dr("tb1_J304102") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304102"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304102"))).ToString("000000000000"))
                    '集計欄
                    JISYFDW(86, OUTCNT) = If(dr("tb1_J304202") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304202"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304202"))).ToString("000000000000"))
                    '日数
                    JISYFDW(87, OUTCNT) = "0" + Math.Abs(Decimal.Parse(dr("tb1_J304402") * 100000)).ToString("000000000000").ToString()
                    '費用額
                    JISYFDW(88, OUTCNT) = If(dr("tb1_J304502") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304502"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304502"))).ToString("000000000000"))
                    '一部負担金
                    JISYFDW(89, OUTCNT) = If(dr("tb1_J304702") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304702"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304702"))).ToString("000000000000"))
                    '給付額✖在料旧88%
                    JISYFDW(90, OUTCNT) = If(dr("tb1_J304802") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304802"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304802"))).ToString("000000000000"))
                    '(2)転入老人1人当り医療給付費単価 
                    JISYFDW(49, OUTCNT) = If(LenB(dr("tb1_J300103")) < 10, dr("tb1_J300103") & New String(" "c, 10 - LenB(dr("tb1_J300103"))), dr("tb1_J300103"))
                    '老人 (ｲ)医療給付費
                    '件数
                    JISYFDW(91, OUTCNT) = If(dr("tb1_J304103") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304103"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304103"))).ToString("000000000000"))
                    '集計欄
                    JISYFDW(92, OUTCNT) = If(dr("tb1_J304203") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304203"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304203"))).ToString("000000000000"))
                    '日数
                    JISYFDW(93, OUTCNT) = "0" + Math.Abs(Decimal.Parse(dr("tb1_J304403") * 100000)).ToString("000000000000").ToString()
                    '費用額
                    JISYFDW(94, OUTCNT) = If(dr("tb1_J304503") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304503"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304503"))).ToString("000000000000"))
                    '一部負担金
                    JISYFDW(95, OUTCNT) = If(dr("tb1_J304703") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304703"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304703"))).ToString("000000000000"))
                    '給付額✖在料旧88%
                    JISYFDW(96, OUTCNT) = If(dr("tb1_J304803") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304803"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304803"))).ToString("000000000000"))
                    '(1)転入老人1人当り医療給付費単価 
                    JISYFDW(50, OUTCNT) = If(LenB(dr("tb1_J300104")) < 10, dr("tb1_J300104") & New String(" "c, 10 - LenB(dr("tb1_J300104"))), dr("tb1_J300104"))
                    'Ⅱ 前期 (ｲ)医療給付費
                    '件数/転入老人1人当り医療給付費単価
                    JISYFDW(97, OUTCNT) = If(dr("tb1_J304104") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304104"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304104"))).ToString("000000000000"))
                    '集計欄
                    JISYFDW(98, OUTCNT) = If(dr("tb1_J304204") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304204"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304204"))).ToString("000000000000"))
                    '日数
                    JISYFDW(99, OUTCNT) = "0" + Math.Abs(Decimal.Parse(dr("tb1_J304404") * 100000)).ToString("000000000000").ToString()
                    '費用額
                    JISYFDW(100, OUTCNT) = If(dr("tb1_J304504") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304504"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304504"))).ToString("000000000000"))
                    '一部負担金
                    JISYFDW(101, OUTCNT) = If(dr("tb1_J304704") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304704"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304704"))).ToString("000000000000"))
                    '給付額✖在料旧88%
                    JISYFDW(102, OUTCNT) = If(dr("tb1_J304804") >= 0, "0" + Math.Abs(Decimal.Parse(dr("tb1_J304804"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(dr("tb1_J304804"))).ToString("000000000000"))
                    '(ｱ)転入老人1人当り医療給付費単価 
                    JISYFDW(51, OUTCNT) = If(LenB(dr("tb1_J300105")) < 10, dr("tb1_J300105") & New String(" "c, 10 - LenB(dr("tb1_J300105"))), dr("tb1_J300105"))

                End While
            End If
            ' Reached once the reader is exhausted. The Finally block still runs and disposes the
            ' reader before the caller receives True.
            Return True
        Catch ex As Exception
            ' Prefixes the method name and keeps the original as the inner exception. Rows handled
            ' before the failure stay in JISYFDW and remain counted in OUTCNT, and the row being
            ' processed may be only partly filled. A caller that catches this therefore sees a
            ' partial set of records.
            Throw New Exception("DJOY060024 " + ex.Message, ex)
        Finally
            ' dr is still Nothing when ExecuteSql2 itself threw, so it is checked before
            ' disposing.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

End Class
