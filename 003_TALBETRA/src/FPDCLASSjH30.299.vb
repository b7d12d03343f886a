' Reads the yearly age-band member counts and medical expenditure rows for one prefecture, and
' optionally one insurer, from JISNC13. It turns each row into one fixed-layout record in the
' shared two-dimensional array JISYFDW. The shared counter OUTCNT is advanced once per row and
' used as the record's column, so records from earlier calls stay in place and new ones follow
' them. Header slots 0 to 6 take the year, codes, record kind, run date and division, and slots 77
' to 100 take 24 signed 13-character amounts.
Partial Public Class FPDCLASSjH30

#Region "FPD用ＤＢ出力処理 JNコード用（平成14年度から(2)1-34）"
#Region "事業所別年齢別「加入者数」「加入者の年間医療支出」"

    ''******************************************************************************************
    ''**　機能：ＦＰＤ用ＤＢ(事業別年齢別「加入者数」「加入者の年間医療支出」) 出力処理
    ''**　　　（平成14年度以降報告分）　　レコード種別￥"13"
    ''******************************************************************************************
    '*** 機能：ＦＰＤ用ＤＢ(事業別年齢別「加入者数」「加入者の年間医療支出」) 出力処理                        ***
    '*** 作成：20110905 ★DATABASE化対応                               ***
    Public Function DJON0C034(ByVal g開始年度 As String, ByVal g終了年度 As String， _
                                    ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String， _
                                    ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Put in front of any exception message so a failure can be traced to this routine.
        Const ProcName As String = "DJON0C034"
        ' Starts as Nothing so the Finally block can tell whether the query ever returned a
        ' reader.
        Dim DBREADER30 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim G14 As String = ""

        ' Each column gets a tb1_ alias, and the row loop below reads the values back by those
        ' alias names. Renaming a column here means changing its Item lookup too.
        G14 = "Select "
        G14 += " tb1.NENDO As tb1_NENDO"
        G14 += ", tb1.TCD As tb1_TCD"
        G14 += ", tb1.HCD As tb1_HCD"
        ' The 24 amount columns follow the pattern J40xy, with x from 1 to 8 and y from 1 to 3.
        ' Their order here matches the output slots 77 to 100 filled below.
        G14 += ", tb1.J4011 As tb1_J4011"
        G14 += ", tb1.J4012 As tb1_J4012"
        G14 += ", tb1.J4013 As tb1_J4013"
        G14 += ", tb1.J4021 As tb1_J4021"
        G14 += ", tb1.J4022 As tb1_J4022"
        G14 += ", tb1.J4023 As tb1_J4023"
        G14 += ", tb1.J4031 As tb1_J4031"
        G14 += ", tb1.J4032 As tb1_J4032"
        G14 += ", tb1.J4033 As tb1_J4033"
        G14 += ", tb1.J4041 As tb1_J4041"
        G14 += ", tb1.J4042 As tb1_J4042"
        G14 += ", tb1.J4043 As tb1_J4043"
        G14 += ", tb1.J4051 As tb1_J4051"
        G14 += ", tb1.J4052 As tb1_J4052"
        G14 += ", tb1.J4053 As tb1_J4053"
        G14 += ", tb1.J4061 As tb1_J4061"
        G14 += ", tb1.J4062 As tb1_J4062"
        G14 += ", tb1.J4063 As tb1_J4063"
        G14 += ", tb1.J4071 As tb1_J4071"
        G14 += ", tb1.J4072 As tb1_J4072"
        G14 += ", tb1.J4073 As tb1_J4073"
        G14 += ", tb1.J4081 As tb1_J4081"
        G14 += ", tb1.J4082 As tb1_J4082"
        G14 += ", tb1.J4083 As tb1_J4083"

        G14 += " from JISNC13 As tb1 "
        ''***
        ''*** 説明：Act SELECT条件設定
        ''2005/8/1一部変更
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer code, every insurer of the prefecture is selected. A row qualifies
            ' when its year is in the inclusive range, the insurer exists in 保険者マスタ for the same
            ' prefecture, and its J_FPD flag in 報告マスタ equals 1. Insurer codes 000, 888 and 999 are
            ' excluded. The year strings have their quotes doubled. The prefecture code goes
            ' through Val, so "13" becomes 13 and a non-numeric code becomes 0, which matches
            ' nothing real.
            G14 += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            ' Same filter as above, plus one insurer. Val turns "005" into 5, which compares
            ' numerically with HCD.
            G14 += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "
        End If
        ' Starts as False, but the function only returns after reaching the final True. Any
        ' failure leaves by the rethrow instead, so callers see either True or an exception.
        DJON0C034 = False
        Try
            DBREADER30 = dbj.ExecuteSql2(G14)
            ' With no matching rows the loop is skipped, no records are added and OUTCNT stays
            ' unchanged.
            If (DBREADER30.HasRows = True) Then
                Do While DBREADER30.Read = True
                    Dim tmpNENDO = CDate(DBREADER30.Item("tb1_NENDO"))
                    ' The counter is raised before the resize, so each record's column equals the
                    ' new count. ReDim Preserve may only grow the last dimension, which is why the
                    ' slot dimension stays fixed at 0 to 200 and the record index is the second
                    ' subscript.
                    OUTCNT = OUTCNT + 1 : ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Keeps the two-digit year of the parsed date. For example, a year value
                    ' parsed as 2011-04-01 gives "11". Parsing depends on the current culture and
                    ' throws on text that is not a date.
                    JISYFDW(0, OUTCNT) = Date.Parse(DBREADER30.Item("tb1_NENDO")).ToString("yy")
                    ' The prefecture code is zero-padded to two digits, so 7 becomes "07".
                    JISYFDW(1, OUTCNT) = Val(DBREADER30.Item("tb1_TCD")).ToString("00")
                    ' The insurer code is zero-padded to three digits, so 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(DBREADER30.Item("tb1_HCD")).ToString("000")
                    ' Fixed record kind written into every record from this routine.
                    JISYFDW(3, OUTCNT) = "04"
                    ' Stamps each record with the run date as six digits, year then month then
                    ' day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The division comes from 保険者マスタ, looked up by insurer and prefecture codes.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DBREADER30.Item("tb1_HCD") & " and TCD=" & DBREADER30.Item("tb1_TCD"))).ToString("0")
                    ' Slot 6 is filled with exactly 84 spaces, which keeps the record's fixed
                    ' width.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Each amount becomes a sign character followed by 12 zero-padded digits of
                    ' its absolute value. Zero and positive values take "0", negatives take "-".
                    ' For example, 56 gives "0000000000056" and -1234 gives "-000000001234". The
                    ' custom format has no decimal point, so fractions are rounded away, and a
                    ' value above 12 digits produces a longer field. Column J40xy lands in slot 77
                    ' + (x-1)*3 + (y-1), so J4011 goes to 77.
                    JISYFDW(77, OUTCNT) = If(DBREADER30.Item("tb1_J4011") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4011")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4011")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(DBREADER30.Item("tb1_J4012") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4012")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4012")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(DBREADER30.Item("tb1_J4013") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4013")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4013")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(DBREADER30.Item("tb1_J4021") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4021")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4021")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(DBREADER30.Item("tb1_J4022") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4022")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4022")))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(DBREADER30.Item("tb1_J4023") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4023")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4023")))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(DBREADER30.Item("tb1_J4031") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4031")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4031")))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(DBREADER30.Item("tb1_J4032") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4032")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4032")))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(DBREADER30.Item("tb1_J4033") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4033")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4033")))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(DBREADER30.Item("tb1_J4041") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4041")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4041")))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(DBREADER30.Item("tb1_J4042") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4042")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4042")))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(DBREADER30.Item("tb1_J4043") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4043")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4043")))).ToString("000000000000"))
                    ' J4051 maps to 77 + 4*3 + 0 = 89, following the same sign-and-12-digit rule
                    ' as every amount slot.
                    JISYFDW(89, OUTCNT) = If(DBREADER30.Item("tb1_J4051") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4051")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4051")))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(DBREADER30.Item("tb1_J4052") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4052")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4052")))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(DBREADER30.Item("tb1_J4053") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4053")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4053")))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(DBREADER30.Item("tb1_J4061") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4061")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4061")))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(DBREADER30.Item("tb1_J4062") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4062")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4062")))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(DBREADER30.Item("tb1_J4063") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4063")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4063")))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(DBREADER30.Item("tb1_J4071") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4071")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4071")))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(DBREADER30.Item("tb1_J4072") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4072")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4072")))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(DBREADER30.Item("tb1_J4073") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4073")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4073")))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(DBREADER30.Item("tb1_J4081") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4081")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4081")))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(DBREADER30.Item("tb1_J4082") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4082")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4082")))).ToString("000000000000"))
                    ' The last amount, J4083, maps to 77 + 7*3 + 2 = 100, which ends the amount
                    ' block of the record.
                    JISYFDW(100, OUTCNT) = If(DBREADER30.Item("tb1_J4083") >= 0, "0" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4083")))).ToString("000000000000"), _
                                                                            "-" & (Math.Abs(Decimal.Parse(DBREADER30.Item("tb1_J4083")))).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' Wraps any failure, from the query, parsing or the lookup, with the routine name
            ' while keeping the original as the inner exception. Records already added to JISYFDW
            ' before the failure stay there, and OUTCNT stays advanced.
            Throw New Exception(ProcName & " " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released even when a row fails to
            ' convert.
            If DBREADER30 IsNot Nothing Then DBREADER30.Dispose()
        End Try
        ' Reached only when every row was converted, including the case of zero rows.
        DJON0C034 = True
    End Function
#End Region
#End Region
End Class
