' Builds rows of a fixed-width statistics record from the JISY07011 table and appends them to the
' class-level two-dimensional array JISYFDW, one row for each matching year, prefecture and
' insurer. DJOY0601215 first builds a filtered query from the year range, prefecture, optional
' insurer number and gDIV. For each row returned, it runs a second query on JISY07012 with the
' same keys to fetch J2791. Header fields go into array columns 0 to 6, and signed, zero-padded
' amounts go into columns 77 to 97. The class-level counter OUTCNT rises by one per row, so new
' rows land after whatever it already counts.
Partial Public Class FPDCLASSjH30

    '-------------------------------------------------------------------------------
    '社保統計生成   集計情報 (ヘッダー)④項目別内訳 JOY06012 2項目別内訳 1:後期
    '
    '   引数  g開始年度  :    :
    '         g終了年度  :    : 
    '         g都道府県  :  in: 都道府県
    '         g保険者    :    : 保険者
    '-------------------------------------------------------------------------------
    Public Function DJOY0601215(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal gDIV As Integer) As Boolean
        ' RS holds the outer JISY07011 result and RS2 holds the per-row JISY07012 result; both
        ' start as Nothing so the Finally block can tell whether each was ever opened.
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim RS2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQL2 As String = ""

        ' The aliases given here (tb1_J2621 and so on) are the names the loop reads by, so
        ' renaming a column requires changing both places.
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"                '2:年度
        SQL = SQL & ", tb1.TCD As tb1_TCD"                   '-:都道府県コード
        SQL = SQL & ", tb1.HCD As tb1_HCD"                   '-:保険者番号
        SQL = SQL & ", tb1.J2621 As tb1_J2621"               '7:金額                                 
        SQL = SQL & ", tb1.J2631 As tb1_J2631"               '8:診療点数
        SQL = SQL & ", tb1.J264101 As tb1_J264101"           '9: 訪問診療件数
        SQL = SQL & ", tb1.J264501 As tb1_J264501"           '9: 訪問診療実日数
        SQL = SQL & ", tb1.J264102 As tb1_J264102"           '10:休日・時間・深夜加算のある訪問診療件数
        SQL = SQL & ", tb1.J264502 As tb1_J264502"           '10:休日・時間・深夜加算のある訪問診療実日数
        SQL = SQL & ", tb1.J264103 As tb1_J264103"           '11:往診料算定件数
        SQL = SQL & ", tb1.J264503 As tb1_J264503"           '11:往診料算定実日数
        SQL = SQL & ", tb1.J264104 As tb1_J264104"           '12:訪問看護指示料算定件数
        SQL = SQL & ", tb1.J264504 As tb1_J264504"           '12:訪問看護指示料算定実日数
        SQL = SQL & ", tb1.J264105 As tb1_J264105"           '13:訪問看護基本療養費算定件数
        SQL = SQL & ", tb1.J264505 As tb1_J264505"           '13:訪問看護実日数
        SQL = SQL & ", tb1.J264106 As tb1_J264106"           '14:在宅患者訪問点滴注射管理指導料算定件数
        SQL = SQL & ", tb1.J264506 As tb1_J264506"           '14:在宅患者訪問点滴注射管理指導料算定実日数
        SQL = SQL & ", tb1.J264107 As tb1_J264107"           '15:在宅時医学総合管理料算定療養費算定件数
        SQL = SQL & ", tb1.J264507 As tb1_J264507"           '15:在宅時医学総合管理料算定療養費算定実日数
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "             '16~:年度 
        SQL = SQL & ", tb1.TCD  As tb1_TCD "                 '-:都道府県コード
        SQL = SQL & ", tb1.HCD  As tb1_HCD "                 '-:保険者番号
        ' These four fund contribution columns end up in array columns 94 to 97, after the J2791
        ' value from the second query.
        SQL = SQL & ", tb1.J2801 As tb1_J2801"               '12: +--+ 基金拠出金(一般) 
        SQL = SQL & ", tb1.J2805 As tb1_J2805"               '12: +--+ 基金拠出金(退職)
        SQL = SQL & ", tb1.J2811 As tb1_J2811"               '13: +--+ 基金拠出納付金(一般)
        SQL = SQL & ", tb1.J2815 As tb1_J2815"               '13: +--+ 基金拠出納付金(退職)
        SQL = SQL & " from JISY07011 As tb1 "
        ' An empty insurer number selects every insurer in the prefecture. Otherwise only that one
        ' insurer is selected. Both branches keep the same filters: the row must exist in 保険者マスタ,
        ' its 報告マスタ J_FPD must equal 1, insurer codes 901 to 914 are skipped, and DIV must match
        ' gDIV.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted literals with single quotes doubled, so a quote inside
            ' them stays within the literal; the prefecture code and gDIV are appended unquoted,
            ' as numbers.
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                    & " and  " _
                    & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                    & " and  " _
                    & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and  " _
                    & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                    & " and  " _
                    & " HCD=tb1.HCD)=1" _
                    & " and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904'" _
                    & " and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908'" _
                    & " and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" _
                    & " and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                    & " and   tb1.DIV=" & gDIV
        Else
            ' Same as the branch above, with an added tb1.HCD equality on the given insurer
            ' number.
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                    & " and  " _
                    & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " _
                    & " and  " _
                    & " tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                    & " and  " _
                    & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and  " _
                    & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                    & " and  " _
                    & " HCD=tb1.HCD)=1" _
                    & " and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904'" _
                    & " and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908'" _
                    & " and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" _
                    & " and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                    & " and   tb1.DIV=" & gDIV
        End If

        ' If an exception escapes, the caller receives the wrapped exception rather than this
        ' False.
        DJOY0601215 = False

        Try
            RS = dbj.ExecuteSql2(SQL)
            ' When no rows match, nothing is appended, OUTCNT is unchanged, and the function still
            ' returns True.
            If RS.HasRows Then
                While RS.Read
                    'JISY07012(保険者別_金額_被保険者数)の取得
                    Dim str_tb1_NENDO As DateTime = RS("tb1_NENDO")
                    SQL2 = ""
                    SQL2 = SQL2 & "SELECT t1.J2791 As t1_J2791"          '金額
                    SQL2 = SQL2 & " FROM JISY07012 As t1"
                    ' The second query uses the same year, prefecture, insurer and gDIV as the
                    ' outer row, so each outer row looks up its own J2791 value.
                    SQL2 = SQL2 & " WHERE " _
                            & " t1.NENDO='" & str_tb1_NENDO.ToString("yyyy/MM/dd") & "' AND " _
                            & "t1.TCD=" & RS("tb1_TCD") & " AND " _
                            & "t1.HCD=" & RS("tb1_HCD")
                    SQL2 = SQL2 & " AND t1.DIV=" & gDIV

                    ' Disposing the previous row's reader before opening the next keeps only one
                    ' inner reader open at a time.
                    If RS2 IsNot Nothing Then RS2.Dispose()
                    RS2 = dbj.ExecuteSql2(SQL2)

                    'JISY07012の取得結果をＪＳＯＮファイル出力用の配列に格納 
                    Dim s保険者別_金額_被保険者数(1) As String
                    ' The default "0" covers both a missing JISY07012 row and a null J2791, and
                    ' formats below as "0000000000000".
                    s保険者別_金額_被保険者数(0) = "0"
                    ' Only the first matching row is read; any further rows for the same keys are
                    ' ignored.
                    If (RS2.HasRows AndAlso RS2.Read()) Then
                        If Not IsDBNull(RS2("t1_J2791")) Then
                            s保険者別_金額_被保険者数(0) = RS2("t1_J2791")
                        End If
                    End If
                    ' wk_J2791 is a String, so it is converted both by CDbl for the sign test and
                    ' by Decimal.Parse for the digits.
                    Dim wk_J2791 As String = s保険者別_金額_被保険者数(0)

                    '配列の要素数を＋１する
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, which is why the row
                    ' count is the second index; each new row has 201 slots, and any slot not set
                    ' below stays Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    'ファイル項目 20:年度 
                    JISYFDW(0, OUTCNT) = Date.Parse(RS("tb1_NENDO")).ToString("yy")
                    'ファイル項目 21:都道府県コード
                    JISYFDW(1, OUTCNT) = Val(RS("tb1_TCD")).ToString("00")
                    'ファイル項目 3:保険者番号
                    JISYFDW(2, OUTCNT) = Val(RS("tb1_HCD")).ToString("000")
                    'ファイル項目 31~32:様式番号 
                    JISYFDW(3, OUTCNT) = "05"
                    'ファイル項目 35~40:作成年月日 
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    'ファイル項目 10:集計区分 
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0")
                    '予備(空白)
                    JISYFDW(6, OUTCNT) = Space(84)


                    'データ項目 21:金額
                    JISYFDW(77, OUTCNT) = If(RS("tb1_J2621") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2621"))).ToString("000000000000"),
                                                                  "-" & Math.Abs(Decimal.Parse(RS("tb1_J2621"))).ToString("000000000000"))
                    'データ項目 22:保険者別_疾病分類別_診療点数
                    JISYFDW(78, OUTCNT) = If(RS("tb1_J2631") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2631"))).ToString("000000000000"),
                                                                   "-" & Math.Abs(Decimal.Parse(RS("tb1_J2631"))).ToString("000000000000"))
                    'データ項目 23:保険者別_表9_訪問診療件数
                    JISYFDW(79, OUTCNT) = If(RS("tb1_J264101") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264101"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264101"))).ToString("000000000000"))
                    'データ項目 24:保険者別_表9_訪問診療実日数
                    JISYFDW(80, OUTCNT) = If(RS("tb1_J264501") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264501"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264501"))).ToString("000000000000"))
                    'データ項目 25:保険者別_表9_休日・時間・深夜加算のある訪問診療件数
                    JISYFDW(81, OUTCNT) = If(RS("tb1_J264102") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264102"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264102"))).ToString("000000000000"))
                    'データ項目 26:保険者別_表9_休日・時間・深夜加算のある訪問診療実日数
                    JISYFDW(82, OUTCNT) = If(RS("tb1_J264502") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264502"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264502"))).ToString("000000000000"))
                    'データ項目 27:保険者別_表9_往診料算定件数
                    JISYFDW(83, OUTCNT) = If(RS("tb1_J264103") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264103"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264103"))).ToString("000000000000"))
                    'データ項目 28:保険者別_表9_往診料算定実日数
                    JISYFDW(84, OUTCNT) = If(RS("tb1_J264503") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264503"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264503"))).ToString("000000000000"))
                    'データ項目 29:保険者別_表9_訪問看護指示料算定件数
                    JISYFDW(85, OUTCNT) = If(RS("tb1_J264104") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264104"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264104"))).ToString("000000000000"))
                    'データ項目 30:保険者別_表9_訪問看護指示料算定実日数
                    JISYFDW(86, OUTCNT) = If(RS("tb1_J264504") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264504"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264504"))).ToString("000000000000"))
                    'データ項目 31:保険者別_表9_訪問看護基本療養費算定件数
                    JISYFDW(87, OUTCNT) = If(RS("tb1_J264105") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264105"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264105"))).ToString("000000000000"))
                    'データ項目 32:保険者別_表9_訪問看護基本療養費算定実日数
                    JISYFDW(88, OUTCNT) = If(RS("tb1_J264505") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264505"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264505"))).ToString("000000000000"))
                    'データ項目 33:保険者別_表9_在宅時医学総合管理料算定件数
                    JISYFDW(89, OUTCNT) = If(RS("tb1_J264106") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264106"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264106"))).ToString("000000000000"))
                    'データ項目 34:保険者別_表9_在宅時医学総合管理料算定実日数
                    JISYFDW(90, OUTCNT) = If(RS("tb1_J264506") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264506"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264506"))).ToString("000000000000"))
                    'データ項目 35:保険者別_表12_在宅患者訪問点滴注射管理指導料件数
                    JISYFDW(91, OUTCNT) = If(RS("tb1_J264107") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264107"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264107"))).ToString("000000000000"))
                    'データ項目 36:保険者別_表12_在宅患者訪問点滴注射管理指導料実日数
                    JISYFDW(92, OUTCNT) = If(RS("tb1_J264507") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J264507"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J264507"))).ToString("000000000000"))
                    'データ項目 37:保険者別_被保険者数
                    JISYFDW(93, OUTCNT) = If(CDbl(wk_J2791) >= 0, "0" & Math.Abs(Decimal.Parse(wk_J2791)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J2791)).ToString("000000000000"))
                    'データ項目 38:基金拠出金(一般)
                    JISYFDW(94, OUTCNT) = If(RS("tb1_J2801") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2801"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J2801"))).ToString("000000000000"))
                    'データ項目 39:基金拠出金(退職)
                    JISYFDW(95, OUTCNT) = If(RS("tb1_J2805") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2805"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J2805"))).ToString("000000000000"))
                    'データ項目 40:基金拠出納付金(一般)
                    JISYFDW(96, OUTCNT) = If(RS("tb1_J2811") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2811"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J2811"))).ToString("000000000000"))
                    'データ項目 41:基金拠出納付金(退職)
                    JISYFDW(97, OUTCNT) = If(RS("tb1_J2815") >= 0, "0" & Math.Abs(Decimal.Parse(RS("tb1_J2815"))).ToString("000000000000"),
                                                                     "-" & Math.Abs(Decimal.Parse(RS("tb1_J2815"))).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the caller can see both where the failure happened and its
            ' cause.
            Throw New Exception("DJOY0601215 " & ex.Message, ex)
        Finally
            ' Finally runs on both success and failure, closing the last inner reader and the
            ' outer reader.
            If RS2 IsNot Nothing Then RS2.Dispose()
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

        ' True is reached only after every outer row has been appended without an exception.
        DJOY0601215 = True

    End Function

End Class
