' Builds an SQL query over JISY09F32 for a range of fiscal years and one prefecture, optionally
' narrowed to one insurer, and turns each row into a fixed-width record for the style 04 FPD
' output. The query runs through dbj.ExecuteSql2, and each record is appended to the shared
' JISYFDW table. The shared counter OUTCNT is advanced per row, so records follow whatever earlier
' calls already stored. Only slots 0 to 6 and 77 to 84 of each record are filled here.
Imports System.Runtime.InteropServices
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 統計・老人保健事業報告 FPDデータ作成  04助成認定
    ''' </summary>
    Public Function DJOY08031F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so the Finally block can dispose the reader even when the query
        ' or a row fails.
        Dim adoR1 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        strSQL = "Select "
        strSQL = strSQL + " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL + ", tb1.TCD As tb1_TCD"
        strSQL = strSQL + ", tb1.HCD As tb1_HCD"
        strSQL = strSQL + ", tb1.J2501 As tb1_J2501"
        strSQL = strSQL + ", tb1.J2502 As tb1_J2502"
        strSQL = strSQL + ", tb1.J2503 As tb1_J2503"
        strSQL = strSQL + ", tb1.J2504 As tb1_J2504"
        strSQL = strSQL + ", tb1.J2505 As tb1_J2505"
        strSQL = strSQL + ", tb1.J2506 As tb1_J2506"
        strSQL = strSQL + ", tb1.J2508 As tb1_J2508"
        strSQL = strSQL + ", tb1.J2509 As tb1_J2509"
        strSQL = strSQL + " from JISY09F32 As tb1 "

        ' An empty insurer number selects every insurer in the prefecture; otherwise the insurer
        ' is added as a further condition. Both branches keep insurers that exist in 保険者マスタ, have
        ' J_FPD = 1 in 報告マスタ, and are not one of the listed HCD codes 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL + " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'" _
            & " and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  " _
            & " and " _
            & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" _
            & " and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
            & " and   HCD=tb1.HCD)=1" _
            & " and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " _
            & "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and " _
            & "tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " _
            & "tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Prefecture and insurer numbers pass through Val, so a non-numeric value becomes 0
            ' and is written unquoted. The year bounds are quoted, with single quotes doubled.
            strSQL = strSQL + " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'" _
            & " and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  " _
            & " and " _
            & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" _
            & "  " _
            & " and " _
            & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "" _
            & " and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
            & " and   HCD=tb1.HCD)=1" _
            & " and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " _
            & "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and " _
            & "tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " _
            & "tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Any failure is rethrown at 111 rather than returned, so callers get either True or an
        ' exception.
        DJOY08031F04 = False
        Try
            adoR1 = dbj.ExecuteSql2(strSQL)

            If adoR1.HasRows = True Then

                ' Loops while Read returns True; a reader with no rows skips the loop and adds
                ' nothing.
                Do Until adoR1.Read() <> True

                    Dim date1 As Date = adoR1("tb1_NENDO")
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so the 201 field slots stay
                    ' fixed while the record count grows by one per row.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year value is parsed as a date and cut to two digits, for example
                    ' 2023-04-01 gives "23".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(adoR1("tb1_NENDO")).ToString("yy")                                                                  '0 年度
                    ' Zero-padded to two digits, for example 5 gives "05"; the insurer number
                    ' below pads to three, 12 giving "012".
                    JISYFDW(1, OUTCNT) = Val(adoR1("tb1_TCD")).ToString("00")                                                                               '1 都道府県番号
                    JISYFDW(2, OUTCNT) = Val(adoR1("tb1_HCD")).ToString("000")                                                                              '2 保険者番号
                    JISYFDW(3, OUTCNT) = "04"                                                                                                               '3 様式
                    ' Stamped with the day the file is built, not taken from the data, for example
                    ' "250125".
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                                                                      '4 和暦コード2年1月25日
                    ' Looks up DIV for this insurer in 保険者マスタ; Val turns a non-numeric result into
                    ' 0, written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & adoR1("tb1_HCD") & " and TCD=" & adoR1("tb1_TCD"))).ToString("0")                                         '5 保険者種別番号

                    ' The name slot is written as 84 blanks.
                    JISYFDW(6, OUTCNT) = Space(84)                                                                                                          '6 保険者名

                    '↓第1表データ

                    '77 要支援１
                    JISYFDW(77, OUTCNT) = If(adoR1("tb1_J2501") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J2501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J2501"))).ToString("000000000000"))
                    '78 要支援２
                    JISYFDW(78, OUTCNT) = If(adoR1("tb1_J2502") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J2502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J2502"))).ToString("000000000000"))
                    '79 要介護１
                    JISYFDW(79, OUTCNT) = If(adoR1("tb1_J2503") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J2503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J2503"))).ToString("000000000000"))
                    '80 要介護２
                    JISYFDW(80, OUTCNT) = If(adoR1("tb1_J2504") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J2504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J2504"))).ToString("000000000000"))
                    '81 要介護３
                    JISYFDW(81, OUTCNT) = If(adoR1("tb1_J2505") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J2505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J2505"))).ToString("000000000000"))
                    '82 要介護４
                    JISYFDW(82, OUTCNT) = If(adoR1("tb1_J2506") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J2506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J2506"))).ToString("000000000000"))
                    '83 要介護５
                    JISYFDW(83, OUTCNT) = If(adoR1("tb1_J2508") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J2508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J2508"))).ToString("000000000000"))
                    '84 計
                    JISYFDW(84, OUTCNT) = If(adoR1("tb1_J2509") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J2509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J2509"))).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY08031F04 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure, so the connection's reader is
            ' released before the next query.
            If adoR1 IsNot Nothing Then
                adoR1.Dispose()
            End If
        End Try

        ' Reached after any successful query, including one that returned no rows.
        DJOY08031F04 = True

    End Function

End Class
