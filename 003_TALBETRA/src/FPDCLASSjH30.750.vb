' Adds a function that reads JISY09F22A rows for a range of fiscal years and one prefecture code,
' optionally narrowed to one insurer code. It appends each row as a fixed-layout record to the
' class-level two-dimensional array JISYFDW. Columns 0–6 of a record hold header fields, and
' columns 77–83 hold seven signed 13-character amounts. Because OUTCNT and JISYFDW are shared
' class state and are only grown, records from successive calls accumulate after earlier ones.
Partial Public Class FPDCLASSjH30

    '   ====================================================================
    '   機能      :国保連伝送データファイル作成クラス（ファイル別）
    '   返り値    :True=成功
    '   ====================================================================
    Function DJOY08022F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim OdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        SQLSTR = ""
        ' Each selected column gets a tb1_ alias, and the reader lookups below fetch values by
        ' those aliases.
        SQLSTR = "Select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ", tb1.TCD As tb1_TCD"
        SQLSTR &= ", tb1.HCD As tb1_HCD"
        SQLSTR &= ", tb1.J3501 As tb1_J3501"
        SQLSTR &= ", tb1.J3502 As tb1_J3502"
        SQLSTR &= ", tb1.J3503 As tb1_J3503"
        SQLSTR &= ", tb1.J3504 As tb1_J3504"
        SQLSTR &= ", tb1.J3505 As tb1_J3505"
        SQLSTR &= ", tb1.J3508 As tb1_J3508"
        SQLSTR &= ", tb1.J3509 As tb1_J3509"

        SQLSTR &= " from JISY09F22A As tb1 "
        ' Both branches apply the same filters. The year range is inclusive, with single quotes
        ' doubled. TCD is compared after Val, so non-numeric text becomes 0. The insurer must
        ' exist in 保険者マスタ and have J_FPD=1 in 報告マスタ. HCD values 901 through 914 are excluded. An
        ' empty insurer code selects every remaining insurer of the prefecture.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLSTR &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and " _
                & "'" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' The insurer code also passes through Val, so "012" is compared as the number 12.
            SQLSTR &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and " _
                & "'" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If


        ' The Catch below rethrows, so the function only returns normally with True, and failures
        ' surface as exceptions.
        DJOY08022F06 = False
        Try
            OdbcReader = dbj.ExecuteSql2(SQLSTR)

            ' With no rows, JISYFDW and OUTCNT stay unchanged and the function still returns True.
            If OdbcReader.HasRows Then
                '   データあり

                Do While OdbcReader.Read

                    Dim wNENDO As Date = OdbcReader("tb1_NENDO")
                    OUTCNT += 1
                    ' OUTCNT is raised before the ReDim, so the new record occupies the newly
                    ' added last index. Preserve keeps earlier records, and only the last
                    ' dimension can grow, which is why each record is a column of 201 slots.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is parsed as a date and reduced to its two-digit year.
                    JISYFDW(0, OUTCNT) = Date.Parse(
                        OdbcReader("tb1_NENDO")).ToString("yy")                        '報告年度
                    ' Val followed by zero padding turns TCD 1 into "01"; on the next line HCD 12
                    ' becomes "012".
                    JISYFDW(1, OUTCNT) = Val(OdbcReader("tb1_TCD")).ToString("00")      '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(OdbcReader("tb1_HCD")).ToString("000")       '保険者番号
                    JISYFDW(3, OUTCNT) = "06"                                             'データ識別
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")         '作成年月日
                    ' The lookup matches on insurer and prefecture codes and is formatted to one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcReader("tb1_HCD") & " and TCD=" & OdbcReader("tb1_TCD"))).ToString("0")         '国保連合会コード
                    ' This is an 84-space filler; slots 7 through 76 are not assigned here.
                    JISYFDW(6, OUTCNT) = StrDup(84, " ") '空白              X(84) 

                    ' Each amount becomes a sign character plus 12 digits: "0" for zero or
                    ' positive, "-" for negative. For example, -1234 gives "-000000001234" and
                    ' 5678 gives "0000000005678". The format rounds away fractions, and values
                    ' over 12 digits make a longer field.
                    JISYFDW(77, OUTCNT) = If(OdbcReader("tb1_J3501") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3501"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(OdbcReader("tb1_J3502") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3502"))).ToString("000000000000"))

                    JISYFDW(79, OUTCNT) = If(OdbcReader("tb1_J3503") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3503"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(OdbcReader("tb1_J3504") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3504"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(OdbcReader("tb1_J3505") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3505"))).ToString("000000000000"))
                    ' Slots 77 to 83 take J3501 to J3505, then J3508 and J3509, in that order.
                    JISYFDW(82, OUTCNT) = If(OdbcReader("tb1_J3508") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3508"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(OdbcReader("tb1_J3509") >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3509"))).ToString("000000000000"))

                Loop


            End If

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY08022F06 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success and the failure path, before the result
            ' is returned.
            If OdbcReader IsNot Nothing Then
                OdbcReader.Dispose()
            End If
        End Try

        DJOY08022F06 = True

    End Function

End Class
