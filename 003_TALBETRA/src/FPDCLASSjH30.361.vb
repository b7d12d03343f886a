' Builds the yearly summary-table rows (様式 12) from JISY07012 and appends them as fixed-width text
' fields to the class-level array JISYFDW. DJOY06011112 first builds a query over a year range and
' prefecture, optionally narrowed to one insurer. It then reads each row through dbj.ExecuteSql2.
' For every row it increments the shared counter OUTCNT, grows JISYFDW by one column and fills
' header slots 0–6 and amount slots 77–100. Rows from earlier calls stay in place, so OUTCNT and
' JISYFDW hold the running output across calls.
Partial Public Class FPDCLASSjH30

    '定型様式Ｊ　総括表

    Function DJOY06011112(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal gDIV As Integer) As Boolean
        Dim RS1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SelectSTRING As String = ""

        ' Every column gets a tb1_ alias, and the read loop looks values up by those aliases.
        ' Renaming a column therefore means changing both the select list and the RS1(...)
        ' lookups.
        SelectSTRING = "Select "
        SelectSTRING += " tb1.NENDO As tb1_NENDO"
        SelectSTRING += ", tb1.TCD As tb1_TCD"
        SelectSTRING += ", tb1.HCD As tb1_HCD"
        SelectSTRING += ", tb1.J4621 As tb1_J4621"    'R06
        SelectSTRING += ", tb1.J4631 As tb1_J4631"    'R06
        SelectSTRING += ", tb1.J464101 As tb1_J464101"
        SelectSTRING += ", tb1.J464501 As tb1_J464501"
        SelectSTRING += ", tb1.J464102 As tb1_J464102"
        SelectSTRING += ", tb1.J464502 As tb1_J464502"
        SelectSTRING += ", tb1.J464103 As tb1_J464103"
        SelectSTRING += ", tb1.J464503 As tb1_J464503"
        SelectSTRING += ", tb1.J464104 As tb1_J464104"
        SelectSTRING += ", tb1.J464504 As tb1_J464504"
        SelectSTRING += ", tb1.J464105 As tb1_J464105"
        SelectSTRING += ", tb1.J464505 As tb1_J464505"
        SelectSTRING += ", tb1.J464106 As tb1_J464106"
        SelectSTRING += ", tb1.J464506 As tb1_J464506"
        SelectSTRING += ", tb1.J464107 As tb1_J464107"
        SelectSTRING += ", tb1.J464507 As tb1_J464507"
        SelectSTRING += ", tb1.J4791 As tb1_J4791"  'R06 #A571 追加
        SelectSTRING += ", tb1.J4801 As tb1_J4801"
        SelectSTRING += ", tb1.J4805 As tb1_J4805"
        SelectSTRING += ", tb1.J4811 As tb1_J4811"
        SelectSTRING += ", tb1.J4815 As tb1_J4815"
        SelectSTRING += ", tb1.J5791 As tb1_J5791"  'R06 #A571 追加
        SelectSTRING += ", tb1.J5811 As tb1_J5811"
        SelectSTRING += ", tb1.J5815 As tb1_J5815"
        SelectSTRING += " from JISY07012 As tb1 " '定型様式J　総括表

        ' An empty insurer number selects every matching insurer in the prefecture, and a
        ' non-empty one restricts the query to that insurer. Both branches keep the same filters.
        ' A row needs a matching 保険者マスタ entry, a 報告マスタ J_FPD value of 1 and an HCD outside
        ' '901'–'914', and DIV must equal gDIV. The year bounds are compared as quoted strings
        ' with embedded quotes doubled, and BETWEEN includes both ends. The prefecture number
        ' passes through Val, so non-numeric text becomes 0 and matches TCD=0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then '都道府県
            SelectSTRING += " where " &
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
            "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" &
            " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
            " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
            " and   HCD=tb1.HCD)=1" &
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902'" &
            " and tb1.HCD<>'903' and tb1.HCD<>'904'" &
            " and tb1.HCD<>'905' and tb1.HCD<>'906'" &
            " and tb1.HCD<>'907' and tb1.HCD<>'908'" &
            " and tb1.HCD<>'909' and tb1.HCD<>'910'" &
            " and tb1.HCD<>'911' and tb1.HCD<>'912'" &
            " and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
            " and   tb1.DIV=" & gDIV & ""
        Else
            ' Adds tb1.HCD equal to the numeric value of the insurer number. For example, "012"
            ' becomes 12 through Val.
            SelectSTRING += " where " &
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
            "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" &
            "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "" &
            " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
            " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
            " and   HCD=tb1.HCD)=1" &
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902'" &
            " and tb1.HCD<>'903' and tb1.HCD<>'904'" &
            " and tb1.HCD<>'905' and tb1.HCD<>'906'" &
            " and tb1.HCD<>'907' and tb1.HCD<>'908'" &
            " and tb1.HCD<>'909' and tb1.HCD<>'910'" &
            " and tb1.HCD<>'911' and tb1.HCD<>'912'" &
            " and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
            " and   tb1.DIV=" & gDIV & ""
        End If

        ' The return value stays False only while the Try runs. Any failure rethrows instead of
        ' returning, so callers see True on success and an exception otherwise.
        DJOY06011112 = False
        Try
            RS1 = dbj.ExecuteSql2(SelectSTRING)
            ' With no rows nothing is appended, OUTCNT is unchanged, and the method still returns
            ' True.
            If RS1.HasRows = True Then
                ' The loop runs while Read returns True, so it stops after the last row.
                Do Until RS1.Read() <> True
                    Dim wDate As Date = RS1("tb1_NENDO")
                    OUTCNT += 1
                    ' ReDim Preserve can only resize the last dimension. The 201 field slots per
                    ' record (0–200) stay fixed, and each row becomes a new last column at the
                    ' just-incremented OUTCNT, which keeps earlier rows.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year field is two digits taken from NENDO parsed as a date, so a year of
                    ' 2024 gives "24".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS1("tb1_NENDO")).ToString("yy") '調査年度
                    ' Zero-padded to two digits, so prefecture 5 is written as "05".
                    JISYFDW(1, OUTCNT) = Val(RS1("tb1_TCD")).ToString("00") '都道府県番号
                    ' Zero-padded to three digits, so insurer 12 is written as "012".
                    JISYFDW(2, OUTCNT) = Val(RS1("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "12" '様式番号
                    ' The report date is the day the method runs, written as six digits yyMMdd.
                    JISYFDW(4, OUTCNT) = CDate(Date.Today).ToString("yyMMdd") '報告年月日
                    ' The lookup filters 保険者マスタ on HCD and TCD, and keeps one digit from
                    ' Val of the result.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS1("tb1_HCD") & " and TCD=" & RS1("tb1_TCD"))).ToString("0") '区分
                    ' Slot 6 is 84 blanks. This method leaves slots 7–76 unassigned.
                    JISYFDW(6, OUTCNT) = Space(84) 'NULL(84byte)

                    ' Each amount becomes a 13-character field: a sign character followed by the
                    ' absolute value in 12 zero-padded digits. The sign is "0" for zero or
                    ' positive and "-" for negative. For example, 1234 becomes "0000000001234" and
                    ' -56 becomes "-000000000056".
                    JISYFDW(77, OUTCNT) = If(RS1("tb1_J4621") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J4621"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J4621"))).ToString("000000000000"))) '【その他】　R05実績額（Ａ）1　医科（調剤を除く）
                    JISYFDW(78, OUTCNT) = If(RS1("tb1_J4631") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J4631"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J4631"))).ToString("000000000000"))) '【その他】　R05実績額（Ａ）2　歯科
                    JISYFDW(79, OUTCNT) = If(RS1("tb1_J464101") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464101"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464101"))).ToString("000000000000"))) '【その他】　R05概算額（Ｂ）① 医科（調剤を除く）
                    JISYFDW(80, OUTCNT) = If(RS1("tb1_J464501") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464501"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464501"))).ToString("000000000000"))) '【その他】　R05概算額（Ｃ）① 医科（調剤を除く）
                    JISYFDW(81, OUTCNT) = If(RS1("tb1_J464102") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464102"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464102"))).ToString("000000000000"))) '【その他】　R05概算額（Ｂ）② 歯科
                    JISYFDW(82, OUTCNT) = If(RS1("tb1_J464502") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464502"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464502"))).ToString("000000000000"))) '【その他】　R05概算額（Ｃ）② 歯科
                    JISYFDW(83, OUTCNT) = If(RS1("tb1_J464103") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464103"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464103"))).ToString("000000000000"))) '【調剤】　R05概算額（Ｂ）① 医科（調剤を除く）
                    JISYFDW(84, OUTCNT) = If(RS1("tb1_J464503") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464503"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464503"))).ToString("000000000000"))) '【調剤】　R05概算額（Ｃ）① 医科（調剤を除く）
                    JISYFDW(85, OUTCNT) = If(RS1("tb1_J464104") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464104"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464104"))).ToString("000000000000"))) '【調剤】　R05概算額（Ｂ）② 歯科
                    JISYFDW(86, OUTCNT) = If(RS1("tb1_J464504") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464504"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464504"))).ToString("000000000000"))) '【調剤】　R05概算額（Ｃ）② 歯科
                    JISYFDW(87, OUTCNT) = If(RS1("tb1_J464105") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464105"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464105"))).ToString("000000000000"))) '【任意】　R05概算額（Ｂ）① 医科（調剤を除く）
                    JISYFDW(88, OUTCNT) = If(RS1("tb1_J464505") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464505"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464505"))).ToString("000000000000"))) '【任意】　R05概算額（Ｃ）① 医科（調剤を除く）
                    JISYFDW(89, OUTCNT) = If(RS1("tb1_J464106") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464106"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464106"))).ToString("000000000000"))) '【任意】　R05概算額（Ｂ）② 歯科
                    JISYFDW(90, OUTCNT) = If(RS1("tb1_J464506") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464506"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464506"))).ToString("000000000000"))) '【任意】　R05概算額（Ｃ）② 歯科
                    JISYFDW(91, OUTCNT) = If(RS1("tb1_J464107") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464107"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464107"))).ToString("000000000000"))) '【任意・人間ドッグ】　R05概算額（Ｂ）
                    JISYFDW(92, OUTCNT) = If(RS1("tb1_J464507") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J464507"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J464507"))).ToString("000000000000"))) '【任意・人間ドッグ】　R05概算額（Ｃ）
                    ' Slot 93 takes J4791, so the J48xx amounts that follow start at slot 94
                    ' rather than directly after slot 92.
                    JISYFDW(93, OUTCNT) = If(RS1("tb1_J4791") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J4791"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J4791"))).ToString("000000000000"))) 'R06 #A571 追加　R04実績額②（Ａ’）医科（調剤及び（1）、（2）ｲを除く）
                    JISYFDW(94, OUTCNT) = If(RS1("tb1_J4801") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J4801"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J4801"))).ToString("000000000000"))) '【その他】　R06概算額（Ｂ）① 医科（調剤を除く）
                    JISYFDW(95, OUTCNT) = If(RS1("tb1_J4805") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J4805"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J4805"))).ToString("000000000000"))) '【その他】　R06概算額（Ｃ）① 医科（調剤を除く）
                    JISYFDW(96, OUTCNT) = If(RS1("tb1_J4811") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J4811"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J4811"))).ToString("000000000000"))) '【調剤】　R06概算額（Ｂ）① 医科（調剤を除く）
                    JISYFDW(97, OUTCNT) = If(RS1("tb1_J4815") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J4815"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J4815"))).ToString("000000000000"))) '【調剤】　R06概算額（Ｃ）① 医科（調剤を除く）
                    ' Slot 98 takes J5791 and sits between the J481x amounts and the J581x
                    ' amounts. Adding another field would shift every later slot index.
                    JISYFDW(98, OUTCNT) = If(RS1("tb1_J5791") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J5791"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J5791"))).ToString("000000000000"))) 'R06 #A571 追加　R06実績額（Ａ’）医科（調剤及び（1）、（2）ｲを除く）
                    JISYFDW(99, OUTCNT) = If(RS1("tb1_J5811") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J5811"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J5811"))).ToString("000000000000"))) '【任意】　R06概算額（Ｂ）① 医科（調剤を除く）
                    ' Slot 100 is the last slot this method fills, and slots 101–200 are left as
                    ' they were.
                    JISYFDW(100, OUTCNT) = If(RS1("tb1_J5815") >= 0, "0" & (Math.Abs(Decimal.Parse(RS1("tb1_J5815"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(RS1("tb1_J5815"))).ToString("000000000000"))) '【任意】　R06概算額（Ｃ）① 医科（調剤を除く）
                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so the failing form can be identified from the message.
            Throw New Exception("DJOY06011112 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or failed. RS1 stays Nothing if
            ' ExecuteSql2 itself threw, hence the check.
            If RS1 IsNot Nothing Then
                RS1.Dispose()
            End If
        End Try

        ' This line is reached only when no exception escaped, including when zero rows were read.
        DJOY06011112 = True
    End Function

End Class
