' Builds fixed-layout transfer records from JISY07002A. DJOY060053 assembles a filtered query for
' a year range, one prefecture code and, optionally, one insurer code, then appends one record per
' returned row to the two-dimensional array JISYFDW, with OUTCNT as the running record count. Both
' codes first pass through DJOY060053数値コード, which lets through only ASCII digits, so they can be
' spliced into the SQL unquoted. Each record is a set of string fields indexed by the first
' dimension: a header block, nine padded service-type names, per-type amount and count triples,
' and closing totals. Numbers are written as a sign character plus twelve digits. Neither OUTCNT
' nor JISYFDW is reset here, so successive calls accumulate records.
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' The years bound NENDO inclusively through BETWEEN, after doubling any single quote. The
    ''' prefecture code is required. An empty insurer code, or Nothing, which VB's string = treats
    ''' as equal to "", selects every insurer in that prefecture. A failure leaves by an exception,
    ''' so a caller receives either True or an exception.
    ''' </summary>
    Public Function DJOY060053(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '****************************************************************************
        '機能：JISY交付金出力の振替データ作成
        '
        '戻り値　　：True=正常終了、False=エラー終了
        '****************************************************************************
        Dim DJOY060053_rs As Odbc.OdbcDataReader = Nothing
        ' Every column is aliased with a tb1_ prefix, and the loop reads fields only by these
        ' aliases. A column added or renamed here must be changed in the reader calls as well.
        Dim strSQL As String = ""
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J3021 As tb1_J3021"
        strSQL &= ", tb1.J3031 As tb1_J3031"
        strSQL &= ", tb1.J300101 As tb1_J300101"
        strSQL &= ", tb1.J304101 As tb1_J304101"
        strSQL &= ", tb1.J304401 As tb1_J304401"
        strSQL &= ", tb1.J304501 As tb1_J304501"
        strSQL &= ", tb1.J300102 As tb1_J300102"
        strSQL &= ", tb1.J304102 As tb1_J304102"
        strSQL &= ", tb1.J304402 As tb1_J304402"
        strSQL &= ", tb1.J304502 As tb1_J304502"
        strSQL &= ", tb1.J300103 As tb1_J300103"
        strSQL &= ", tb1.J304103 As tb1_J304103"
        strSQL &= ", tb1.J304403 As tb1_J304403"
        strSQL &= ", tb1.J304503 As tb1_J304503"
        strSQL &= ", tb1.J300104 As tb1_J300104"
        strSQL &= ", tb1.J304104 As tb1_J304104"
        strSQL &= ", tb1.J304404 As tb1_J304404"
        strSQL &= ", tb1.J304504 As tb1_J304504"
        strSQL &= ", tb1.J300105 As tb1_J300105"
        strSQL &= ", tb1.J304105 As tb1_J304105"
        strSQL &= ", tb1.J304405 As tb1_J304405"
        strSQL &= ", tb1.J304505 As tb1_J304505"
        strSQL &= ", tb1.J300106 As tb1_J300106"
        strSQL &= ", tb1.J304106 As tb1_J304106"
        strSQL &= ", tb1.J304406 As tb1_J304406"
        strSQL &= ", tb1.J304506 As tb1_J304506"
        strSQL &= ", tb1.J300107 As tb1_J300107"
        strSQL &= ", tb1.J304107 As tb1_J304107"
        strSQL &= ", tb1.J304407 As tb1_J304407"
        strSQL &= ", tb1.J304507 As tb1_J304507"
        strSQL &= ", tb1.J300108 As tb1_J300108"
        strSQL &= ", tb1.J304108 As tb1_J304108"
        strSQL &= ", tb1.J304408 As tb1_J304408"
        strSQL &= ", tb1.J304508 As tb1_J304508"
        strSQL &= ", tb1.J300109 As tb1_J300109"
        strSQL &= ", tb1.J304109 As tb1_J304109"
        strSQL &= ", tb1.J304409 As tb1_J304409"
        strSQL &= ", tb1.J304509 As tb1_J304509"
        strSQL &= ", tb1.J3191 As tb1_J3191"
        strSQL &= ", tb1.J3201 As tb1_J3201"
        strSQL &= ", tb1.J3205 As tb1_J3205"
        strSQL &= ", tb1.J3211 As tb1_J3211"
        strSQL &= ", tb1.J3215 As tb1_J3215"
        strSQL &= " from JISY07002A As tb1 "

        ' Both branches share the year range, the prefecture, the two master checks and the
        ' exclusion of the fourteen HCD strings '901' to '914'; this branch omits the insurer
        ' condition. A row with no 報告マスタ match gets NULL from the subquery, so its "=1" test is
        ' not true and the row drops out. Codes are validated before the Try, so an
        ' ArgumentException reaches the caller unwrapped and before any record is written.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            'gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ　が空であれば全保険者を対象
            strSQL = strSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and  " & " tb1.TCD=" & DJOY060053数値コード(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                        " and  " & _
                        " HCD=tb1.HCD)=1" & _
                " and " & _
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Adds tb1.HCD equal to the validated insurer code. A code made only of spaces is not
            ' "", so it lands here and the validator rejects it. Leading zeros survive: "013" is
            ' spliced as 013.
            strSQL = strSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and  " & " tb1.TCD=" & DJOY060053数値コード(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                "  and  " & " tb1.HCD=" & DJOY060053数値コード(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & _
                " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                        " and  " & _
                        " HCD=tb1.HCD)=1" & _
                " and " & _
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The Catch rethrows rather than returning, so only the final assignment decides the
        ' normal result.
        DJOY060053 = False
        Try
            ' The reader is kept in DJOY060053_rs so that the Finally can dispose of it whether
            ' the loop finishes or throws.
            DJOY060053_rs = dbj.ExecuteSql2(strSQL)
            ' With no rows, nothing is appended and the function still ends with True.
            If DJOY060053_rs.HasRows = True Then
                ' Each row read appends exactly one record. The record is filled field by field
                ' after its column exists, so a failure partway leaves that column partly filled.
                Do While DJOY060053_rs.Read()

                    '変数に一旦よみこむ
                    Dim wkNENDO As Date = CDate(DJOY060053_rs("tb1_NENDO"))

                    ' OUTCNT is advanced before the resize, so this record occupies column OUTCNT;
                    ' when OUTCNT starts at 0, column 0 is never filled here. ReDim Preserve keeps
                    ' earlier records, and the first bound stays 200, giving slots 0 to 200. Of
                    ' these, this method fills 0 to 6, 47 to 55 and 77 to 110.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO: a NENDO parsed as 2023-04-01 gives "23". A value
                    ' Date.Parse cannot read throws, and the Catch wraps that exception.
                    JISYFDW(0, OUTCNT) = Date.Parse(DJOY060053_rs("tb1_NENDO")).ToString("yy") 'データ年度

                    ' Val gives a Double and the format zero-pads it: TCD 7 becomes "07" and HCD
                    ' 12 becomes "012". Wider values keep all their digits.
                    JISYFDW(1, OUTCNT) = Val(DJOY060053_rs("tb1_TCD")).ToString("00")   '都道府県コード
                    JISYFDW(2, OUTCNT) = Val(DJOY060053_rs("tb1_HCD")).ToString("000")    '保険者番号
                    ' The record type and the six-digit yyMMdd creation date taken from today are
                    ' the same for every row in a call.
                    JISYFDW(3, OUTCNT) = "03" 'レコード種別
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd") 'ファイル作成年月日

                    ' Looks up DIV by this row's HCD and TCD. Val turns an empty or non-numeric result
                    ' into 0, and "0" prints at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DJOY060053_rs("tb1_HCD") & " and TCD=" & DJOY060053_rs("tb1_TCD"))).ToString("0") 'データ識別　2014/11/14変更

                    ' Slot 6 is a fixed run of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(CChar(Chr(32)), 84) 'ブランク

                    '****************************************************
                    'デセンバライズ処理は不要
                    '****************************************************
                    JISYFDW(77, OUTCNT) = If(DJOY060053_rs("tb1_J3021") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3021"))).ToString("000000000000")) 'サービス種類12
                    ' An amount field is one sign character followed by twelve zero-padded digits
                    ' of the absolute value. For example, 1234 gives "0000000001234", -1234 gives
                    ' "-000000001234", and 0 takes the "0" branch. The format never truncates, so
                    ' a magnitude of 13 or more digits makes the field wider.
                    JISYFDW(78, OUTCNT) = If(DJOY060053_rs("tb1_J3031") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3031"))).ToString("000000000000")) '総数12
                    ' Service-type names for types 1 to 9 go to slots 47 to 55. A value whose LenB
                    ' is under 10 gets 10 minus LenB spaces appended, so LenB 4 gets six spaces. A
                    ' value with LenB of 10 or more is kept as read.
                    JISYFDW(47, OUTCNT) = If(LenB(DJOY060053_rs("tb1_J300101")) < 10, DJOY060053_rs("tb1_J300101") & New String(CChar(Chr(32)), 10 - LenB(DJOY060053_rs("tb1_J300101"))), DJOY060053_rs("tb1_J300101")) 'サービス種類１
                    ' Service type n keeps its amount, count and limit-certification count in
                    ' slots 79 + 3(n-1) onward, read from J30410n, J30440n and J30450n. Type 1
                    ' uses slots 79 to 81, and type 5 uses 91 to 93.
                    JISYFDW(79, OUTCNT) = If(DJOY060053_rs("tb1_J304101") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304101"))).ToString("000000000000"))     '総数１　金額
                    ' Counts are multiplied by 100000 before formatting and always get a "0" sign,
                    ' because Abs drops any minus. A count of 3 becomes "0000000300000", and 1.5
                    ' becomes "0000000150000".
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304401") * 100000)).ToString("000000000000").ToString     '総数１　件数
                    ' Limit-certification counts keep their sign, as amounts do, unlike the count
                    ' field just above.
                    JISYFDW(81, OUTCNT) = If(DJOY060053_rs("tb1_J304501") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304501"))).ToString("000000000000"))     '限度額管理適用認定件数
                    JISYFDW(48, OUTCNT) = If(LenB(DJOY060053_rs("tb1_J300102")) < 10, DJOY060053_rs("tb1_J300102") & New String(CChar(Chr(32)), 10 - LenB(DJOY060053_rs("tb1_J300102"))), DJOY060053_rs("tb1_J300102")) 'サービス種類２
                    JISYFDW(82, OUTCNT) = If(DJOY060053_rs("tb1_J304102") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304102"))).ToString("000000000000"))     '総数２　金額
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304402") * 100000)).ToString("000000000000").ToString     '総数２　件数
                    JISYFDW(84, OUTCNT) = If(DJOY060053_rs("tb1_J304502") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304502"))).ToString("000000000000"))     '限度額管理適用認定件数
                    JISYFDW(49, OUTCNT) = If(LenB(DJOY060053_rs("tb1_J300103")) < 10, DJOY060053_rs("tb1_J300103") & New String(CChar(Chr(32)), 10 - LenB(DJOY060053_rs("tb1_J300103"))), DJOY060053_rs("tb1_J300103")) 'サービス種類３
                    JISYFDW(85, OUTCNT) = If(DJOY060053_rs("tb1_J304103") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304103"))).ToString("000000000000"))     '総数３　金額
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304403") * 100000)).ToString("000000000000").ToString     '総数３　件数
                    JISYFDW(87, OUTCNT) = If(DJOY060053_rs("tb1_J304503") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304503"))).ToString("000000000000"))     '限度額管理適用認定件数
                    JISYFDW(50, OUTCNT) = If(LenB(DJOY060053_rs("tb1_J300104")) < 10, DJOY060053_rs("tb1_J300104") & New String(CChar(Chr(32)), 10 - LenB(DJOY060053_rs("tb1_J300104"))), DJOY060053_rs("tb1_J300104")) 'サービス種類４
                    JISYFDW(88, OUTCNT) = If(DJOY060053_rs("tb1_J304104") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304104"))).ToString("000000000000"))     '総数４　金額
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304404") * 100000)).ToString("000000000000").ToString     '総数４　件数
                    JISYFDW(90, OUTCNT) = If(DJOY060053_rs("tb1_J304504") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304504"))).ToString("000000000000"))     '限度額管理適用認定件数
                    JISYFDW(51, OUTCNT) = If(LenB(DJOY060053_rs("tb1_J300105")) < 10, DJOY060053_rs("tb1_J300105") & New String(CChar(Chr(32)), 10 - LenB(DJOY060053_rs("tb1_J300105"))), DJOY060053_rs("tb1_J300105")) 'サービス種類５
                    JISYFDW(91, OUTCNT) = If(DJOY060053_rs("tb1_J304105") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304105"))).ToString("000000000000"))     '総数５　金額
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304405") * 100000)).ToString("000000000000").ToString     '総数５　件数
                    JISYFDW(93, OUTCNT) = If(DJOY060053_rs("tb1_J304505") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304505"))).ToString("000000000000"))     '限度額管理適用認定件数
                    JISYFDW(52, OUTCNT) = If(LenB(DJOY060053_rs("tb1_J300106")) < 10, DJOY060053_rs("tb1_J300106") & New String(CChar(Chr(32)), 10 - LenB(DJOY060053_rs("tb1_J300106"))), DJOY060053_rs("tb1_J300106")) 'サービス種類６
                    JISYFDW(94, OUTCNT) = If(DJOY060053_rs("tb1_J304106") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304106"))).ToString("000000000000"))     '総数６　金額
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304406") * 100000)).ToString("000000000000").ToString     '総数６　件数
                    JISYFDW(96, OUTCNT) = If(DJOY060053_rs("tb1_J304506") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304506"))).ToString("000000000000"))     '限度額管理適用認定件数
                    JISYFDW(53, OUTCNT) = If(LenB(DJOY060053_rs("tb1_J300107")) < 10, DJOY060053_rs("tb1_J300107") & New String(CChar(Chr(32)), 10 - LenB(DJOY060053_rs("tb1_J300107"))), DJOY060053_rs("tb1_J300107")) 'サービス種類７
                    JISYFDW(97, OUTCNT) = If(DJOY060053_rs("tb1_J304107") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304107"))).ToString("000000000000"))     '総数７　金額
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304407") * 100000)).ToString("000000000000").ToString     '総数７　件数
                    JISYFDW(99, OUTCNT) = If(DJOY060053_rs("tb1_J304507") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304507"))).ToString("000000000000"))     '限度額管理適用認定件数
                    JISYFDW(54, OUTCNT) = If(LenB(DJOY060053_rs("tb1_J300108")) < 10, DJOY060053_rs("tb1_J300108") & New String(CChar(Chr(32)), 10 - LenB(DJOY060053_rs("tb1_J300108"))), DJOY060053_rs("tb1_J300108")) 'サービス種類８
                    JISYFDW(100, OUTCNT) = If(DJOY060053_rs("tb1_J304108") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304108"))).ToString("000000000000"))     '総数８　金額
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304408") * 100000)).ToString("000000000000").ToString     '総数８　件数
                    JISYFDW(102, OUTCNT) = If(DJOY060053_rs("tb1_J304508") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304508"))).ToString("000000000000"))     '限度額管理適用認定件数
                    JISYFDW(55, OUTCNT) = If(LenB(DJOY060053_rs("tb1_J300109")) < 10, DJOY060053_rs("tb1_J300109") & New String(CChar(Chr(32)), 10 - LenB(DJOY060053_rs("tb1_J300109"))), DJOY060053_rs("tb1_J300109")) 'サービス種類９
                    JISYFDW(103, OUTCNT) = If(DJOY060053_rs("tb1_J304109") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304109"))).ToString("000000000000"))     '総数９　金額
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304409") * 100000)).ToString("000000000000").ToString     '総数９　件数
                    JISYFDW(105, OUTCNT) = If(DJOY060053_rs("tb1_J304509") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J304509"))).ToString("000000000000"))     '限度額管理適用認定件数
                    ' Slots 106 to 110 carry five row-level totals from J3191, J3201, J3205, J3211
                    ' and J3215, in the same signed 13-character amount form.
                    JISYFDW(106, OUTCNT) = If(DJOY060053_rs("tb1_J3191") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3191"))).ToString("000000000000"))     '高額介護合算
                    JISYFDW(107, OUTCNT) = If(DJOY060053_rs("tb1_J3201") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3201"))).ToString("000000000000"))     '高額医療合算
                    JISYFDW(108, OUTCNT) = If(DJOY060053_rs("tb1_J3205") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3205"))).ToString("000000000000"))     '高額医療合算（月遅れ）
                    JISYFDW(109, OUTCNT) = If(DJOY060053_rs("tb1_J3211") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3211"))).ToString("000000000000"))     '算定対象外該当情報（現年度）
                    JISYFDW(110, OUTCNT) = If(DJOY060053_rs("tb1_J3215") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY060053_rs("tb1_J3215"))).ToString("000000000000"))     '算定対象外該当情報（月遅れ）
                Loop
            End If
        Catch ex As Exception
            ' Any failure in reading or formatting is rethrown with the method name as a prefix
            ' and the original exception as InnerException. Records appended before the failing
            ' row stay in JISYFDW and remain counted in OUTCNT.
            Throw New Exception("DJOY060053 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike. The Nothing check covers a failure that happens
            ' before a reader was obtained.
            If DJOY060053_rs IsNot Nothing Then DJOY060053_rs.Dispose()
        End Try
        ' Reached only when the loop ends without an exception, including when no rows matched.
        DJOY060053 = True
    End Function

    ''' <summary>
    ''' Returns the trimmed code when it is non-empty and made only of ASCII digits 0 to 9;
    ''' otherwise it throws ArgumentException. This check is what allows TCD and HCD to be
    ''' concatenated into the SQL without quotes. For example, " 13 " gives "13" and "013" stays
    ''' "013", while "1-3", "+13" and full-width digits are all rejected.
    ''' </summary>
    Private Shared Function DJOY060053数値コード(ByVal value As String) As String
        ' Nothing becomes "", so a missing code fails the emptiness check below rather than
        ' failing on Trim.
        Dim s As String = If(value, "").Trim()
        ' An empty or all-space value is rejected, and the message shows the input as passed,
        ' before trimming.
        If s.Length = 0 Then Throw New ArgumentException("DJOY060053 コードが不正です: " & value)
        For Each c As Char In s
            ' Characters are compared by code point, so anything outside '0' to '9', such as a
            ' decimal point or an inner space, rejects the whole code.
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("DJOY060053 コードが不正です: " & value)
        Next
        Return s
    End Function
End Class
