' Exports yearly insurer figures into fixed-width text fields: rows of JISY07001 for a year range
' and a prefecture, optionally narrowed to one insurer, are read one by one. For each row, one
' more value (J2191) is looked up in JISY07002, and one field is read through Refer2. The record
' is then written as a new column of the class array JISYFDW, with OUTCNT counting the columns.
' Nothing here resets JISYFDW or OUTCNT, so each call adds after whatever is already stored. The
' result is True on every normal exit, and any failure is rethrown with the method name in front.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' The year bounds are placed in the SQL as quoted text, and the prefecture and insurer numbers
    ''' are turned into numbers with Val. An empty insurer number selects every insurer of the
    ''' prefecture.
    ''' </summary>
    Public Function DJOY060023(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim ff As Boolean
        Dim ornow As Date
        Dim dr1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim dr2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim wk_strSQL As String = ""
        Dim wk_strSQL2 As String = ""
        ' The select list carries the five columns per period (suffixes 05 to 09), the text column
        ' J2001xx of each period and the J22xx totals. Each alias tb1_X is the name the loop reads
        ' back.
        wk_strSQL = ""
        wk_strSQL = wk_strSQL & "Select "
        wk_strSQL = wk_strSQL & " tb1.NENDO As tb1_NENDO"
        wk_strSQL = wk_strSQL & ", tb1.TCD As tb1_TCD"
        wk_strSQL = wk_strSQL & ", tb1.HCD As tb1_HCD"
        wk_strSQL = wk_strSQL & ", tb1.J204105 As tb1_J204105"
        wk_strSQL = wk_strSQL & ", tb1.J204205 As tb1_J204205"
        wk_strSQL = wk_strSQL & ", tb1.J204405 As tb1_J204405"
        wk_strSQL = wk_strSQL & ", tb1.J204505 As tb1_J204505"
        wk_strSQL = wk_strSQL & ", tb1.J204705 As tb1_J204705"
        wk_strSQL = wk_strSQL & ", tb1.J204805 As tb1_J204805"
        wk_strSQL = wk_strSQL & ", tb1.J200106 As tb1_J200106"
        wk_strSQL = wk_strSQL & ", tb1.J204106 As tb1_J204106"
        wk_strSQL = wk_strSQL & ", tb1.J204206 As tb1_J204206"
        wk_strSQL = wk_strSQL & ", tb1.J204406 As tb1_J204406"
        wk_strSQL = wk_strSQL & ", tb1.J204506 As tb1_J204506"
        wk_strSQL = wk_strSQL & ", tb1.J204706 As tb1_J204706"
        wk_strSQL = wk_strSQL & ", tb1.J204806 As tb1_J204806"
        wk_strSQL = wk_strSQL & ", tb1.J200107 As tb1_J200107"
        wk_strSQL = wk_strSQL & ", tb1.J204107 As tb1_J204107"
        wk_strSQL = wk_strSQL & ", tb1.J204207 As tb1_J204207"
        wk_strSQL = wk_strSQL & ", tb1.J204407 As tb1_J204407"
        wk_strSQL = wk_strSQL & ", tb1.J204507 As tb1_J204507"
        wk_strSQL = wk_strSQL & ", tb1.J204707 As tb1_J204707"
        wk_strSQL = wk_strSQL & ", tb1.J204807 As tb1_J204807"
        wk_strSQL = wk_strSQL & ", tb1.J200108 As tb1_J200108"
        wk_strSQL = wk_strSQL & ", tb1.J204108 As tb1_J204108"
        wk_strSQL = wk_strSQL & ", tb1.J204208 As tb1_J204208"
        wk_strSQL = wk_strSQL & ", tb1.J204408 As tb1_J204408"
        wk_strSQL = wk_strSQL & ", tb1.J204508 As tb1_J204508"
        wk_strSQL = wk_strSQL & ", tb1.J204708 As tb1_J204708"
        wk_strSQL = wk_strSQL & ", tb1.J204808 As tb1_J204808"
        wk_strSQL = wk_strSQL & ", tb1.J200109 As tb1_J200109"
        wk_strSQL = wk_strSQL & ", tb1.J204109 As tb1_J204109"
        wk_strSQL = wk_strSQL & ", tb1.J204209 As tb1_J204209"
        wk_strSQL = wk_strSQL & ", tb1.J204409 As tb1_J204409"
        wk_strSQL = wk_strSQL & ", tb1.J204509 As tb1_J204509"
        wk_strSQL = wk_strSQL & ", tb1.J204709 As tb1_J204709"
        wk_strSQL = wk_strSQL & ", tb1.J204809 As tb1_J204809"
        wk_strSQL = wk_strSQL & ", tb1.NENDO  As tb1_NENDO "
        wk_strSQL = wk_strSQL & ", tb1.TCD  As tb1_TCD "
        wk_strSQL = wk_strSQL & ", tb1.HCD  As tb1_HCD "
        wk_strSQL = wk_strSQL & ", tb1.J2201 As tb1_J2201"
        wk_strSQL = wk_strSQL & ", tb1.J2202 As tb1_J2202"
        wk_strSQL = wk_strSQL & ", tb1.J2205 As tb1_J2205"
        wk_strSQL = wk_strSQL & ", tb1.J2207 As tb1_J2207"
        wk_strSQL = wk_strSQL & ", tb1.J2208 As tb1_J2208"
        wk_strSQL = wk_strSQL & ", tb1.J2211 As tb1_J2211"
        wk_strSQL = wk_strSQL & ", tb1.J2212 As tb1_J2212"
        wk_strSQL = wk_strSQL & ", tb1.J2215 As tb1_J2215"
        wk_strSQL = wk_strSQL & ", tb1.J2217 As tb1_J2217"
        wk_strSQL = wk_strSQL & ", tb1.J2218 As tb1_J2218"
        wk_strSQL = wk_strSQL & ", tb1.J2221 As tb1_J2221"
        wk_strSQL = wk_strSQL & " from JISY07001 As tb1 "
        ' The two branches differ only in the extra HCD condition. Both keep only rows whose
        ' insurer exists in 保険者マスタ for the same prefecture, whose 報告マスタ row has J_FPD=1, whose HCD
        ' is not 901 to 914 and whose DIV is 01.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            wk_strSQL = wk_strSQL & " where "
            ' Quotes in the year bounds are doubled so the text stays inside the SQL literals; the
            ' between test compares them with NENDO as stored.
            wk_strSQL = wk_strSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            ' Val keeps only the leading number of the text, so "13" and "13x" both give 13, and
            ' non-numeric text gives 0.
            wk_strSQL = wk_strSQL & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            wk_strSQL = wk_strSQL & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"
            wk_strSQL = wk_strSQL & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            wk_strSQL = wk_strSQL & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
            wk_strSQL = wk_strSQL & "   and   tb1.DIV=01"
        Else
            wk_strSQL = wk_strSQL & " where "
            wk_strSQL = wk_strSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            wk_strSQL = wk_strSQL & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' The insurer number gets the same Val conversion and is compared as a number here,
            ' while the 901 to 914 exclusions compare HCD with quoted text.
            wk_strSQL = wk_strSQL & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            wk_strSQL = wk_strSQL & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"
            wk_strSQL = wk_strSQL & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            wk_strSQL = wk_strSQL & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
            wk_strSQL = wk_strSQL & "   and   tb1.DIV=01 "
        End If
        ' ff becomes True only after the Try block, so a failure never reaches the Return with a
        ' value.
        ff = False
        Try
            '------------------
            'データ取得
            '------------------
            dr1 = dbj.ExecuteSql2(wk_strSQL)
            '1件でもあるとき
            If dr1.HasRows = True Then
                'データの数だけ繰り返し
                Do Until dr1.Read <> True
                    ' The year is held as a Date so it can be formatted as yyyy/MM/dd for the
                    ' second query; this needs tb1_NENDO to convert to Date.
                    ornow = dr1("tb1_NENDO")
                    wk_strSQL2 = ""
                    wk_strSQL2 = wk_strSQL2 & "SELECT t1.J2191 As t1_J2191"
                    wk_strSQL2 = wk_strSQL2 & " FROM JISY07002 As t1"
                    ' Looks up J2191 for the same year, prefecture and insurer with DIV 01; TCD
                    ' and HCD are pasted in as read from the first reader.
                    wk_strSQL2 = wk_strSQL2 & " WHERE  t1.NENDO='" & ornow.ToString("yyyy/MM/dd") & "'" _
                                                    & " AND t1.TCD=" & dr1("tb1_TCD") _
                                                    & " AND t1.HCD=" & dr1("tb1_HCD")
                    wk_strSQL2 = wk_strSQL2 & " AND t1.DIV=01"
                    dr2 = dbj.ExecuteSql2(wk_strSQL2)
                    ' temp(0) stays Nothing when the lookup returns no row or a null J2191; only
                    ' the first row of the lookup is read.
                    Dim temp(1) As String '配列の初期化
                    If dr2.HasRows = True AndAlso dr2.Read() Then
                        If IsDBNull(dr2("t1_J2191")) <> True Then
                            temp(0) = dr2("t1_J2191")
                        End If
                    End If
                    ' Closing this reader before the next row's lookup keeps at most one lookup
                    ' reader open; the Finally block disposes the one left by an exception.
                    dr2.Close()
                    ' If returns temp(0) unless it is Nothing, so a missing or null J2191 becomes
                    ' "0" and field 107 is then "0000000000000".
                    Dim wk_J2191 As String = If(temp(0), "0")
                    ' Each row takes the next column, so rows from earlier calls stay in the lower
                    ' columns ahead of this call's rows.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, so fields stay fixed at
                    ' indexes 0 to 200 and OUTCNT selects the column. Fields this method never
                    ' sets (7 to 46, 51 to 76, 119 to 200) are Nothing in a newly added column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO; for example, 2018-04-01 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(dr1("tb1_NENDO")).ToString("yy")
                    ' The prefecture is zero-padded to two digits and the insurer to three; for
                    ' example, TCD 7 and HCD 45 give "07" and "045".
                    JISYFDW(1, OUTCNT) = Val(dr1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dr1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"
                    ' Field 4 is today's date as yyMMdd, so the same data exported on different
                    ' days differs here.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The DIV is read through Refer2 with an HCD and TCD condition. Val turns
                    ' non-numeric text into 0, and the "0" format writes the number without
                    ' padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr1("tb1_HCD") & " and TCD=" & dr1("tb1_TCD"))).ToString("0")
                    ' Field 6 is a filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Signed amounts take 13 characters: "0" for zero or positive, or "-" for
                    ' negative, then the absolute value padded to 12 digits. For example, 1234
                    ' gives "0000000001234" and -1234 gives "-000000001234". The format has no
                    ' decimal point, so no fraction is written.
                    JISYFDW(77, OUTCNT) = If(dr1("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204105"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr1("tb1_J204205") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204205"))).ToString("000000000000"))
                    ' The J2044xx values are multiplied by 100000 and always start with "0",
                    ' because Math.Abs drops any sign. For example, 0.12345 becomes 12345 and is
                    ' written "0000000012345".
                    JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(80, OUTCNT) = If(dr1("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204505"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr1("tb1_J204705") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204705"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204705"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dr1("tb1_J204805") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204805"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204805"))).ToString("000000000000"))
                    ' The text fields get 10 minus LenB spaces appended when LenB is below 10; for
                    ' example, LenB 6 gets 4 spaces. A value with LenB of 10 or more is kept as it
                    ' is, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dr1("tb1_J200106")) < 10, dr1("tb1_J200106") & New String(" "c, 10 - LenB(dr1("tb1_J200106"))), dr1("tb1_J200106"))
                    JISYFDW(83, OUTCNT) = If(dr1("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204106"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr1("tb1_J204206") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204206"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204206"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(86, OUTCNT) = If(dr1("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204506"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(dr1("tb1_J204706") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204706"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204706"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(dr1("tb1_J204806") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204806"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204806"))).ToString("000000000000"))
                    JISYFDW(48, OUTCNT) = If(LenB(dr1("tb1_J200107")) < 10, dr1("tb1_J200107") & New String(" "c, 10 - LenB(dr1("tb1_J200107"))), dr1("tb1_J200107"))
                    JISYFDW(89, OUTCNT) = If(dr1("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204107"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(dr1("tb1_J204207") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204207"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(92, OUTCNT) = If(dr1("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204507"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(dr1("tb1_J204707") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204707"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204707"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(dr1("tb1_J204807") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204807"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204807"))).ToString("000000000000"))
                    JISYFDW(49, OUTCNT) = If(LenB(dr1("tb1_J200108")) < 10, dr1("tb1_J200108") & New String(" "c, 10 - LenB(dr1("tb1_J200108"))), dr1("tb1_J200108"))
                    JISYFDW(95, OUTCNT) = If(dr1("tb1_J204108") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204108"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(dr1("tb1_J204208") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204208"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204408") * 100000)).ToString("000000000000").ToString
                    JISYFDW(98, OUTCNT) = If(dr1("tb1_J204508") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204508"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(dr1("tb1_J204708") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204708"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204708"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(dr1("tb1_J204808") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204808"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204808"))).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(dr1("tb1_J200109")) < 10, dr1("tb1_J200109") & New String(" "c, 10 - LenB(dr1("tb1_J200109"))), dr1("tb1_J200109"))
                    JISYFDW(101, OUTCNT) = If(dr1("tb1_J204109") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204109"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(dr1("tb1_J204209") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204209"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204209"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204409") * 100000)).ToString("000000000000").ToString
                    JISYFDW(104, OUTCNT) = If(dr1("tb1_J204509") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204509"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(dr1("tb1_J204709") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204709"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204709"))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(dr1("tb1_J204809") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J204809"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J204809"))).ToString("000000000000"))
                    ' wk_J2191 is text, and the comparison with 0 converts it to a number, so it
                    ' gets the same 13-character signed layout as the other amounts.
                    JISYFDW(107, OUTCNT) = If(wk_J2191 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J2191)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J2191)).ToString("000000000000"))
                    ' Fields 108 to 118 take the J22xx totals in select-list order, in the same
                    ' signed layout.
                    JISYFDW(108, OUTCNT) = If(dr1("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J2201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J2201"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(dr1("tb1_J2202") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J2202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J2202"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(dr1("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J2205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J2205"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(dr1("tb1_J2207") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J2207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J2207"))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(dr1("tb1_J2208") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J2208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J2208"))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(dr1("tb1_J2211") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J2211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J2211"))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(dr1("tb1_J2212") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J2212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J2212"))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(dr1("tb1_J2215") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J2215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J2215"))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(dr1("tb1_J2217") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J2217"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J2217"))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(dr1("tb1_J2218") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J2218"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J2218"))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(dr1("tb1_J2221") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J2221"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J2221"))).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' The message gets the method name in front, and the original exception is kept as the
            ' inner exception, so callers can tell which step failed.
            Throw New Exception("DJOY060023 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or failed; dr2 may already be
            ' closed from the last row.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
            If dr2 IsNot Nothing Then
                dr2.Dispose()
            End If
        End Try
        ' Reached only without an exception, so the result is always True. An empty result set
        ' also gives True and leaves OUTCNT and JISYFDW unchanged.
        ff = True
        Return ff
    End Function
End Class
