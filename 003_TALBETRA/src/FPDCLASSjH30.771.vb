' Reads yearly rows from JISY09F42 for one prefecture, and optionally one insurer, and appends
' each as a fixed-layout output record to the shared JISYFDW work array, counting rows in the
' shared OUTCNT. The query is built as text: the year bounds are quoted with single quotes
' doubled, while the prefecture and insurer numbers pass through Val, so only their numeric value
' reaches the SQL. Rows are kept only when the insurer exists in 保険者マスタ, its 報告マスタ J_FPD flag
' equals 1, and its HCD is none of '901' to '914'. Because each call appends after the rows
' already present, calls made in sequence build one combined output.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Math
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The result is set to True only after the loop; any failure is rethrown, so a caller gets
    ''' True or an exception, never False.
    ''' </summary>
    Function DJOY0804F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim MySQL As String

        MySQL = ""

        MySQL = "Select "
        MySQL = MySQL & " tb1.NENDO As tb1_NENDO"
        MySQL = MySQL & ", tb1.TCD As tb1_TCD"
        MySQL = MySQL & ", tb1.HCD As tb1_HCD"
        MySQL = MySQL & ", tb1.J1501 As tb1_J1501"
        MySQL = MySQL & ", tb1.J1502 As tb1_J1502"
        MySQL = MySQL & ", tb1.J1503 As tb1_J1503"
        MySQL = MySQL & ", tb1.J1504 As tb1_J1504"
        MySQL = MySQL & ", tb1.J1505 As tb1_J1505"
        MySQL = MySQL & ", tb1.J1506 As tb1_J1506"
        MySQL = MySQL & ", tb1.J1508 As tb1_J1508"
        MySQL = MySQL & ", tb1.J1509 As tb1_J1509"

        MySQL = MySQL & " from JISY09F42"
        MySQL = MySQL & " As tb1 "

        ' An empty insurer number selects every eligible insurer of the prefecture; otherwise the
        ' query also matches that single HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' BETWEEN makes both year bounds inclusive.
            MySQL = MySQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
              "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
              "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
              " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Val reduces the insurer number to a plain number, so "012" is written as 12, and
            ' text with no leading digits becomes 0.
            MySQL = MySQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
              "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & _
              "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
              " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY0804F02 = False
        Try
            myReader = dbj.ExecuteSql2(MySQL) 'クエリーの実行
            If myReader.HasRows = True Then
                Do Until myReader.Read <> True
                    Dim 年度 As Date = myReader("tb1_NENDO")
                    ' OUTCNT is raised before the resize, so the new record's index equals the
                    ' updated count; with OUTCNT at 5, the row is written at index 6 of the second
                    ' dimension.
                    OUTCNT = OUTCNT + 1 '件数CNT+
                    ' Preserve can only grow the last dimension, so fields use the first index (0
                    ' to 200) and records use the second. Slots 0 to 6 hold the header: two-digit
                    ' year, two-digit prefecture, three-digit insurer, data kind 02, today as
                    ' yyMMdd, the DIV value looked up for the row's insurer, and 84 blanks. Slots
                    ' 77 to 84 hold the counts as a sign character plus 12 zero-padded digits, so
                    ' 1234 becomes 0000000001234 and -5 becomes -000000000005.
                    ReDim Preserve JISYFDW(200, OUTCNT) '出力FD作業レコード配列

                    '年度
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000")
                    'データ種
                    JISYFDW(3, OUTCNT) = "02"
                    '作成日付
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    'データ提出履歴番号
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))).ToString("0")
                    'ブランク
                    JISYFDW(6, OUTCNT) = Space(84)
                    '01.対象者(被保険者（組合員）数：月末)
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J1501") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J1501"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J1501"))).ToString("000000000000"))
                    '02.対象者(被保険者（本人）数：月末)
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J1502") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J1502"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J1502"))).ToString("000000000000"))
                    '03.対象者(被扶養者数：月末)
                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J1503") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J1503"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J1503"))).ToString("000000000000"))
                    '04.計画対象者
                    JISYFDW(80, OUTCNT) = If(myReader("tb1_J1504") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J1504"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J1504"))).ToString("000000000000"))
                    '05.保健指導対象者（動機付け支援者）
                    JISYFDW(81, OUTCNT) = If(myReader("tb1_J1505") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J1505"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J1505"))).ToString("000000000000"))
                    '06.保健指導対象者（積極的支援者）
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J1506") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J1506"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J1506"))).ToString("000000000000"))
                    '07.利用者数(動機付け支援者に対する初回面接分割実施
                    JISYFDW(83, OUTCNT) = If(myReader("tb1_J1508") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J1508"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J1508"))).ToString("000000000000"))
                    '08.対象者(被扶養者数：12/31)
                    JISYFDW(84, OUTCNT) = If(myReader("tb1_J1509") >= 0, "0" & Abs(Decimal.Parse(myReader("tb1_J1509"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(myReader("tb1_J1509"))).ToString("000000000000"))
                Loop
            Else
                '該当データ無し

            End If
        Catch ex As Exception
            ' Prefixes the function name and keeps the original error as the inner exception.
            Throw New Exception("DJOY0804F02 " & ex.Message, ex)
        Finally
            ' Disposes the reader after both success and failure; it stays Nothing if the query
            ' call itself failed.
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try


        ' Also reached when the query returned no rows; nothing is appended in that case.
        DJOY0804F02 = True
    End Function
End Class
