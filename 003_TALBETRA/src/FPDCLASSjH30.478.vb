' Builds fixed-layout output records of type 12 and type 13 from ODBC tables, each read through
' dbj.ExecuteSql2. Each public function takes a year range, a prefecture code and an optional
' insurer code. An empty insurer selects every qualifying insurer of the prefecture; otherwise
' only that one is selected. For each row of the main query, OUTCNT is advanced and a new column
' is added to the shared JISYFDW array. Neither function resets OUTCNT or JISYFDW, so records from
' successive calls follow the ones already there.
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Produces one type-12 record per qualifying summary row of JISY08F11A. It combines that row's
    ''' amounts with amounts from the first matching row of JISY08F12A, which is found by a second
    ''' query per row.
    ''' </summary>
    Public Function DJOY07015F12(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SQLS1 As String
        Dim SQLS2 As String
        Dim ODR1 As OdbcDataReader = Nothing
        Dim ODR2 As OdbcDataReader = Nothing

        ' Both codes are spliced into the SQL without quotes. ToNumericCode therefore lets only
        ' digit strings through, and it throws on an empty prefecture code.
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = ToNumericCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ")
        ' An empty insurer code is left empty so that it can choose the all-insurers branch below,
        ' instead of failing validation.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <> "" Then gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = ToNumericCode(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ")

        SQLS1 = ""
        SQLS1 = "Select "
        SQLS1 = SQLS1 & " tb1.NENDO As tb1_NENDO"        '年度
        SQLS1 = SQLS1 & ", tb1.TCD As tb1_TCD"        '都道府県
        SQLS1 = SQLS1 & ", tb1.HCD As tb1_HCD"        '保険者
        SQLS1 = SQLS1 & ", tb1.J0001 As tb1_J0001"        '一般（売上請求額）（請求額）（件数）
        SQLS1 = SQLS1 & ", tb1.J0011 As tb1_J0011"        '一般（免除額（仮負担割合相当額）
        SQLS1 = SQLS1 & ", tb1.J0012 As tb1_J0012"        '各種の母子家庭等（売上請求額）（請求額）
        SQLS1 = SQLS1 & ", tb1.J0013 As tb1_J0013"        '各種の母子家庭等（免除額（仮負担割合相当額）
        SQLS1 = SQLS1 & ", tb1.J0014 As tb1_J0014"        '各種の80%公費負担（売上請求額）（請求額）
        SQLS1 = SQLS1 & ", tb1.J0015 As tb1_J0015"        '各種の80%公費負担（免除額（仮負担割合相当額）
        SQLS1 = SQLS1 & ", tb1.J0017 As tb1_J0017"        '未熟児等（売上請求額）（請求額）（件数）
        SQLS1 = SQLS1 & ", tb1.J0018 As tb1_J0018"        '未熟児等（免除額（仮負担割合相当額）
        SQLS1 = SQLS1 & ", tb1.J0019 As tb1_J0019"        '結核recordのみ（売上請求額）（請求額）
        SQLS1 = SQLS1 & ", tb1.NENDO  As tb1_NENDO "
        SQLS1 = SQLS1 & ", tb1.TCD  As tb1_TCD "
        SQLS1 = SQLS1 & " from JISY08F11A As tb1 "
        ' With no insurer, every insurer of the prefecture qualifies if it meets four conditions.
        ' It has a DIV=60 row in the year range, exists in 保険者マスタ under the same TCD, has J_FPD=1
        ' in 報告マスタ, and its HCD is not one of '901' to '914'. A missing 報告マスタ row makes the
        ' subquery NULL, so the comparison with 1 fails and that insurer is dropped.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then '２）連合（保険者が空白の場合）
            ' Doubling single quotes keeps each year bound inside its SQL string literal.
            SQLS1 = SQLS1 & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and " _
            & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and " _
            & "  tb1.DIV=60 and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD" _
            & ")" _
            & "  and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD" _
            & ")=1 and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above, narrowed to one insurer by an extra HCD equality.
            SQLS1 = SQLS1 & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and " _
            & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & "  and " _
            & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
            & "  and " _
            & "  tb1.DIV=60 and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD" _
            & ")" _
            & "  and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD" _
            & ")=1 and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Any failure is rethrown from the Catch block, so a caller sees either True or an
        ' exception.
        DJOY07015F12 = False
        Try
            ODR1 = dbj.ExecuteSql2(SQLS1)
            If ODR1.HasRows Then
                Do While ODR1.Read
                    ' NENDO is held as a Date so it can be formatted as yyyy/MM/dd to match the
                    ' NENDO text of the detail table.
                    Dim TKYKNEN As Date = ODR1("tb1_NENDO") '提供年度(繰り返し1)
                    SQLS2 = ""
                    SQLS2 = SQLS2 & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    SQLS2 = SQLS2 & " FROM JISY08F12A As t1"
                    ' Detail rows are matched on year, prefecture and insurer of the current
                    ' summary row. TCD and HCD are taken from the summary row and not quoted.
                    SQLS2 = SQLS2 & " WHERE " _
                    & " t1.NENDO='" & TKYKNEN.ToString("yyyy/MM/dd") & "'" & " AND " _
                    & "t1.TCD=" & ODR1("tb1_TCD") & " AND " _
                    & "t1.HCD=" & ODR1("tb1_HCD")
                    ' The previous row's detail reader is disposed before the next one is opened.
                    ' The last reader is closed in Finally.
                    If ODR2 IsNot Nothing Then ODR2.Dispose()
                    ODR2 = dbj.ExecuteSql2(SQLS2)
                    ' Every slot starts as "0", so a missing detail row or a NULL column still
                    ' formats as a zero amount below.
                    Dim W31() As String = {"0", "0", "0", "0", "0", "0", "0", "0"}
                    ' Only the first detail row is read; any further matching rows are ignored.
                    If ODR2.HasRows AndAlso ODR2.Read Then
                        '--助産料　：　保険（売上請求額） ＆ （請求額）
                        If Not IsDBNull(ODR2("t1_J4501")) Then W31(0) = ODR2("t1_J4501")
                        '--助産料　：　保険（仮負担割合相当額）
                        If Not IsDBNull(ODR2("t1_J4502")) Then W31(1) = ODR2("t1_J4502")
                        '--助産料　：　公費（売上請求額） ＆ （請求額）
                        If Not IsDBNull(ODR2("t1_J4503")) Then W31(2) = ODR2("t1_J4503")
                        '--助産料　：　公費（仮負担割合相当額）
                        If Not IsDBNull(ODR2("t1_J4504")) Then W31(3) = ODR2("t1_J4504")
                        '--分べんrecordのみ　：　（売上請求額） ＆ （請求額）
                        If Not IsDBNull(ODR2("t1_J4505")) Then W31(4) = ODR2("t1_J4505")
                        '--分べん介助料　：　（売上請求額） ＆ （請求額）
                        If Not IsDBNull(ODR2("t1_J4508")) Then W31(5) = ODR2("t1_J4508")
                        '--分べん介助料　：　（仮負担割合相当額）
                        If Not IsDBNull(ODR2("t1_J4509")) Then W31(6) = ODR2("t1_J4509")
                    End If
                    ' With no detail row, or a NULL column, a slot keeps "0" and is written as zero.
                    Dim W32 As String = W31(0) '助産料　：　保険（売上請求額） ＆ （請求額）
                    Dim W24 As String = W31(1) '助産料　：　保険（仮負担割合相当額）
                    Dim W20 As String = W31(2) '助産料　：　公費（売上請求額） ＆ （請求額）
                    Dim W25 As String = W31(3) '助産料　：　公費（仮負担割合相当額）
                    Dim W21 As String = W31(4) '分べんrecordのみ　：　（売上請求額） ＆ （請求額）
                    Dim W14 As String = W31(5) '分べん介助料　：　（売上請求額） ＆ （請求額）
                    Dim W26 As String = W31(6) '分べん介助料　：　（仮負担割合相当額）
                    ' ReDim Preserve may only grow the last dimension. The 0 to 200 field index
                    ' stays fixed, and each record becomes a new column at the incremented OUTCNT.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The year is cut to two digits, so a NENDO of 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(ODR1("tb1_NENDO")).ToString("yy")    '--JIS75-1 :5-6
                    ' Codes are zero-padded to fixed widths, so a TCD of 1 gives "01" and an HCD
                    ' of 7 gives "007".
                    JISYFDW(1, OUTCNT) = Val(ODR1("tb1_TCD")).ToString("00") '--JIS75-2 :7-8
                    JISYFDW(2, OUTCNT) = Val(ODR1("tb1_HCD")).ToString("000")  '--JIS75-3 :9-11
                    ' The record type is fixed at "12" here and at "13" in DJOY07015F13.
                    JISYFDW(3, OUTCNT) = "12"   '--JIS75-4 :12-13
                    ' The creation date is the run date, not a value from the data, e.g. "250331"
                    ' style yyMMdd.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")    '--JIS75-5 :14-19
                    ' The insurer DIV is looked up by HCD and TCD, and format "0" writes one digit
                    ' unless the value is 10 or more.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ODR1("tb1_HCD") & " and TCD=" & ODR1("tb1_TCD"))).ToString("0") '--JIS75-6 :20
                    ' Eighty-four spaces fill columns 21 to 104 exactly (104 - 21 + 1 = 84). The
                    ' next field, 47, appends spaces to J0001 until LenB reports 10. For example,
                    ' a LenB of 7 gets 3 spaces, and longer values pass through untrimmed.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)  '--JIS75-7 :21-104
                    '--JIS75-8    ：　保険（売上請求額） ＆ （請求額）
                    JISYFDW(47, OUTCNT) = If(LenB(ODR1("tb1_J0001")) < 10, ODR1("tb1_J0001") & New String(" ", 10 - LenB(ODR1("tb1_J0001"))), ODR1("tb1_J0001"))

                    ' Fields 77 to 91 use the same 13-character signed layout. A "0" or "-" sign
                    ' comes first, followed by the absolute value zero-padded to 12 digits, so 500
                    ' becomes "0000000000500" and -1234 becomes "-000000001234". Fractions are
                    ' rounded away by the integer format, and a value of more than 12 digits gives
                    ' a longer string. J0017 (field 82) is multiplied by 100000 before formatting,
                    ' so 3 becomes "0000000300000".
                    JISYFDW(77, OUTCNT) = If(ODR1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(ODR1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ODR1("tb1_J0011"))).ToString("000000000000")) '--JIS75-9   ：　保険（免除額（仮負担割合相当額))
                    '--JIS75-10   ：　公費（売上請求額） ＆ （請求額）
                    JISYFDW(78, OUTCNT) = If(ODR1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(ODR1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ODR1("tb1_J0012"))).ToString("000000000000"))
                    '--JIS75-11   ：　公費（免除額（仮負担割合相当額)）
                    JISYFDW(79, OUTCNT) = If(ODR1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(ODR1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ODR1("tb1_J0013"))).ToString("000000000000"))
                    '--JIS75-12   ：　分べんrecordのみ（売上請求額） ＆ （請求額）
                    JISYFDW(80, OUTCNT) = If(ODR1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(ODR1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ODR1("tb1_J0014"))).ToString("000000000000"))
                    '--JIS75-13   ：　分べんrecordのみ（免除額（仮負担割合相当額))
                    JISYFDW(81, OUTCNT) = If(ODR1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(ODR1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ODR1("tb1_J0015"))).ToString("000000000000"))
                    '--JIS75-14   ：　分べん介助料（売上請求額） ＆ （請求額）
                    JISYFDW(82, OUTCNT) = If(ODR1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(ODR1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ODR1("tb1_J0017") * 100000)).ToString("000000000000"))
                    '--JIS75-15   ：　分べん介助料（免除額）
                    JISYFDW(83, OUTCNT) = If(ODR1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(ODR1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ODR1("tb1_J0018"))).ToString("000000000000"))
                    '--JIS75-16   ：　結核recordのみ（売上請求額） ＆ （請求額）
                    JISYFDW(84, OUTCNT) = If(ODR1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(ODR1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ODR1("tb1_J0019"))).ToString("000000000000"))
                    '--JIS75-17   ：　助産料　：　保険（売上請求額） ＆ （請求額）
                    JISYFDW(85, OUTCNT) = If(W32 >= 0, "0" & Math.Abs(Decimal.Parse(W32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W32)).ToString("000000000000"))
                    '--JIS75-18   ：　助産料　：　保険（仮負担割合相当額)
                    JISYFDW(86, OUTCNT) = If(W24 >= 0, "0" & Math.Abs(Decimal.Parse(W24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W24)).ToString("000000000000"))
                    '--JIS75-19   ：　助産料　：　公費（売上請求額） ＆ （請求額）
                    JISYFDW(87, OUTCNT) = If(W20 >= 0, "0" & Math.Abs(Decimal.Parse(W20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W20)).ToString("000000000000"))
                    '--JIS75-20   ：　助産料　：　公費（仮負担割合相当額)
                    JISYFDW(88, OUTCNT) = If(W25 >= 0, "0" & Math.Abs(Decimal.Parse(W25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W25)).ToString("000000000000"))
                    '--JIS75-21   ：　分べんrecordのみ　：　（売上請求額） ＆ （請求額）
                    JISYFDW(89, OUTCNT) = If(W21 >= 0, "0" & Math.Abs(Decimal.Parse(W21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W21)).ToString("000000000000"))
                    '--JIS75-22   ：　分べん介助料　：　（売上請求額） ＆ （請求額）
                    JISYFDW(90, OUTCNT) = If(W14 >= 0, "0" & Math.Abs(Decimal.Parse(W14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W14)).ToString("000000000000"))
                    '--JIS75-23   ：　分べん介助料　：　（仮負担割合相当額)
                    JISYFDW(91, OUTCNT) = If(W26 >= 0, "0" & Math.Abs(Decimal.Parse(W26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W26)).ToString("000000000000"))
                    '----------
                Loop
            End If
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("DJOY07015F12" & " " & ex.Message, ex)
        Finally
            ' The detail reader is disposed before the summary reader. Both checks allow for a
            ' failure before either reader was opened.
            If ODR2 IsNot Nothing Then ODR2.Dispose()
            If ODR1 IsNot Nothing Then '---追加　2018/01/29
                ODR1.Dispose()
            End If
        End Try
        ' Reached only when the loop completes; a query or format error leaves through the Catch
        ' block instead.
        DJOY07015F12 = True
    End Function
    ''' <summary>
    ''' Produces one type-13 record per qualifying year, prefecture and insurer. Its field 77
    ''' strings together twelve input flags, each read from a row of the same table under a
    ''' different DIV.
    ''' </summary>
    Public Function DJOY07015F13(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SQLS1 As String
        Dim ODR1 As OdbcDataReader = Nothing

        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = ToNumericCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ")
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <> "" Then gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = ToNumericCode(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ")

        SQLS1 = ""
        SQLS1 = "Select "
        SQLS1 = SQLS1 & " tb1.NENDO As tb1_NENDO"        '年度
        SQLS1 = SQLS1 & ", tb1.TCD As tb1_TCD"        '都道府県
        SQLS1 = SQLS1 & ", tb1.HCD As tb1_HCD"        '保険者
        ' Each flag comes from its own self-join, so one result row carries all twelve flags side
        ' by side.
        SQLS1 = SQLS1 & ",W01.入力フラグ AS W01F"
        SQLS1 = SQLS1 & ",W02.入力フラグ AS W02F"
        SQLS1 = SQLS1 & ",W03.入力フラグ AS W03F"
        SQLS1 = SQLS1 & ",W04.入力フラグ AS W04F"
        SQLS1 = SQLS1 & ",W05.入力フラグ AS W05F"
        SQLS1 = SQLS1 & ",W06.入力フラグ AS W06F"
        SQLS1 = SQLS1 & ",W07.入力フラグ AS W07F"
        SQLS1 = SQLS1 & ",W08.入力フラグ AS W08F"
        SQLS1 = SQLS1 & ",W09.入力フラグ AS W09F"
        SQLS1 = SQLS1 & ",W10.入力フラグ AS W10F"
        SQLS1 = SQLS1 & ",W11.入力フラグ AS W11F"
        SQLS1 = SQLS1 & ",W12.入力フラグ AS W12F"
        SQLS1 = SQLS1 & " from JISY08F11A As tb1 "
        ' LEFT JOIN keeps the base row when a DIV row is missing. The flag for that DIV is then
        ' NULL and becomes "0" below. The DIVs in order are 13, 14, 15, 28, 29, 30, 43, 44, 45,
        ' 58, 59 and 60.
        SQLS1 = SQLS1 & " LEFT JOIN JISY08F11A AS W01"
        SQLS1 = SQLS1 & "  ON(W01.NENDO=tb1.NENDO AND W01.TCD=tb1.TCD AND W01.HCD=tb1.HCD AND W01.DIV=13)"
        SQLS1 = SQLS1 & " LEFT JOIN JISY08F11A AS W02"
        SQLS1 = SQLS1 & "  ON(W02.NENDO=tb1.NENDO AND W02.TCD=tb1.TCD AND W02.HCD=tb1.HCD AND W02.DIV=14)"
        SQLS1 = SQLS1 & " LEFT JOIN JISY08F11A AS W03"
        SQLS1 = SQLS1 & "  ON(W03.NENDO=tb1.NENDO AND W03.TCD=tb1.TCD AND W03.HCD=tb1.HCD AND W03.DIV=15)"
        SQLS1 = SQLS1 & " LEFT JOIN JISY08F11A AS W04"
        SQLS1 = SQLS1 & "  ON(W04.NENDO=tb1.NENDO AND W04.TCD=tb1.TCD AND W04.HCD=tb1.HCD AND W04.DIV=28)"
        SQLS1 = SQLS1 & " LEFT JOIN JISY08F11A AS W05"
        SQLS1 = SQLS1 & "  ON(W05.NENDO=tb1.NENDO AND W05.TCD=tb1.TCD AND W05.HCD=tb1.HCD AND W05.DIV=29)"
        SQLS1 = SQLS1 & " LEFT JOIN JISY08F11A AS W06"
        SQLS1 = SQLS1 & "  ON(W06.NENDO=tb1.NENDO AND W06.TCD=tb1.TCD AND W06.HCD=tb1.HCD AND W06.DIV=30)"
        SQLS1 = SQLS1 & " LEFT JOIN JISY08F11A AS W07"
        SQLS1 = SQLS1 & "  ON(W07.NENDO=tb1.NENDO AND W07.TCD=tb1.TCD AND W07.HCD=tb1.HCD AND W07.DIV=43)"
        SQLS1 = SQLS1 & " LEFT JOIN JISY08F11A AS W08"
        SQLS1 = SQLS1 & "  ON(W08.NENDO=tb1.NENDO AND W08.TCD=tb1.TCD AND W08.HCD=tb1.HCD AND W08.DIV=44)"
        SQLS1 = SQLS1 & " LEFT JOIN JISY08F11A AS W09"
        SQLS1 = SQLS1 & "  ON(W09.NENDO=tb1.NENDO AND W09.TCD=tb1.TCD AND W09.HCD=tb1.HCD AND W09.DIV=45)"
        SQLS1 = SQLS1 & " LEFT JOIN JISY08F11A AS W10"
        SQLS1 = SQLS1 & "  ON(W10.NENDO=tb1.NENDO AND W10.TCD=tb1.TCD AND W10.HCD=tb1.HCD AND W10.DIV=58)"
        SQLS1 = SQLS1 & " LEFT JOIN JISY08F11A AS W11"
        SQLS1 = SQLS1 & "  ON(W11.NENDO=tb1.NENDO AND W11.TCD=tb1.TCD AND W11.HCD=tb1.HCD AND W11.DIV=59)"
        SQLS1 = SQLS1 & " LEFT JOIN JISY08F11A AS W12"
        SQLS1 = SQLS1 & "  ON(W12.NENDO=tb1.NENDO AND W12.TCD=tb1.TCD AND W12.HCD=tb1.HCD AND W12.DIV=60)"
        ' The row filter is the same as in DJOY07015F12, so both record types cover the same set
        ' of insurers.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then '２）連合（保険者が空白の場合）
            SQLS1 = SQLS1 & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and " _
            & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and " _
            & "  tb1.DIV=60 and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD" _
            & ")" _
            & "  and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD" _
            & ")=1 and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQLS1 = SQLS1 & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and " _
            & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & "  and " _
            & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
            & "  and " _
            & "  tb1.DIV=60 and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD" _
            & ")" _
            & "  and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD" _
            & ")=1 and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Grouping on the key and all twelve flags collapses duplicate rows that the self-joins
        ' could produce into one record each.
        SQLS1 = SQLS1 & "group by tb1_NENDO,tb1_TCD,tb1_HCD,W01F,W02F,W03F,W04F,W05F,W06F,W07F,W08F,W09F,W10F,W11F,W12F"
        DJOY07015F13 = False
        Try
            ODR1 = dbj.ExecuteSql2(SQLS1)
            If ODR1.HasRows Then
                Do While ODR1.Read
                    Dim WK As Date = ODR1("tb1_NENDO") '提供年度(繰り返し1)
                    Dim WKAU(12) As String
                    ' The array is declared with bounds 0 to 12, but only slots 0 to 11 are set
                    ' and read, one per joined DIV.
                    For I As Integer = 0 To 12 - 1 Step 1
                        WKAU(I) = "0"
                    Next
                    ' Each slot keeps "0" when its DIV row is absent or its flag is NULL, so every
                    ' position of field 77 gets a value.
                    If Not IsDBNull(ODR1("W01F")) Then WKAU(0) = ODR1("W01F")
                    If Not IsDBNull(ODR1("W02F")) Then WKAU(1) = ODR1("W02F")
                    If Not IsDBNull(ODR1("W03F")) Then WKAU(2) = ODR1("W03F")
                    If Not IsDBNull(ODR1("W04F")) Then WKAU(3) = ODR1("W04F")
                    If Not IsDBNull(ODR1("W05F")) Then WKAU(4) = ODR1("W05F")
                    If Not IsDBNull(ODR1("W06F")) Then WKAU(5) = ODR1("W06F")
                    If Not IsDBNull(ODR1("W07F")) Then WKAU(6) = ODR1("W07F")
                    If Not IsDBNull(ODR1("W08F")) Then WKAU(7) = ODR1("W08F")
                    If Not IsDBNull(ODR1("W09F")) Then WKAU(8) = ODR1("W09F")
                    If Not IsDBNull(ODR1("W10F")) Then WKAU(9) = ODR1("W10F")
                    If Not IsDBNull(ODR1("W11F")) Then WKAU(10) = ODR1("W11F")
                    If Not IsDBNull(ODR1("W12F")) Then WKAU(11) = ODR1("W12F")
                    ' This method advances the same OUTCNT and JISYFDW as DJOY07015F12, so its
                    ' records follow whatever was written before.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    JISYFDW(0, OUTCNT) = Date.Parse(ODR1("tb1_NENDO")).ToString("yy")    '--JIS75-1 :5-6
                    JISYFDW(1, OUTCNT) = Val(ODR1("tb1_TCD")).ToString("00") '--JIS75-2 :7-8
                    JISYFDW(2, OUTCNT) = Val(ODR1("tb1_HCD")).ToString("000")  '--JIS75-3 :9-11
                    ' Record type "13"; the other header fields are built the same way as in type
                    ' 12.
                    JISYFDW(3, OUTCNT) = "13"   '--JIS75-4 :12-13
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")    '--JIS75-5 :14-19
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ODR1("tb1_HCD") & " and TCD=" & ODR1("tb1_TCD"))).ToString("0") '--JIS75-6 :20
                    JISYFDW(6, OUTCNT) = New String(" ", 84)  '--JIS75-7 :21-104
                    ' The twelve flags are appended in join order. With single-character flags,
                    ' present only for DIV 13 and 60 as "1", the field becomes "100000000001".
                    For I As Integer = 0 To 12 - 1 Step 1
                        JISYFDW(77, OUTCNT) = JISYFDW(77, OUTCNT) + WKAU(I)
                    Next
                Loop
            End If
        Catch ex As Exception
            ' Wraps the error with the method name, keeping the original as the inner exception.
            Throw New Exception("DJOY07015F13" & " " & ex.Message, ex)
        Finally
            If ODR1 IsNot Nothing Then '---追加　2018/01/29
                ODR1.Dispose()
            End If
        End Try
        DJOY07015F13 = True
        Exit Function
    End Function

    ''' <summary>
    ''' Accepts a code only if, after trimming, it is non-empty and made entirely of ASCII digits.
    ''' Otherwise it throws an ArgumentException that names the parameter.
    ''' </summary>
    Private Shared Function ToNumericCode(ByVal value As String, ByVal paramName As String) As String
        ' A Nothing value is treated as empty and so is rejected on the next line.
        Dim v As String = If(value, "").Trim()
        If v.Length = 0 Then Throw New ArgumentException("数値コードではありません: " & paramName, paramName)
        For Each ch As Char In v
            ' Only "0" to "9" pass, so a sign, a decimal point or a full-width digit makes the
            ' code invalid.
            If ch < "0"c OrElse ch > "9"c Then
                Throw New ArgumentException("数値コードではありません: " & paramName, paramName)
            End If
        Next
        ' The trimmed value is returned, so " 13 " comes back as "13" and surrounding blanks never
        ' reach the SQL.
        Return v
    End Function
End Class
