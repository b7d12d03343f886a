' Collects the aggregated cooperative-association detail rows (form type "04") as fixed-width text
' fields and appends them to the shared JISYFDW grid. DJOY07024F04 first selects the DIV 17 rows
' of JISY08F21E for a year range and prefecture, and optionally one insurer. For each of those
' rows it reads the matching DIV 18 row of JISY08F21E and the matching JISY08F22E row, using the
' same year, TCD and HCD. It then writes a header, the DIV 17 amounts, the DIV 18 amounts and the
' JISY08F22E amounts into one new row of JISYFDW, found by incrementing OUTCNT. OUTCNT and JISYFDW
' are not reset here, so successive calls keep adding rows after whatever is already stored.
Partial Public Class FPDCLASSjH30

    '------------------------------------------------------------------------------------------------
    '   共済組合集約明細データ
    '   返り値
    '       True/False
    '------------------------------------------------------------------------------------------------
    Public Function DJOY07024F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The driving query, built from the arguments, which selects the DIV 17 rows.
        Dim ExecSQL0 As String              '   SQL
        ' Reused for both follow-up queries on each pass of the loop.
        Dim ExecSQL1 As String = ""         '   SQL

        ' Reader over the DIV 17 rows; it stays open for the whole loop.
        Dim DR0 As Odbc.OdbcDataReader = Nothing
        ' One reader variable shared by every follow-up query, so each new query must dispose the
        ' previous reader first.
        Dim DR1 As Odbc.OdbcDataReader = Nothing

        ExecSQL0 = ""

        ExecSQL0 = "Select "

        ' Later code reads the columns by these tb1_ aliases, so renaming an alias means changing
        ' every DR0(...) lookup as well.
        ExecSQL0 += " tb1.NENDO As tb1_NENDO"       '        年度()
        ExecSQL0 += ", tb1.TCD As tb1_TCD"          '        都道府県コード()
        ExecSQL0 += ", tb1.HCD As tb1_HCD"          '        保険者コード()
        ExecSQL0 += ", tb1.J0001 As tb1_J0001"      '        特定収入額（組合負担）
        ExecSQL0 += ", tb1.J0011 As tb1_J0011"      '        総保険料（給料）（交認）
        ExecSQL0 += ", tb1.J0012 As tb1_J0012"      '        総保険料（給料）（交認以外）
        ExecSQL0 += ", tb1.J0013 As tb1_J0013"      '        総保険料（賞与）
        ExecSQL0 += ", tb1.J0014 As tb1_J0014"      '        総保険料（譲渡）
        ExecSQL0 += ", tb1.J0015 As tb1_J0015"      '        不均一一般保険料
        ExecSQL0 += ", tb1.J0016 As tb1_J0016"      '        不均一その他の保険料
        ExecSQL0 += ", tb1.J0017 As tb1_J0017"      '        国・都道府県負担金
        ExecSQL0 += ", tb1.J0018 As tb1_J0018"      '        特定収入額（組合負担以外）
        ExecSQL0 += ", tb1.J0019 As tb1_J0019"      '        国・都道府県負担金（特定収入額に算入している金額）

        ExecSQL0 += ", tb1.NENDO  As tb1_NENDO "
        ExecSQL0 += ", tb1.TCD  As tb1_TCD "
        ExecSQL0 += ", tb1.HCD  As tb1_HCD "
        ExecSQL0 += " from JISY08F21E As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; any other value limits
        ' the query to that one HCD. Both branches apply the same master checks and leave out HCD
        ' 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes in the year bounds are doubled so that they stay inside the SQL literal. TCD
            ' goes through Val, so "01" becomes 1 and text that is not a number becomes 0. The row
            ' must also exist in 保険者マスタ and have J_FPD = 1 in 報告マスタ.
            ExecSQL0 += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                                        & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                                        & "  and   tb1.DIV=17" _
                                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                                        & " and   HCD=tb1.HCD)=1" _
                                        & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Here HCD also goes through Val and is compared as a number, so an insurer value of
            ' "013" matches HCD 13.
            ExecSQL0 += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                                        & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                                        & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                                        & "   and   tb1.DIV=17" _
                                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                                        & " and   HCD=tb1.HCD)=1" _
                                        & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Set to True only after the Try block. The Catch always rethrows, so a call that returns
        ' normally always returns True.
        DJOY07024F04 = False

        Try
            ' dbj.ExecuteSql2 hands back an open reader, which the Finally block disposes.
            DR0 = dbj.ExecuteSql2(ExecSQL0)

            ' When no row matches, no row is appended and the method still returns True.
            If DR0.HasRows = False Then
            Else
                ' Each DIV 17 row produces exactly one new row in JISYFDW.
                Do Until DR0.Read = False

                    Dim W_Date0 As DateTime

                    ' NENDO is converted to DateTime here and then formatted as yyyy/MM/dd, so
                    ' that the follow-up queries match the same date text.
                    W_Date0 = DR0("tb1_NENDO")

                    '-----------------------------------------------------------------------------------------------------------
                    '2017/10/19 査定
                    '-----------------------------------------------------------------------------------------------------------
                    ExecSQL1 = ""

                    ' The same amount columns as the driving query, read from the companion row.
                    ExecSQL1 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    ExecSQL1 &= " FROM JISY08F21E As t1"
                    ' TCD and HCD are taken straight from the DIV 17 row and concatenated without
                    ' quotes, so they are compared as numbers.
                    ExecSQL1 &= " WHERE  t1.NENDO='" & W_Date0.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DR0("tb1_TCD") & " AND t1.HCD=" & DR0("tb1_HCD")
                    ' The database evaluates 1+17 as DIV 18, which selects the companion row of
                    ' the current DIV 17 row.
                    ExecSQL1 &= " AND t1.DIV=1+17"

                    ' Releases the reader of the previous pass before it is replaced. The Finally
                    ' block disposes only the last one.
                    If DR1 IsNot Nothing Then DR1.Dispose()
                    DR1 = dbj.ExecuteSql2(ExecSQL1)

                    ' Eleven slots (0 to 10), of which only 0 to 9 are filled. A slot keeps its
                    ' start value ("0", or Nothing for J0001 and J0017) when there is no DIV 18 row
                    ' or when its column is NULL.
                    Dim W_JISY_2101(10) As String
                    ' Slots 0 and 7 are left out of this loop, so they stay Nothing until a row
                    ' supplies them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        W_JISY_2101(k) = "0"
                    Next

                    ' Only the first matching DIV 18 row is read; any further matching rows are
                    ' ignored.
                    If DR1.Read() = False Then
                    Else
                        If IsDBNull(DR1("t1_J0001")) = False Then
                            W_JISY_2101(0) = DR1("t1_J0001")            '特定収入額（組合負担）
                        End If
                        If IsDBNull(DR1("t1_J0011")) = False Then
                            W_JISY_2101(1) = DR1("t1_J0011")            '「特定収入額（組合負担）」総保険料（給料）（交認）
                        End If
                        If IsDBNull(DR1("t1_J0012")) = False Then
                            W_JISY_2101(2) = DR1("t1_J0012")            '「特定収入額（組合負担）」総保険料（給料）（交認以外）
                        End If
                        If IsDBNull(DR1("t1_J0013")) = False Then
                            W_JISY_2101(3) = DR1("t1_J0013")            '「特定収入額（組合負担）」総保険料（賞与）
                        End If
                        If IsDBNull(DR1("t1_J0014")) = False Then
                            W_JISY_2101(4) = DR1("t1_J0014")            '「特定収入額（組合負担）」総保険料（譲渡）
                        End If
                        If IsDBNull(DR1("t1_J0015")) = False Then
                            W_JISY_2101(5) = DR1("t1_J0015")            '「特定収入額（組合負担）」不均一一般保険料
                        End If
                        If IsDBNull(DR1("t1_J0016")) = False Then
                            W_JISY_2101(6) = DR1("t1_J0016")            '「特定収入額（組合負担）」不均一その他の保険料
                        End If
                        If IsDBNull(DR1("t1_J0017")) = False Then
                            W_JISY_2101(7) = DR1("t1_J0017")            '「特定収入額（組合負担）」国・都道府県負担金
                        End If
                        If IsDBNull(DR1("t1_J0018")) = False Then
                            W_JISY_2101(8) = DR1("t1_J0018")            '「特定収入額（組合負担以外）」にかかる国・都道府県負担金
                        End If
                        If IsDBNull(DR1("t1_J0019")) = False Then
                            W_JISY_2101(9) = DR1("t1_J0019")            '「特定収入額（組合負担以外）」にかかる国・都道府県負担金（特定収入額に算入している金額）
                        End If

                    End If

                    ExecSQL1 = ""

                    ExecSQL1 &= "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    ' This table is matched on NENDO, TCD and HCD only, with no DIV filter.
                    ExecSQL1 &= " FROM JISY08F22E As t1"
                    ExecSQL1 &= " WHERE  t1.NENDO='" & W_Date0.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DR0("tb1_TCD") & " AND t1.HCD=" & DR0("tb1_HCD")

                    ' Disposes the DIV 18 reader before the same variable is reused for this
                    ' query.
                    If DR1 IsNot Nothing Then DR1.Dispose()
                    DR1 = dbj.ExecuteSql2(ExecSQL1)

                    ' Nine slots (0 to 8), of which only 0 to 7 are filled. A slot keeps "0" when
                    ' there is no row or when its column is NULL.
                    Dim W_JISY_2102(8) As String
                    ' Every slot that is used starts at "0", so a missing row is written as zero
                    ' amounts.
                    For k As Integer = 0 To 7
                        W_JISY_2102(k) = "0"
                    Next

                    ' As above, only the first matching row is used.
                    If DR1.Read() = False Then
                    Else
                        If IsDBNull(DR1("t1_J2501")) = False Then
                            W_JISY_2102(0) = DR1("t1_J2501")            '「前期より繰り越された保険料」にかかる国・都道府県負担金
                        End If
                        If IsDBNull(DR1("t1_J2502")) = False Then
                            W_JISY_2102(1) = DR1("t1_J2502")            '「前期より繰り越された保険料」に含まれる保険給付費
                        End If
                        If IsDBNull(DR1("t1_J2503")) = False Then
                            W_JISY_2102(2) = DR1("t1_J2503")            '「前期より繰り越された保険料」に含まれる後期高齢者支援金等
                        End If
                        If IsDBNull(DR1("t1_J2504")) = False Then
                            W_JISY_2102(3) = DR1("t1_J2504")            '「前期より繰り越された保険料」に含まれる前期高齢者納付金（旧老人医療）等
                        End If
                        If IsDBNull(DR1("t1_J2505")) = False Then
                            W_JISY_2102(4) = DR1("t1_J2505")            '「前期より繰り越された保険料」に含まれる介護納付金
                        End If
                        If IsDBNull(DR1("t1_J2506")) = False Then
                            W_JISY_2102(5) = DR1("t1_J2506")            '「前期より繰り越された保険料」に含まれるその他（１）（別に内訳を求めている場合はその合計額）
                        End If
                        If IsDBNull(DR1("t1_J2508")) = False Then
                            W_JISY_2102(6) = DR1("t1_J2508")            '「前期より繰り越された保険料」にかかる国・都道府県負担金のうち特定収入額に算入している金額
                        End If
                        If IsDBNull(DR1("t1_J2509")) = False Then
                            W_JISY_2102(7) = DR1("t1_J2509")            '「前期より繰り越された保険料」にかかる国・都道府県負担金
                        End If

                    End If

                    ' The digits in these names do not follow the slot numbers. For example,
                    ' WW_JISY_21012 holds slot 1 (J0011) and WW_JISY_21018 holds slot 7 (J0017).
                    ' Each value ends up in output columns 86 to 94, in the same order as J0011 to
                    ' J0019 fill columns 77 to 85.
                    Dim WW_JISY_21011 As String
                    Dim WW_JISY_21012 As String
                    Dim WW_JISY_21013 As String
                    Dim WW_JISY_21014 As String
                    Dim WW_JISY_21015 As String
                    Dim WW_JISY_21016 As String
                    Dim WW_JISY_210171 As String
                    Dim WW_JISY_21018 As String
                    Dim WW_JISY_21019 As String
                    Dim WW_JISY_21092 As String

                    ' Slots 0 to 7 of the JISY08F22E row, in order, for output columns 95 to 102.
                    Dim WW_JISY_25011 As String
                    Dim WW_JISY_25012 As String
                    Dim WW_JISY_25013 As String
                    Dim WW_JISY_25014 As String
                    Dim WW_JISY_25015 As String
                    Dim WW_JISY_25016 As String
                    Dim WW_JISY_250171 As String
                    Dim WW_JISY_25019 As String

                    WW_JISY_21011 = W_JISY_2101(0)
                    WW_JISY_21012 = W_JISY_2101(1)
                    WW_JISY_21013 = W_JISY_2101(2)
                    WW_JISY_21014 = W_JISY_2101(3)
                    WW_JISY_21015 = W_JISY_2101(4)
                    WW_JISY_21016 = W_JISY_2101(5)
                    WW_JISY_210171 = W_JISY_2101(6)
                    WW_JISY_21018 = W_JISY_2101(7)
                    WW_JISY_21019 = W_JISY_2101(8)
                    WW_JISY_21092 = W_JISY_2101(9)

                    WW_JISY_25011 = W_JISY_2102(0)
                    WW_JISY_25012 = W_JISY_2102(1)
                    WW_JISY_25013 = W_JISY_2102(2)
                    WW_JISY_25014 = W_JISY_2102(3)
                    WW_JISY_25015 = W_JISY_2102(4)
                    WW_JISY_25016 = W_JISY_2102(5)
                    WW_JISY_250171 = W_JISY_2102(6)
                    WW_JISY_25019 = W_JISY_2102(7)


                    ' OUTCNT is the shared row counter. Each new row goes into the slot just after
                    ' the last one written, by this call or an earlier one.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can grow only the last dimension, so the row index is the
                    ' second subscript. This keeps earlier rows and adds one new column of 201
                    ' fields.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the year of NENDO is kept. "yy" uses the calendar of the current
                    ' culture, so the two digits depend on that culture.
                    JISYFDW(0, OUTCNT) = Date.Parse(DR0("tb1_NENDO")).ToString("yy")                            '実施年度:和暦の年号下２桁
                    ' Zero-padded to two digits: TCD 1 gives "01".
                    JISYFDW(1, OUTCNT) = Val(DR0("tb1_TCD")).ToString("00")                                     '都道府県番号：都道府県コード（１：北海道）
                    ' Zero-padded to three digits: HCD 5 gives "005".
                    JISYFDW(2, OUTCNT) = Val(DR0("tb1_HCD")).ToString("000")                                    '保険者番号：保険者コード(３桁）
                    ' Fixed form-type code for this report.
                    JISYFDW(3, OUTCNT) = "04"                                                                   '帳票種類：集約明細表（共済）
                    ' The run date, not the data year, as six digits.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                          '作成年月日：システム日付　和暦6桁
                    ' The lookup uses HCD and TCD. A non-numeric result becomes 0, and
                    ' "0" adds no padding, so a two-digit DIV writes two characters.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR0("tb1_HCD") & " and TCD=" & DR0("tb1_TCD"))).ToString("0")    '予備
                    ' Fixed filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                                                    '空白

                    ' Pads on the right with spaces to 10 units, as measured by modString.LenB. If
                    ' LenB reports 6, four spaces are added. A value that already measures 10 or
                    ' more is written as it is, not cut short.
                    JISYFDW(47, OUTCNT) = CStr(If(modString.LenB(DR0("tb1_J0001")) < 10, DR0("tb1_J0001") & New String(" ", 10 - modString.LenB(DR0("tb1_J0001"))), DR0("tb1_J0001")))    '現物給付額の総額

                    ' Signed 13-character amount: "0" for zero or positive, "-" for negative, then
                    ' the absolute value as 12 zero-padded digits. 1234 gives "0000000001234" and
                    ' -1234 gives "-000000001234". Fractions are rounded away by the integer
                    ' format, and values with more than 12 digits make the field longer.
                    JISYFDW(77, OUTCNT) = CStr(If(DR0("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(DR0("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(DR0("tb1_J0011"))).ToString("000000000000")))     '総保険料（数量）（金額給料）（交認）
                    ' The DIV 17 amounts are used without a DBNull check, unlike the DIV 18 and
                    ' JISY08F22E values, so they must hold numbers here.
                    JISYFDW(78, OUTCNT) = CStr(If(DR0("tb1_J0012") >= 0, "0" + Math.Abs(Decimal.Parse(DR0("tb1_J0012"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(DR0("tb1_J0012"))).ToString("000000000000")))     '総保険料（数量）（金額給料）
                    JISYFDW(79, OUTCNT) = CStr(If(DR0("tb1_J0013") >= 0, "0" + Math.Abs(Decimal.Parse(DR0("tb1_J0013"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(DR0("tb1_J0013"))).ToString("000000000000")))     '総保険料（数量）（金額賞与）
                    JISYFDW(80, OUTCNT) = CStr(If(DR0("tb1_J0014") >= 0, "0" + Math.Abs(Decimal.Parse(DR0("tb1_J0014"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(DR0("tb1_J0014"))).ToString("000000000000")))     '総保険料（金額譲渡）
                    JISYFDW(81, OUTCNT) = CStr(If(DR0("tb1_J0015") >= 0, "0" + Math.Abs(Decimal.Parse(DR0("tb1_J0015"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(DR0("tb1_J0015"))).ToString("000000000000")))     '不均一一般保険料（数量）
                    JISYFDW(82, OUTCNT) = CStr(If(DR0("tb1_J0016") >= 0, "0" + Math.Abs(Decimal.Parse(DR0("tb1_J0016"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(DR0("tb1_J0016"))).ToString("000000000000")))     '不均一その他の保険料（数量）
                    ' Multiplied by 100000 before formatting, so the decimal places become digits:
                    ' 0.12345 gives "0000000012345".
                    JISYFDW(83, OUTCNT) = CStr(If(DR0("tb1_J0017") >= 0, "0" + Math.Abs(Decimal.Parse(DR0("tb1_J0017") * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(DR0("tb1_J0017") * 100000)).ToString("000000000000")))     '55 国都道府県負担金（金額）
                    JISYFDW(84, OUTCNT) = CStr(If(DR0("tb1_J0018") >= 0, "0" + Math.Abs(Decimal.Parse(DR0("tb1_J0018"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(DR0("tb1_J0018"))).ToString("000000000000")))     '56「特定収入額（組合負担以外）」にかかる国・都道府県負担金（金額）
                    JISYFDW(85, OUTCNT) = CStr(If(DR0("tb1_J0019") >= 0, "0" + Math.Abs(Decimal.Parse(DR0("tb1_J0019"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(DR0("tb1_J0019"))).ToString("000000000000")))     '57「特定収入額（組合負担以外）」にかかる国・都道府県負担金（特定収入額に算入している金額）

                    ' The DIV 18 J0001 value, padded to 10 in the same way as column 47.
                    JISYFDW(48, OUTCNT) = CStr(If(modString.LenB(WW_JISY_21011) < 10, WW_JISY_21011 & New String(" ", 10 - modString.LenB(WW_JISY_21011)), WW_JISY_21011))    '特定収入額（組合負担）
                    ' Columns 86 to 94 repeat the layout of columns 77 to 85, but take their
                    ' values from the DIV 18 row.
                    JISYFDW(86, OUTCNT) = CStr(If(WW_JISY_21012 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_21012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_21012)).ToString("000000000000")))            '「特定収入額（組合負担）」総保険料（給料）（交認）
                    JISYFDW(87, OUTCNT) = CStr(If(WW_JISY_21013 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_21013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_21013)).ToString("000000000000")))            '「特定収入額（組合負担）」総保険料（給料）（交認以外）
                    JISYFDW(88, OUTCNT) = CStr(If(WW_JISY_21014 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_21014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_21014)).ToString("000000000000")))            '「特定収入額（組合負担）」総保険料（賞与）
                    JISYFDW(89, OUTCNT) = CStr(If(WW_JISY_21015 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_21015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_21015)).ToString("000000000000")))            '「特定収入額（組合負担）」総保険料（譲渡）
                    JISYFDW(90, OUTCNT) = CStr(If(WW_JISY_21016 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_21016)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_21016)).ToString("000000000000")))            '「特定収入額（組合負担）」不均一一般保険料
                    JISYFDW(91, OUTCNT) = CStr(If(WW_JISY_210171 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_210171)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_210171)).ToString("000000000000")))         '「特定収入額（組合負担）」不均一その他の保険料
                    ' Scaled by 100000, the same as column 83, because this is the DIV 18
                    ' counterpart of J0017.
                    JISYFDW(92, OUTCNT) = CStr(If(WW_JISY_21018 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_21018 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_21018 * 100000)).ToString("000000000000")))            '「特定収入額（組合負担）」国・都道府県負担金
                    JISYFDW(93, OUTCNT) = CStr(If(WW_JISY_21019 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_21019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_21019)).ToString("000000000000")))            '「特定収入額（組合負担以外）」にかかる国・都道府県負担金
                    JISYFDW(94, OUTCNT) = CStr(If(WW_JISY_21092 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_21092)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_21092)).ToString("000000000000")))            '「特定収入額（組合負担以外）」にかかる国・都道府県負担金（特定収入額に算入している金額）
                    ' Columns 95 to 102 come from JISY08F22E. A missing row or a NULL column stays
                    ' "0" and is written as "0000000000000".
                    JISYFDW(95, OUTCNT) = CStr(If(WW_JISY_25011 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_25011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_25011)).ToString("000000000000")))            '「前期より繰り越された保険料」にかかる国・都道府県負担金
                    JISYFDW(96, OUTCNT) = CStr(If(WW_JISY_25012 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_25012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_25012)).ToString("000000000000")))            '「前期より繰り越された保険料」に含まれる保険給付費
                    JISYFDW(97, OUTCNT) = CStr(If(WW_JISY_25013 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_25013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_25013)).ToString("000000000000")))            '「前期より繰り越された保険料」に含まれる後期高齢者支援金等
                    JISYFDW(98, OUTCNT) = CStr(If(WW_JISY_25014 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_25014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_25014)).ToString("000000000000")))            '「前期より繰り越された保険料」に含まれる前期高齢者納付金（旧老人医療）等
                    JISYFDW(99, OUTCNT) = CStr(If(WW_JISY_25015 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_25015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_25015)).ToString("000000000000")))            '「前期より繰り越された保険料」に含まれる介護納付金
                    JISYFDW(100, OUTCNT) = CStr(If(WW_JISY_25016 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_25016)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_25016)).ToString("000000000000")))           '「前期より繰り越された保険料」に含まれるその他（１）
                    JISYFDW(101, OUTCNT) = CStr(If(WW_JISY_250171 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_250171)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_250171)).ToString("000000000000")))           '「前期より繰り越された保険料」にかかる国・都道府県負担金のうち特定収入額に算入している金額
                    JISYFDW(102, OUTCNT) = CStr(If(WW_JISY_25019 >= 0, "0" + Math.Abs(Decimal.Parse(WW_JISY_25019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(WW_JISY_25019)).ToString("000000000000")))           '「前期より繰り越された保険料」にかかる国・都道府県負担金

                Loop
            End If

        Catch ex As Exception
            ' Adds the method name to the message and keeps the original error as the inner
            ' exception. Rows appended before the failure stay in JISYFDW.
            Throw New Exception("DJOY07024F04 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so both readers are released either way.
            If DR1 IsNot Nothing Then DR1.Dispose()

            If DR0 IsNot Nothing Then Call DR0.Dispose()
        End Try

        ' Reached only when the whole loop finishes without an exception.
        DJOY07024F04 = True
    End Function

End Class
