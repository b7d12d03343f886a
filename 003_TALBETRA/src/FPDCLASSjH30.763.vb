' Pulls per-year amounts by insurance category from JISY08F212 for one prefecture code, and
' optionally one insurer code, and appends each row as a record of type "02" to the shared JISYFDW
' work array. The shared OUTCNT counter gives each new record its column. The dbj connection runs
' the query, and Refer2 supplies a column from 保険者マスタ. Each record holds a two-digit year, the
' padded prefecture and insurer codes, the processing date, 84 spaces and eight signed
' 13-character amounts.
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True once every matching row has been appended, including when none match; on any
    ''' failure an exception is raised instead of a return value.
    ''' </summary>
    Public Function DJOY08032F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim nendo As Date
        Dim SQL As String = ""
        SQL = "Select " '
        SQL += " tb1.NENDO As tb1_NENDO" '
        SQL += ", tb1.TCD As tb1_TCD" '
        SQL += ", tb1.HCD As tb1_HCD" '
        SQL += ", tb1.J1501 As tb1_J1501" '国民健康保険
        SQL += ", tb1.J1502 As tb1_J1502" '被用者保険（被保険者）
        SQL += ", tb1.J1503 As tb1_J1503" '老人保健等
        SQL += ", tb1.J1504 As tb1_J1504" '介護保険事業
        SQL += ", tb1.J1505 As tb1_J1505" '公費負担医療
        SQL += ", tb1.J1506 As tb1_J1506" '再掲（被用者保険（被扶養者））
        SQL += ", tb1.J1508 As tb1_J1508" '後期高齢者保険
        SQL += ", tb1.J1509 As tb1_J1509" '短期国民健康保険
        SQL += " from JISY08F212 As tb1 "

        ' An empty insurer code selects every insurer in the prefecture; otherwise HCD is also
        ' fixed. Both branches require a 保険者マスタ entry, J_FPD = 1 in 報告マスタ, and an HCD outside
        ' '901' to '914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where"
            ' Single quotes in the year bounds are doubled so they stay inside the SQL literals.
            SQL = SQL & " " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' Val turns the code into a number, so "13" becomes 13 and non-numeric text becomes 0.
            SQL = SQL & " " & " and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & ""
            SQL = SQL & "" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SQL = SQL & "" & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            SQL = SQL & "" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQL = SQL & " where"
            SQL = SQL & " " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQL = SQL & " " & " and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            ' Val drops leading zeros, so "012" is compared as 12.
            SQL = SQL & " " & " and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & ""
            SQL = SQL & "" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SQL = SQL & "" & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            SQL = SQL & "" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY08032F02 = False
        Try
            dr = dbj.ExecuteSql2(SQL)
            If dr.HasRows Then

                Do While dr.Read()

                    '※共通ワーク
                    '1データ目
                    nendo = dr.Item("tb1_NENDO")

                    OUTCNT += 1
                    ' ReDim Preserve can only resize the last dimension, so field indexes stay 0
                    ' to 200 and each row adds one record column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is parsed as a date and reduced to two digits, e.g. a 2021 date gives
                    ' "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(dr.Item("tb1_NENDO")).ToString("yy")        '年度
                    ' Pads to two digits, e.g. 7 becomes "07"; the insurer code below pads to
                    ' three, 5 becomes "005".
                    JISYFDW(1, OUTCNT) = Val(dr.Item("tb1_TCD")).ToString("00")                 '統合没の県番
                    JISYFDW(2, OUTCNT) = Val(dr.Item("tb1_HCD")).ToString("000")                '統合没の個別支部番号（保険者番号）
                    JISYFDW(3, OUTCNT) = "02"                                                   'レコード識別
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                          '電算処理日付
                    ' The DIV column of the matching 保険者マスタ row is formatted as one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr.Item("tb1_HCD") & " and TCD=" & dr.Item("tb1_TCD"))).ToString("0")     '保険者（兼務）番号
                    ' Field 6 holds 84 spaces; this method leaves fields 7 to 76 unset.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                        ' Each amount is a sign character plus 12 digits, so 1234 becomes
                        ' "0000000001234" and -56 becomes "-000000000056".
                        JISYFDW(77, OUTCNT) = If(dr.Item("tb1_J1501") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1501"))).ToString("000000000000")) '1.国民健康保険
                        JISYFDW(78, OUTCNT) = If(dr.Item("tb1_J1502") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1502"))).ToString("000000000000")) '2.被用者保険（被保険者）
                        JISYFDW(79, OUTCNT) = If(dr.Item("tb1_J1503") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1503"))).ToString("000000000000")) '3.老人保健等
                        JISYFDW(80, OUTCNT) = If(dr.Item("tb1_J1504") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1504"))).ToString("000000000000")) '4.介護保険事業
                        JISYFDW(81, OUTCNT) = If(dr.Item("tb1_J1505") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1505"))).ToString("000000000000")) '5.公費負担医療
                        JISYFDW(82, OUTCNT) = If(dr.Item("tb1_J1506") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1506"))).ToString("000000000000")) '6.再掲（被用者保険（被扶養者））
                        JISYFDW(83, OUTCNT) = If(dr.Item("tb1_J1508") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1508"))).ToString("000000000000")) '後期高齢者保険
                        JISYFDW(84, OUTCNT) = If(dr.Item("tb1_J1509") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J1509"))).ToString("000000000000")) '短期国民健康保険
                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one.
            Throw New Exception("DJOY08032F02 " & ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure, including when the query returned
            ' no rows.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        DJOY08032F02 = True
    End Function

End Class
