' Reads one JISY08F212 row per year and insurer within a year range and one TCD, optionally
' narrowed to one HCD, and adds each row to the shared two-dimensional array JISYFDW. The shared
' counter OUTCNT is only incremented here, so rows accumulate across calls. Each row holds
' fixed-width text fields: the year, zero-padded codes, record number "06", today's date, a DIV
' value from 保険者マスタ, an 84-space filler, and seven signed amounts in slots 77 to 83. Errors are
' rethrown with the method name in front.
Imports System.Text.RegularExpressions


Partial Public Class FPDCLASSjH30


    Public Function DJOY08032F06(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SQLstr As String
        Dim rsSS As System.Data.Odbc.OdbcDataReader = Nothing

        Dim a年度 As Date


        SQLstr = ""
        SQLstr = "Select "

        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ", tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ", tb1.HCD As tb1_HCD"
        SQLstr = SQLstr & ", tb1.J3501 As tb1_J3501"
        SQLstr = SQLstr & ", tb1.J3502 As tb1_J3502"
        SQLstr = SQLstr & ", tb1.J3503 As tb1_J3503"
        SQLstr = SQLstr & ", tb1.J3504 As tb1_J3504"
        SQLstr = SQLstr & ", tb1.J3505 As tb1_J3505"
        SQLstr = SQLstr & ", tb1.J3508 As tb1_J3508"
        SQLstr = SQLstr & ", tb1.J3509 As tb1_J3509"

        SQLstr = SQLstr & " from JISY08F212 As tb1 "


        ' With no HCD given, every insurer in the TCD is taken, provided it exists in 保険者マスタ and
        ' has J_FPD = 1 in 報告マスタ. HCD values 901 to 914 are always excluded. Quotes in the years
        ' are doubled, and non-digits are stripped from the codes.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLstr = SQLstr & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and " & "  tb1.TCD=" & Regex.Replace(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString(), "[^0-9]", "") & "" & _
                " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                "  and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and  " & " HCD=tb1.HCD)=1 " & _
                "and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else

            ' This is the same filter with HCD also pinned to a single insurer.
            SQLstr = SQLstr & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and " & "  tb1.TCD=" & Regex.Replace(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString(), "[^0-9]", "") & "" & _
                "   and " & "  tb1.HCD=" & Regex.Replace(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString(), "[^0-9]", "") & "" & _
                " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                "  and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and  " & " HCD=tb1.HCD)=1 " & _
                "and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' The result becomes True only through the jump to TDED1. A failure throws instead, so
        ' False is never actually returned.
        DJOY08032F06 = False

        Try
            rsSS = dbj.ExecuteSql2(SQLstr)
            If rsSS.HasRows Then  'データがあるか調べる

                While rsSS.Read

                    a年度 = CDate(rsSS("tb1_NENDO"))
                    ' OUTCNT is incremented before use, so if it starts at 0 the first row lands
                    ' in column 1. ReDim Preserve may only grow the last dimension, which is why
                    ' rows are columns and fields are the fixed 0 to 200 slots.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is parsed as a date and reduced to two digits, so a value in 2019
                    ' gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(rsSS("tb1_NENDO")).ToString("yy")       '処理年度
                    JISYFDW(1, OUTCNT) = Val(rsSS("tb1_TCD")).ToString("00")        '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(rsSS("tb1_HCD")).ToString("000")       '保険者番号
                    JISYFDW(3, OUTCNT) = "06"                                       'レコード番号
                    JISYFDW(4, OUTCNT) = Date.Today().ToString("yyMMdd")            '作成年月日
                    ' Val turns the looked-up DIV into a number, and text that Val cannot parse
                    ' yields 0. The "0" format writes it as one unpadded integer.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rsSS("tb1_HCD") & " and TCD=" & rsSS("tb1_TCD"))).ToString("0")     '住所地特例区分リサーチ
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                        'フィラー
                    ' Each amount becomes a sign character plus 12 digits. For example, -1234
                    ' gives "-000000001234" and 56 gives "0000000000056". Fractions are rounded
                    ' away by the format, and slots 7 to 76 are left untouched.
                    JISYFDW(77, OUTCNT) = If(rsSS("tb1_J3501") >= 0, "0" & Math.Abs(Decimal.Parse(rsSS("tb1_J3501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSS("tb1_J3501"))).ToString("000000000000"))     'Ｊ－３５０１
                    JISYFDW(78, OUTCNT) = If(rsSS("tb1_J3502") >= 0, "0" & Math.Abs(Decimal.Parse(rsSS("tb1_J3502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSS("tb1_J3502"))).ToString("000000000000"))     'Ｊ－３５０２
                    JISYFDW(79, OUTCNT) = If(rsSS("tb1_J3503") >= 0, "0" & Math.Abs(Decimal.Parse(rsSS("tb1_J3503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSS("tb1_J3503"))).ToString("000000000000"))     'Ｊ－３５０３
                    JISYFDW(80, OUTCNT) = If(rsSS("tb1_J3504") >= 0, "0" & Math.Abs(Decimal.Parse(rsSS("tb1_J3504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSS("tb1_J3504"))).ToString("000000000000"))     'Ｊ－３５０４
                    JISYFDW(81, OUTCNT) = If(rsSS("tb1_J3505") >= 0, "0" & Math.Abs(Decimal.Parse(rsSS("tb1_J3505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSS("tb1_J3505"))).ToString("000000000000"))     'Ｊ－３５０５
                    JISYFDW(82, OUTCNT) = If(rsSS("tb1_J3508") >= 0, "0" & Math.Abs(Decimal.Parse(rsSS("tb1_J3508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSS("tb1_J3508"))).ToString("000000000000"))     'Ｊ－３５０８
                    JISYFDW(83, OUTCNT) = If(rsSS("tb1_J3509") >= 0, "0" & Math.Abs(Decimal.Parse(rsSS("tb1_J3509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rsSS("tb1_J3509"))).ToString("000000000000"))     'Ｊ－３５０９


                End While


            End If

            ' Leaving the Try this way still runs Finally, so the reader is disposed before True
            ' is set.
            GoTo TDED1

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is
            ' prefixed to its message.
            Throw New Exception("DJOY08032F06 " & ex.Message, ex)

        Finally

            If rsSS IsNot Nothing Then rsSS.Dispose()

        End Try

TDED1:
        DJOY08032F06 = True


    End Function

End Class
