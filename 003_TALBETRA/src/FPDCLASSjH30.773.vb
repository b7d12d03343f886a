' Builds type "04" FPD records from JISY09F42 rows for a year range and one prefecture, optionally
' narrowed to one insurer. Rows are kept only if the insurer exists in 保険者マスタ, has J_FPD = 1 in
' 報告マスタ, and has an HCD outside 901–914. Each row becomes one new column of the shared array
' JISYFDW at index OUTCNT, so callers read records 1..OUTCNT after the call. Any failure is
' rethrown with the method name prefixed, and the reader is always disposed.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '-------------------------------------
    ' FPD 04レコード
    '-------------------------------------
    Public Function DJOY0804F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim OdbReader As OdbcDataReader = Nothing
        Dim OdbSQL As String = ""

        OdbSQL = "Select "
        OdbSQL &= " tb1.NENDO As tb1_NENDO"
        OdbSQL &= ", tb1.TCD As tb1_TCD"
        OdbSQL &= ", tb1.HCD As tb1_HCD"
        OdbSQL &= ", tb1.J2501 As tb1_J2501"
        OdbSQL &= ", tb1.J2502 As tb1_J2502"
        OdbSQL &= ", tb1.J2503 As tb1_J2503"
        OdbSQL &= ", tb1.J2504 As tb1_J2504"
        OdbSQL &= ", tb1.J2505 As tb1_J2505"
        OdbSQL &= ", tb1.J2506 As tb1_J2506"
        OdbSQL &= ", tb1.J2508 As tb1_J2508"
        OdbSQL &= ", tb1.J2509 As tb1_J2509"
        OdbSQL &= " from JISY09F42 As tb1 "
        ' An empty insurer number selects every qualifying insurer in the prefecture; otherwise
        ' the extra HCD clause restricts the query to that single insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with single quotes doubled. The prefecture code goes
            ' through Val, so "13" gives 13, "13abc" also gives 13, and a non-numeric value gives
            ' 0.
            OdbSQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                    " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The clauses match the branch above, plus a numeric HCD match using the same Val
            ' conversion, so "005" becomes 5.
            OdbSQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                    "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                    " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The caller gets True whenever the method finishes without an exception, including when
        ' no rows match and JISYFDW is left unchanged.
        DJOY0804F04 = False

        Try
            OdbReader = CType(dbj.ExecuteSql2(OdbSQL), OdbcDataReader)

            If OdbReader.HasRows = True Then

                While (OdbReader.Read())

                    Dim dNENDO As Date = CDate(OdbReader.Item("tb1_NENDO"))

                    ' OUTCNT is incremented before the resize, so each record lands one slot past
                    ' the previous last record. ReDim Preserve can only grow this last dimension;
                    ' the first dimension stays fixed at 201 fields (0–200).
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is parsed as a date and cut to a two-digit year, for example
                    ' 2023-04-01 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(OdbReader.Item("tb1_NENDO")).ToString("yy")             ' 検診年度ヘッダ2501   name="西暦年" 
                    ' The prefecture code is padded to two digits, for example 1 gives "01". The
                    ' insurer code on the next line is padded to three digits.
                    JISYFDW(1, OUTCNT) = Val(OdbReader.Item("tb1_TCD")).ToString("00")                        ' 都道府県コード 2502   name="都道府県コード" 
                    JISYFDW(2, OUTCNT) = Val(OdbReader.Item("tb1_HCD")).ToString("000")                        ' 保険者コード 2503   name="保険者コード" 
                    JISYFDW(3, OUTCNT) = "04"                                                                ' レコード種別  2501   name="04(固定値)" 
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                       ' ファイル作成日付  2502   name="ファイル作成日付"  yyMMdd 
                    ' The implementation-body division (DIV) is looked up per row from 保険者マスタ by
                    ' the row's HCD and TCD, then written as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbReader.Item("tb1_HCD") & " and TCD=" & OdbReader.Item("tb1_TCD"))).ToString("0")                    ' 実施主体区分 2504   name="実施主体区分" 
                    ' Fields 7–76 are left unset for this record type, and only the totals block
                    ' 77–84 follows this filler.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                                                ' 予備 2505   name="予備" type="char" inisu="84" 

                    ' Each amount becomes a sign character followed by 12 digits, 13 characters in
                    ' all. For example, 1234 gives "0000000001234" and -56 gives "-000000000056".
                    ' J2501–J2506 fill fields 77–82, and J2508 and J2509 fill 83–84.
                    JISYFDW(77, OUTCNT) = If(OdbReader.Item("tb1_J2501") >= 0, "0" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2501"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(OdbReader.Item("tb1_J2502") >= 0, "0" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2502"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(OdbReader.Item("tb1_J2503") >= 0, "0" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2503"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(OdbReader.Item("tb1_J2504") >= 0, "0" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2504"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(OdbReader.Item("tb1_J2505") >= 0, "0" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2505"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(OdbReader.Item("tb1_J2506") >= 0, "0" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2506"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(OdbReader.Item("tb1_J2508") >= 0, "0" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2508"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(OdbReader.Item("tb1_J2509") >= 0, "0" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbReader.Item("tb1_J2509"))).ToString("000000000000"))

                End While

            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, so the caller still has the
            ' ODBC or conversion error.
            Throw New Exception("DJOY0804F04 " & ex.Message, ex)

        Finally
            ' Runs on both success and failure, so the reader is released even when a row fails to
            ' convert part-way through.
            If OdbReader IsNot Nothing Then OdbReader.Dispose()
        End Try
        DJOY0804F04 = True

    End Function

End Class
