' Builds fixed-width output records for a year range and prefecture code, optionally narrowed to
' one insurer code. One query selects rows from JISY08F221 with DIV=30 whose insurer exists in
' 保険者マスタ, whose 報告マスタ J_FPD flag is 1, and whose HCD is not 901 through 914. For each row, a
' second query reads the matching JISY08F222 row by year, prefecture and insurer. The combined
' values become one new column of the shared JISYFDW array, indexed by the shared OUTCNT counter.
' Callers read JISYFDW and OUTCNT afterwards, so their values before the call decide where new
' records land.
Partial Public Class FPDCLASSjH30

    Public Function DJOY07021F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Both readers start as Nothing so the Finally block can tell which ones were actually
        ' opened.
        Dim odrF, odrF2 As System.Data.Odbc.OdbcDataReader
        odrF = Nothing : odrF2 = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        '***************************************
        '事業月報（老人保健（介護予防・日常生活支援））
        '***************************************

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "

        strSQL = strSQL & " from JISY08F221 As tb1 "
        ' An empty insurer code selects every insurer in the prefecture; otherwise Val turns the
        ' code into a number, so "012" is matched as 12.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " &
                                    " tb1.NENDO between " & "'" & g開始年度.Replace("'", "''") & "'" &
                                    " and " & "'" & g終了年度.Replace("'", "''") & "'" &
                                    "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                                    "  and   tb1.DIV=30 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strSQL = strSQL & " where " &
                                      " tb1.NENDO between " & "'" & g開始年度.Replace("'", "''") & "'" &
                                      " and " & "'" & g終了年度.Replace("'", "''") & "'" &
                                      "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                                       "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                                      "   and   tb1.DIV=30 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        Try
            ' Any failure from here on, including a bad row value, is rethrown below with the
            ' method name as a prefix.
            odrF = dbj.ExecuteSql2(strSQL)

            If odrF.HasRows Then
                ' Processes every row; nothing is written when the query returns no rows.
                Do Until odrF.Read = False
                    'ここにデータを取得した後の処理を記入-----------------------------

                    '主キー値を変数に格納
                    Dim 年度 As Date = CDate(odrF("tb1_NENDO"))

                    ' Rebuilt for each outer row because the key comes from that row; the year is
                    ' formatted as yyyy/MM/dd to match the NENDO comparison.
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509" _
                                   & " FROM JISY08F222 As t1" _
                                   & " WHERE " _
                                   & " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & odrF("tb1_TCD") & " AND t1.HCD=" & odrF("tb1_HCD")

                    ' Only one secondary reader variable exists, so the previous row's reader is
                    ' closed before it is replaced.
                    If odrF2 IsNot Nothing Then odrF2.Dispose()
                    odrF2 = dbj.ExecuteSql2(strSQL2)

                    Dim K2501 As String = ""
                    Dim K2502 As String = ""
                    Dim K2503 As String = ""
                    Dim K2504 As String = ""
                    Dim K2505 As String = ""
                    Dim K2506 As String = ""
                    Dim K2508 As String = ""
                    Dim K2509 As String = ""

                    'データをセットする
                    Dim JHSC07() As String = New String(8) {}
                    ' Slots 0 to 7 default to "0" so a missing JISY08F222 row or null column still
                    ' formats as zero.
                    For k As Integer = 0 To 7
                        JHSC07(k) = "0"
                    Next

                    ' Only the first matching JISY08F222 row is used; any further rows are
                    ' ignored.
                    If odrF2.HasRows = True AndAlso odrF2.Read Then
                        If IsDBNull(odrF2("t1_J2501")) = False Then
                            JHSC07(0) = CStr(odrF2("t1_J2501"))
                        End If
                        If IsDBNull(odrF2("t1_J2502")) = False Then
                            JHSC07(1) = CStr(odrF2("t1_J2502"))
                        End If
                        If IsDBNull(odrF2("t1_J2503")) = False Then
                            JHSC07(2) = CStr(odrF2("t1_J2503"))
                        End If
                        If IsDBNull(odrF2("t1_J2504")) = False Then
                            JHSC07(3) = CStr(odrF2("t1_J2504"))
                        End If
                        If IsDBNull(odrF2("t1_J2505")) = False Then
                            JHSC07(4) = CStr(odrF2("t1_J2505"))
                        End If
                        If IsDBNull(odrF2("t1_J2506")) = False Then
                            JHSC07(5) = CStr(odrF2("t1_J2506"))
                        End If
                        If IsDBNull(odrF2("t1_J2508")) = False Then
                            JHSC07(6) = CStr(odrF2("t1_J2508"))
                        End If
                        If IsDBNull(odrF2("t1_J2509")) = False Then
                            JHSC07(7) = CStr(odrF2("t1_J2509"))
                        End If
                    End If

                    K2501 = JHSC07(0)
                    K2502 = JHSC07(1)
                    K2503 = JHSC07(2)
                    K2504 = JHSC07(3)
                    K2505 = JHSC07(4)
                    K2506 = JHSC07(5)
                    K2508 = JHSC07(6)
                    K2509 = JHSC07(7)

                    ' OUTCNT is advanced before use, so a call entering with OUTCNT = 0 writes its
                    ' first record to column 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only grow the last dimension, so any other code that
                    ' sizes JISYFDW must keep the first bound at 200, or this line throws.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Header slots 0 to 6 hold fixed-width text; a year such as 2023/04/01 becomes
                    ' "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(CStr(odrF("tb1_NENDO"))).ToString("yy") '一表ヘッダ（年度）
                    ' Zero-padded codes: prefecture 1 gives "01", and insurer 5 gives "005" on the
                    ' next line.
                    JISYFDW(1, OUTCNT) = Val(odrF("tb1_TCD")).ToString("00") '一表ヘッダ（都道府県）
                    JISYFDW(2, OUTCNT) = Val(odrF("tb1_HCD")).ToString("000") '一表ヘッダ（保険者）
                    ' Every record from this method carries the same service-type code, "06".
                    JISYFDW(3, OUTCNT) = "06" '一表ヘッダ（サービス種別）
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '一表ヘッダ（作成日）
                    ' DIV is looked up per record from 保険者マスタ; Val makes an empty or non-numeric
                    ' lookup result "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & odrF("tb1_HCD") & " and TCD=" & odrF("tb1_TCD"))).ToString("0") '一表ヘッダ（設置主体別）
                    ' Slot 6 is 84 spaces; slots not assigned here are left unset by this method.
                    JISYFDW(6, OUTCNT) = Space(84) '予備

                    ' J0001 is padded with trailing spaces while LenB reports fewer than 10;
                    ' longer values are kept unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(odrF("tb1_J0001")) < 10, odrF("tb1_J0001") & Space(10 - LenB(odrF("tb1_J0001"))), odrF("tb1_J0001"))
                    ' Each amount becomes a sign character plus a 12-digit magnitude: 42 gives
                    ' "0000000000042", -42 gives "-000000000042". Fractions round to a whole
                    ' number (12.6 gives ...013). A magnitude above 12 digits widens the field
                    ' instead of truncating it.
                    JISYFDW(77, OUTCNT) = If(odrF("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(odrF("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrF("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(odrF("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(odrF("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrF("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(odrF("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(odrF("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrF("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(odrF("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(odrF("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrF("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(odrF("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(odrF("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrF("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(odrF("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(odrF("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrF("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is scaled by 100000 before formatting, keeping five decimal
                    ' places: 1.23456 gives "0000000123456".
                    JISYFDW(83, OUTCNT) = If(odrF("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(odrF("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrF("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(odrF("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(odrF("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrF("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(odrF("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(odrF("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrF("tb1_J0019"))).ToString("000000000000"))

                    ' Each of these eight values must be numeric. If no JISY08F222 row matched, or
                    ' a column was null, the value stays "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(K2501 >= 0, "0" & Math.Abs(Decimal.Parse(K2501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(K2501)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(K2502 >= 0, "0" & Math.Abs(Decimal.Parse(K2502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(K2502)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(K2503 >= 0, "0" & Math.Abs(Decimal.Parse(K2503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(K2503)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(K2504 >= 0, "0" & Math.Abs(Decimal.Parse(K2504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(K2504)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(K2505 >= 0, "0" & Math.Abs(Decimal.Parse(K2505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(K2505)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(K2506 >= 0, "0" & Math.Abs(Decimal.Parse(K2506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(K2506)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(K2508 >= 0, "0" & Math.Abs(Decimal.Parse(K2508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(K2508)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(K2509 >= 0, "0" & Math.Abs(Decimal.Parse(K2509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(K2509)).ToString("000000000000"))

                    '---------------------------------------------------------------------
                Loop
            End If

        Catch ex As Exception
            ' The inner exception is kept, so the original stack trace survives; the method never
            ' returns False.
            Throw New Exception("DJOY07021F06 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, closing whichever readers were opened.
            If odrF2 IsNot Nothing Then odrF2.Dispose()
            If odrF IsNot Nothing Then
                odrF.Dispose()
            End If

        End Try

        '終了
        Return True
    End Function

End Class
