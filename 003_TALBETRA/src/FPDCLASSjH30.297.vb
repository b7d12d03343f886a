' Reads past-year statistics rows from JISNC13 for a range of fiscal years and one prefecture, or
' one insurer when an insurer number is given, and turns each row into the fields of a
' fixed-length record. Rows are kept only when the insurer exists in 保険者マスタ, its 報告マスタ J_FPD flag
' is 1, and its code is not 000, 888 or 999. Each kept row advances the counter OUTCNT and fills a
' new slot of the two-dimensional array JISYFDW. Both OUTCNT and JISYFDW are declared outside this
' method, so successive calls add to the same array.
Partial Public Class FPDCLASSjH30

    '*************************************************************************************
    '*　過年度用データ 国保データベース固定長データセット (Ver3.10用)
    '*************************************************************************************
    Public Function DJON0C032(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        DJON0C032 = False
        Dim OdrREAD As Odbc.OdbcDataReader = Nothing
        Dim SELECTSTR As String = ""
        ' Twenty-four amount columns, J2011 to J2083, are selected under tb1_ aliases, which the
        ' loop reads by name. Adding a column means adding both its alias here and a matching
        ' JISYFDW index below.
        SELECTSTR = "Select "
        SELECTSTR = SELECTSTR & " tb1.NENDO As tb1_NENDO"
        SELECTSTR = SELECTSTR & ", tb1.TCD As tb1_TCD"
        SELECTSTR = SELECTSTR & ", tb1.HCD As tb1_HCD"
        SELECTSTR = SELECTSTR & ", tb1.J2011 As tb1_J2011"
        SELECTSTR = SELECTSTR & ", tb1.J2012 As tb1_J2012"
        SELECTSTR = SELECTSTR & ", tb1.J2013 As tb1_J2013"
        SELECTSTR = SELECTSTR & ", tb1.J2021 As tb1_J2021"
        SELECTSTR = SELECTSTR & ", tb1.J2022 As tb1_J2022"
        SELECTSTR = SELECTSTR & ", tb1.J2023 As tb1_J2023"
        SELECTSTR = SELECTSTR & ", tb1.J2031 As tb1_J2031"
        SELECTSTR = SELECTSTR & ", tb1.J2032 As tb1_J2032"
        SELECTSTR = SELECTSTR & ", tb1.J2033 As tb1_J2033"
        SELECTSTR = SELECTSTR & ", tb1.J2041 As tb1_J2041"
        SELECTSTR = SELECTSTR & ", tb1.J2042 As tb1_J2042"
        SELECTSTR = SELECTSTR & ", tb1.J2043 As tb1_J2043"
        SELECTSTR = SELECTSTR & ", tb1.J2051 As tb1_J2051"
        SELECTSTR = SELECTSTR & ", tb1.J2052 As tb1_J2052"
        SELECTSTR = SELECTSTR & ", tb1.J2053 As tb1_J2053"
        SELECTSTR = SELECTSTR & ", tb1.J2061 As tb1_J2061"
        SELECTSTR = SELECTSTR & ", tb1.J2062 As tb1_J2062"
        SELECTSTR = SELECTSTR & ", tb1.J2063 As tb1_J2063"
        SELECTSTR = SELECTSTR & ", tb1.J2071 As tb1_J2071"
        SELECTSTR = SELECTSTR & ", tb1.J2072 As tb1_J2072"
        SELECTSTR = SELECTSTR & ", tb1.J2073 As tb1_J2073"
        SELECTSTR = SELECTSTR & ", tb1.J2081 As tb1_J2081"
        SELECTSTR = SELECTSTR & ", tb1.J2082 As tb1_J2082"
        SELECTSTR = SELECTSTR & ", tb1.J2083 As tb1_J2083"

        SELECTSTR = SELECTSTR & " from JISNC13 As tb1 "
        ' An empty insurer number selects every qualifying insurer of the prefecture, and any
        ' other value narrows the query to that one HCD. The two branches otherwise carry
        ' identical filters, so an edit to one must be repeated in the other.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted text with single quotes doubled, so NENDO is compared as
            ' an inclusive string range. The prefecture code passes through Val, so "07" becomes 7
            ' and non-numeric text becomes 0.
            SELECTSTR = SELECTSTR & " where " &
                      " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                      "  and " &
                      "  tb1.TCD=" & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " and " &
                      "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" &
                      "  and " &
                      "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
                      " (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            ' Val is applied to the insurer number too, so "012" becomes 12, in line with the
            ' numeric HCD exclusions at the end of the clause.
            SELECTSTR = SELECTSTR & " where " &
                      " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                      "  and " &
                      "  tb1.TCD=" & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and " &
                      "  tb1.HCD=" & CStr(Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) & " and " &
                      "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" &
                      "  and " &
                      "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
                      " (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "
        End If

        ' The result stays False until every row has been read. An error does not return False: it
        ' propagates through the Catch below.
        DJON0C032 = False
        Try

            ' The reader returned here is disposed in Finally on every path.
            OdrREAD = dbj.ExecuteSql2(SELECTSTR)
            ' With no matching rows nothing is added, OUTCNT is unchanged and the function still
            ' returns True.
            If OdrREAD.HasRows = True Then
                Dim tmpDate As DateTime
                Do While OdrREAD.Read()

                    tmpDate = CDate(OdrREAD("tb1_NENDO"))
                    ' OUTCNT is not reset in this method, so each row lands in the slot after
                    ' whatever earlier calls filled.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so rows run along the
                    ' second index and the field count stays fixed at 201 (0 to 200). Each row
                    ' reallocates and copies the array. This method sets indices 0 to 6 and 77 to
                    ' 100 of the slot. Those fields are the two-digit year of NENDO, TCD as 00 (7
                    ' gives "07"), HCD as 000 (12 gives "012"), the constant 02, today's date as
                    ' yyMMdd, the DIV value fetched through Refer2 by HCD and TCD, and 84 spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '年度[J010] xxii(4,4)
                    JISYFDW(0, OUTCNT) = DateTime.Parse(OdrREAD("tb1_NENDO")).ToString("yy")

                    '都道府県[J020] ix(5,6) 
                    JISYFDW(1, OUTCNT) = Val(OdrREAD("tb1_TCD")).ToString("00")

                    '保険者番号[J030] ix(7,9)
                    JISYFDW(2, OUTCNT) = Val(OdrREAD("tb1_HCD")).ToString("000")

                    '配列[J040] 02(10,11)
                    JISYFDW(3, OUTCNT) = "02"

                    '処理年月日[J050]          
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd") '処理年月日

                    '国保連区分[J060]
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdrREAD("tb1_HCD") & " and TCD=" & OdrREAD("tb1_TCD"))).ToString("0") '10:国保連 40:市町村

                    '予備[J070]          
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) '60~143(12,84)
                    '療養費の支給（給付）に関する統計表[J140]          
                    JISYFDW(77, OUTCNT) = If(OdrREAD("tb1_J2011") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2011"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2011"))).ToString("000000000000")) '144~155(13,12)
                    ' Each amount becomes 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value padded to 12
                    ' digits. For example, -1234 gives "-000000001234" and 56 gives
                    ' "0000000000056". A fractional value is rounded to a whole number by the
                    ' format. A magnitude over 12 digits widens the field past 13 characters.
                    JISYFDW(78, OUTCNT) = If(OdrREAD("tb1_J2012") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2012"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2012"))).ToString("000000000000")) '156~167(13,12)
                    JISYFDW(79, OUTCNT) = If(OdrREAD("tb1_J2013") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2013"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2013"))).ToString("000000000000")) '168~179(13,12)
                    JISYFDW(80, OUTCNT) = If(OdrREAD("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2021"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2021"))).ToString("000000000000")) '180~191(13,12)
                    JISYFDW(81, OUTCNT) = If(OdrREAD("tb1_J2022") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2022"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2022"))).ToString("000000000000")) '192~203(13,12)
                    JISYFDW(82, OUTCNT) = If(OdrREAD("tb1_J2023") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2023"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2023"))).ToString("000000000000")) '204~215(13,12)
                    JISYFDW(83, OUTCNT) = If(OdrREAD("tb1_J2031") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2031"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2031"))).ToString("000000000000")) '216~227(13,12)
                    JISYFDW(84, OUTCNT) = If(OdrREAD("tb1_J2032") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2032"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2032"))).ToString("000000000000")) '228~239(13,12)
                    JISYFDW(85, OUTCNT) = If(OdrREAD("tb1_J2033") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2033"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2033"))).ToString("000000000000")) '240~251(13,12)
                    JISYFDW(86, OUTCNT) = If(OdrREAD("tb1_J2041") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2041"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2041"))).ToString("000000000000")) '252~263(13,12)
                    JISYFDW(87, OUTCNT) = If(OdrREAD("tb1_J2042") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2042"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2042"))).ToString("000000000000")) '264~275(13,12)
                    JISYFDW(88, OUTCNT) = If(OdrREAD("tb1_J2043") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2043"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2043"))).ToString("000000000000")) '276~287(13,12)
                    JISYFDW(89, OUTCNT) = If(OdrREAD("tb1_J2051") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2051"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2051"))).ToString("000000000000")) '288~299(13,12)
                    ' Indices 77 to 100 follow the SELECT order J2011 to J2083, with three items
                    ' (suffix 1 to 3) for each of groups 201 to 208.
                    JISYFDW(90, OUTCNT) = If(OdrREAD("tb1_J2052") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2052"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2052"))).ToString("000000000000")) '300~311(13,12)
                    JISYFDW(91, OUTCNT) = If(OdrREAD("tb1_J2053") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2053"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2053"))).ToString("000000000000")) '312~323(13,12)
                    JISYFDW(92, OUTCNT) = If(OdrREAD("tb1_J2061") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2061"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2061"))).ToString("000000000000")) '324~335(13,12)
                    JISYFDW(93, OUTCNT) = If(OdrREAD("tb1_J2062") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2062"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2062"))).ToString("000000000000")) '336~347(13,12)
                    JISYFDW(94, OUTCNT) = If(OdrREAD("tb1_J2063") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2063"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2063"))).ToString("000000000000")) '348~359(13,12)
                    JISYFDW(95, OUTCNT) = If(OdrREAD("tb1_J2071") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2071"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2071"))).ToString("000000000000")) '360~371(13,12)
                    JISYFDW(96, OUTCNT) = If(OdrREAD("tb1_J2072") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2072"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2072"))).ToString("000000000000")) '372~383(13,12)
                    JISYFDW(97, OUTCNT) = If(OdrREAD("tb1_J2073") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2073"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2073"))).ToString("000000000000")) '384~395(13,12)
                    JISYFDW(98, OUTCNT) = If(OdrREAD("tb1_J2081") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2081"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2081"))).ToString("000000000000")) '396~407(13,12)
                    JISYFDW(99, OUTCNT) = If(OdrREAD("tb1_J2082") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2082"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2082"))).ToString("000000000000")) '408~419(13,12)
                    ' Index 100 ends the run. Indices 7 to 76 and 101 to 200 of each slot are not
                    ' written by this method.
                    JISYFDW(100, OUTCNT) = If(OdrREAD("tb1_J2083") >= 0, "0" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2083"))).ToString("000000000000"),
                     "-" & Math.Abs(Decimal.Parse(OdrREAD("tb1_J2083"))).ToString("000000000000")) '420~431(13,12)
                Loop
            End If
        Catch EX As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException. Rows already added before the failure remain in JISYFDW and are
            ' counted in OUTCNT.
            Throw New Exception("DJON0C032 " & EX.Message, EX)
        Finally
            ' This check covers a failure before ExecuteSql2 returned, when OdrREAD is still
            ' Nothing.
            If OdrREAD IsNot Nothing Then
                OdrREAD.Dispose()
            End If
        End Try
        ' Reached only when no exception was thrown, including the case of zero rows.
        DJON0C032 = True
    End Function
End Class
