' Reads yearly amount records from JISNC13 for a range of NENDO values and one TCD, and optionally
' one HCD, and appends each as a new column of the shared array JISYFDW. Only rows whose HCD/TCD
' pair exists in 保険者マスタ and whose 報告マスタ J_FPD equals 1 are kept, and HCD values 0, 888 and 999 are
' excluded. Each column gets fixed-width header fields in slots 0 to 6 and 24 signed 13-character
' amounts in slots 77 to 100. The shared counter OUTCNT advances once per row and is never reset
' here, so repeated calls keep appending after earlier output. Failures are rethrown with the
' function name prefixed, and success returns True.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds are passed as text, while the TCD and HCD codes must parse as Long or the
    ''' call throws before any query runs.
    ''' </summary>
    Public Function DJON0C035(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        'strSQL(創設）
        'jh05/create-2139tool　新会計システムフェーズ１
        Dim dr00 As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' The aliases tb1_* are the names the loop below reads from the reader, so a renamed
        ' column must change in both places.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J5011 As tb1_J5011"
        strSQL = strSQL & ", tb1.J5012 As tb1_J5012"
        strSQL = strSQL & ", tb1.J5013 As tb1_J5013"
        strSQL = strSQL & ", tb1.J5021 As tb1_J5021"
        strSQL = strSQL & ", tb1.J5022 As tb1_J5022"
        strSQL = strSQL & ", tb1.J5023 As tb1_J5023"
        strSQL = strSQL & ", tb1.J5031 As tb1_J5031"
        strSQL = strSQL & ", tb1.J5032 As tb1_J5032"
        strSQL = strSQL & ", tb1.J5033 As tb1_J5033"
        strSQL = strSQL & ", tb1.J5041 As tb1_J5041"
        strSQL = strSQL & ", tb1.J5042 As tb1_J5042"
        strSQL = strSQL & ", tb1.J5043 As tb1_J5043"
        strSQL = strSQL & ", tb1.J5051 As tb1_J5051"
        strSQL = strSQL & ", tb1.J5052 As tb1_J5052"
        strSQL = strSQL & ", tb1.J5053 As tb1_J5053"
        strSQL = strSQL & ", tb1.J5061 As tb1_J5061"
        strSQL = strSQL & ", tb1.J5062 As tb1_J5062"
        strSQL = strSQL & ", tb1.J5063 As tb1_J5063"
        strSQL = strSQL & ", tb1.J5071 As tb1_J5071"
        strSQL = strSQL & ", tb1.J5072 As tb1_J5072"
        strSQL = strSQL & ", tb1.J5073 As tb1_J5073"
        strSQL = strSQL & ", tb1.J5081 As tb1_J5081"
        strSQL = strSQL & ", tb1.J5082 As tb1_J5082"
        strSQL = strSQL & ", tb1.J5083 As tb1_J5083"
        strSQL = strSQL & " from JISNC13 As tb1 "
        ' An empty insurer code selects every qualifying insurer of the prefecture, and any other
        ' value adds an HCD equality filter; the two branches are otherwise the same.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where"
            ' Quotes are doubled so the year text stays inside its SQL literal, and BETWEEN
            ' includes both bounds.
            strSQL = strSQL & "  tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'"
            strSQL = strSQL & "   and "
            ' Parsing and reprinting drops leading zeros, so "013" becomes TCD=13, a numeric
            ' comparison.
            strSQL = strSQL & "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            strSQL = strSQL & " and "
            strSQL = strSQL & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strSQL = strSQL & " and "
            ' When no 報告マスタ row matches, the subquery yields NULL and the comparison with 1
            ' excludes the record.
            strSQL = strSQL & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' HCD is compared as a number, so 000 here is just 0.
            strSQL = strSQL & " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            strSQL = strSQL & " where"
            strSQL = strSQL & "  tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'"
            strSQL = strSQL & "   and "
            strSQL = strSQL & "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            strSQL = strSQL & "   and "
            strSQL = strSQL & "  tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            strSQL = strSQL & " and "
            strSQL = strSQL & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            strSQL = strSQL & " and "
            strSQL = strSQL & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            strSQL = strSQL & " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "
        End If

        ' The function either returns True at the end or throws from the Catch, so callers never
        ' see this False value.
        DJON0C035 = False
        Try

            ' The reader returned here is walked forward once, and the Finally block disposes of
            ' it.
            dr00 = dbj.ExecuteSql2(strSQL)                                       'DataReader取得
            With dr00
                ' With no rows, nothing is appended and the function still returns True.
                If .HasRows Then                                                 'レコードが有る場合
                    Do While .Read = True
                        Dim dt1 As Date = dr00("tb1_NENDO")
                        ' The counter is raised before the resize, so each record fills the newly
                        ' added last column, and earlier columns are kept.
                        OUTCNT = OUTCNT + 1
                        ' ReDim Preserve may only change the last bound, so JISYFDW must already
                        ' have a first bound of 200 or be unallocated, or this throws.
                        ReDim Preserve JISYFDW(200, OUTCNT)                                      '10/19

                        ' NENDO is parsed as a date and reduced to two year digits, e.g. a value
                        ' in 2019 gives "19".
                        JISYFDW(0, OUTCNT) = Date.Parse(dr00("tb1_NENDO")).ToString("yy")   '04/14 
                        ' Val then "00" pads to two digits, e.g. TCD 1 becomes "01", and HCD 5
                        ' becomes "005" on the next line.
                        JISYFDW(1, OUTCNT) = Val(dr00("tb1_TCD")).ToString("00")
                        JISYFDW(2, OUTCNT) = Val(dr00("tb1_HCD")).ToString("000")           '04/14
                        JISYFDW(3, OUTCNT) = "05"
                        ' The run date is stamped on every record, in yyMMdd form.
                        JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                        ' The DIV lookup filters on HCD and TCD. The result passes
                        ' through Val and is written as a single digit.
                        JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr00("tb1_HCD") & " and TCD=" & dr00("tb1_TCD"))).ToString("0")          '04/14
                        ' Slot 6 is an 84-space filler, and slots 7 to 76 are not assigned by this
                        ' method.
                        JISYFDW(6, OUTCNT) = New String(" ", 84)
                        ' Each amount becomes a sign character plus 12 zero-padded digits of its
                        ' absolute value: 1234 gives "0000000001234" and -1234 gives
                        ' "-000000001234", both 13 characters.
                        JISYFDW(77, OUTCNT) = If(dr00("tb1_J5011") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5011"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(78, OUTCNT) = If(dr00("tb1_J5012") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5012"))).ToString("000000000000")) '12 '04/21  '08/16
                        JISYFDW(79, OUTCNT) = If(dr00("tb1_J5013") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5013"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(80, OUTCNT) = If(dr00("tb1_J5021") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5021"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(81, OUTCNT) = If(dr00("tb1_J5022") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5022"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5022"))).ToString("000000000000")) '12 '04/21  '08/16
                        JISYFDW(82, OUTCNT) = If(dr00("tb1_J5023") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5023"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5023"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(83, OUTCNT) = If(dr00("tb1_J5031") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5031"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(84, OUTCNT) = If(dr00("tb1_J5032") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5032"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5032"))).ToString("000000000000")) '12 '04/21  '08/16
                        JISYFDW(85, OUTCNT) = If(dr00("tb1_J5033") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5033"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5033"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(86, OUTCNT) = If(dr00("tb1_J5041") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5041"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(87, OUTCNT) = If(dr00("tb1_J5042") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5042"))).ToString("000000000000")) '12 '04/21  '08/16
                        JISYFDW(88, OUTCNT) = If(dr00("tb1_J5043") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5043"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(89, OUTCNT) = If(dr00("tb1_J5051") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5051"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(90, OUTCNT) = If(dr00("tb1_J5052") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5052"))).ToString("000000000000")) '12 '04/21  '08/16
                        JISYFDW(91, OUTCNT) = If(dr00("tb1_J5053") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5053"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(92, OUTCNT) = If(dr00("tb1_J5061") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5061"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(93, OUTCNT) = If(dr00("tb1_J5062") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5062"))).ToString("000000000000")) '12 '04/21  '08/16
                        JISYFDW(94, OUTCNT) = If(dr00("tb1_J5063") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5063"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(95, OUTCNT) = If(dr00("tb1_J5071") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5071"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(96, OUTCNT) = If(dr00("tb1_J5072") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5072"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5072"))).ToString("000000000000")) '12 '04/21  '08/16
                        JISYFDW(97, OUTCNT) = If(dr00("tb1_J5073") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5073"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5073"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(98, OUTCNT) = If(dr00("tb1_J5081") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5081"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5081"))).ToString("000000000000")) '12 '04/21     '08/16
                        JISYFDW(99, OUTCNT) = If(dr00("tb1_J5082") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5082"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5082"))).ToString("000000000000")) '12 '04/21  '08/16
                        ' Slot 100 is the last amount, J5083, so the 24 columns J5011 to J5083 map
                        ' in order onto slots 77 to 100.
                        JISYFDW(100, OUTCNT) = If(dr00("tb1_J5083") >= 0, "0" & Math.Abs(Decimal.Parse(dr00("tb1_J5083"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr00("tb1_J5083"))).ToString("000000000000")) '12 '04/21     '08/16

                    Loop
                End If
            End With

        Catch ex As Exception
            ' The message is prefixed with the function name and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJON0C035 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw, and it is Nothing only if
            ' the query call itself failed.
            If dr00 IsNot Nothing Then
                dr00.Dispose()
            End If
        End Try
        ' True is reached only when the query and every row conversion finished without an
        ' exception.
        DJON0C035 = True
    End Function

End Class
