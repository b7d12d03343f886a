' Reads rows of JISY07012 for a range of years and one prefecture code, optionally narrowed to one
' insurer code. Each row is appended as a new column of the shared JISYFDW string table and
' counted in OUTCNT. The function builds its SQL, runs it through dbj.ExecuteSql2 and turns each
' field into fixed-width text. Rows go after whatever earlier calls left in OUTCNT and JISYFDW, so
' callers must keep the two consistent between calls. Option Strict Off lets raw reader values be
' compared with numbers and multiplied without casts.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when the query yields at least one row and False when it yields none. The
    ''' prefecture code and gDIV are spliced into the SQL without quotes, so they must be numeric
    ''' text. The year bounds are quoted, with any single quote doubled.
    ''' </summary>
    Public Function DJOY06011103(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal gDIV As Integer) As Boolean
        ' ------------------------------------------------------------------------------------
        ' 関       数：DJOY06011103(事業マスタの読込み（全ての事業))
        '
        ' 返             値：True  → 存在する
        '                   ：False → 存在しない
        ' ------------------------------------------------------------------------------------
        Dim cmdDb06011103 As OdbcDataReader        'DataReaderオブジェクトへの参照を取得する変数

        Dim strSQL As String        ' ＳＱＬ文編集バッファー
        Dim 作業用日付 As Date

        ' Holds each transfer amount after it is multiplied by 100000. Because it is a String, the
        ' product is turned into text and then read back by Decimal.Parse.
        Dim tmp値 As String

        '------------------------------------------------------------------------
        'データベースの読込み処理                                               |
        '------------------------------------------------------------------------
        strSQL = "Select "
        ' NENDO feeds the two-digit year field, so it must be text that Date.Parse can read.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        ' These two values map to single amount fields at indices 77 and 78.
        strSQL = strSQL & ", tb1.J3021 As tb1_J3021"
        strSQL = strSQL & ", tb1.J3031 As tb1_J3031"
        ' The columns come in seven groups, suffixes 01 to 07. Each group has an item code
        ' (J3001nn), a total (J3041nn), a transfer (J3044nn) and an adjustment (J3045nn).
        strSQL = strSQL & ", tb1.J300101 As tb1_J300101"
        strSQL = strSQL & ", tb1.J304101 As tb1_J304101"
        strSQL = strSQL & ", tb1.J304401 As tb1_J304401"
        strSQL = strSQL & ", tb1.J304501 As tb1_J304501"
        strSQL = strSQL & ", tb1.J300102 As tb1_J300102"
        strSQL = strSQL & ", tb1.J304102 As tb1_J304102"
        strSQL = strSQL & ", tb1.J304402 As tb1_J304402"
        strSQL = strSQL & ", tb1.J304502 As tb1_J304502"
        strSQL = strSQL & ", tb1.J300103 As tb1_J300103"
        strSQL = strSQL & ", tb1.J304103 As tb1_J304103"
        strSQL = strSQL & ", tb1.J304403 As tb1_J304403"
        strSQL = strSQL & ", tb1.J304503 As tb1_J304503"
        strSQL = strSQL & ", tb1.J300104 As tb1_J300104"
        strSQL = strSQL & ", tb1.J304104 As tb1_J304104"
        strSQL = strSQL & ", tb1.J304404 As tb1_J304404"
        strSQL = strSQL & ", tb1.J304504 As tb1_J304504"
        strSQL = strSQL & ", tb1.J300105 As tb1_J300105"
        strSQL = strSQL & ", tb1.J304105 As tb1_J304105"
        strSQL = strSQL & ", tb1.J304405 As tb1_J304405"
        strSQL = strSQL & ", tb1.J304505 As tb1_J304505"
        strSQL = strSQL & ", tb1.J300106 As tb1_J300106"
        strSQL = strSQL & ", tb1.J304106 As tb1_J304106"
        strSQL = strSQL & ", tb1.J304406 As tb1_J304406"
        strSQL = strSQL & ", tb1.J304506 As tb1_J304506"
        strSQL = strSQL & ", tb1.J300107 As tb1_J300107"
        strSQL = strSQL & ", tb1.J304107 As tb1_J304107"
        strSQL = strSQL & ", tb1.J304407 As tb1_J304407"
        strSQL = strSQL & ", tb1.J304507 As tb1_J304507"
        ' These five values go to indices 100 to 104 in the same signed amount format.
        strSQL = strSQL & ", tb1.J3191 As tb1_J3191"
        strSQL = strSQL & ", tb1.J3201 As tb1_J3201"
        strSQL = strSQL & ", tb1.J3205 As tb1_J3205"
        strSQL = strSQL & ", tb1.J3211 As tb1_J3211"
        strSQL = strSQL & ", tb1.J3215 As tb1_J3215"
        ' Every column has a tb1_ alias, and the loop reads values by these aliases, so renaming
        ' one means changing the matching Item lookup.
        strSQL = strSQL & " from JISY07012 As tb1 "

        ' With an empty insurer code there is no HCD condition, so every qualifying insurer in the
        ' prefecture is read. Both branches also require that the insurer exists in 保険者マスタ under
        ' the same TCD, that its 報告マスタ J_FPD equals 1, that HCD is not 901 through 914, and that
        ' DIV equals gDIV.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & " and " & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and " & "  tb1.DIV=" & gDIV
        Else
            ' This is the same filter plus tb1.HCD equal to the given code, added without quotes;
            ' for example "5" gives tb1.HCD=5.
            strSQL = strSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & " and " & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " & " and " & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and " & "  tb1.DIV=" & gDIV
        End If

        ' The result stays False when the query returns no rows, and in that case OUTCNT and
        ' JISYFDW are not touched.
        DJOY06011103 = False        'Default

        Try
            ' The returned reader is read forward once, and each row becomes one new column of
            ' JISYFDW.
            cmdDb06011103 = dbj.ExecuteSql2(strSQL)       'クエリーの実行

            ' The return value is set to True before any row is read. If a later row fails, the
            ' exception propagates, but earlier rows stay appended and OUTCNT stays raised.
            If cmdDb06011103.HasRows = True Then
                DJOY06011103 = True
                ' OUTCNT is incremented before the array grows, so column OUTCNT is the new row;
                ' if OUTCNT is 3 on entry, two rows fill columns 4 and 5. ReDim Preserve can only
                ' change the last dimension, so JISYFDW must already have a first dimension of 0
                ' to 200. Only indices 0 to 6, 47 to 53 and 77 to 104 are set here. Header fields:
                ' TCD padded to two digits, HCD to three (e.g. 7 gives "007"), the fixed "03",
                ' today's date as yyMMdd, and DIV via Refer2.
                Do While cmdDb06011103.Read
                    作業用日付 = cmdDb06011103.Item("tb1_NENDO")

                    'データ件数カウント
                    OUTCNT = OUTCNT + 1

                    'レコード数の設定
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '1:年度
                    JISYFDW(0, OUTCNT) = Date.Parse(cmdDb06011103.Item("tb1_NENDO")).ToString("yy")
                    '2:都道府県コード
                    JISYFDW(1, OUTCNT) = Val(cmdDb06011103.Item("tb1_TCD")).ToString("00")
                    '3:保険者コード
                    JISYFDW(2, OUTCNT) = Val(cmdDb06011103.Item("tb1_HCD")).ToString("000")
                    '4:票番号
                    JISYFDW(3, OUTCNT) = "03"
                    '5:作成日付
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '6:区分コ−ド
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cmdDb06011103.Item("tb1_HCD") & " and TCD=" & cmdDb06011103.Item("tb1_TCD"))).ToString("0")
                    '7:変更予定　←　事業から変更
                    JISYFDW(6, OUTCNT) = Space(84)     'FILLER
                    '9:款計第２号被保険者数 8:款計第１号被保険者数
                    JISYFDW(77, OUTCNT) = If(cmdDb06011103.Item("tb1_J3021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J3021"))).ToString("000000000000")

                    '10:療養給付費負担金額(第2号被保険者分)
                    JISYFDW(78, OUTCNT) = If(cmdDb06011103.Item("tb1_J3031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J3031"))).ToString("000000000000")

                    '11-1:項コード
                    JISYFDW(47, OUTCNT) = If(LenB(cmdDb06011103.Item("tb1_J300101")) < 10, cmdDb06011103.Item("tb1_J300101") & Space(10 - LenB(cmdDb06011103.Item("tb1_J300101"))), cmdDb06011103.Item("tb1_J300101"))
                    '11-2:合計負担金額
                    JISYFDW(79, OUTCNT) = If(cmdDb06011103.Item("tb1_J304101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304101"))).ToString("000000000000")
                    '11-3:振替金額
                    tmp値 = cmdDb06011103.Item("tb1_J304401") * 100000
                    ' Transfer amounts differ from the other amounts. The value is multiplied by
                    ' 100000 and only its absolute value is kept, so the sign character is always
                    ' "0"; for example -1.5 gives 150000 and "0000000150000". The other amounts
                    ' use "0" or "-" plus 12 digits, so -1234 gives "-000000001234".
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tmp値)).ToString("000000000000").ToString
                    '11-4:繰入金調整額
                    JISYFDW(81, OUTCNT) = If(cmdDb06011103.Item("tb1_J304501") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304501"))).ToString("000000000000")
                    '12-1:項コード
                    JISYFDW(48, OUTCNT) = If(LenB(cmdDb06011103.Item("tb1_J300102")) < 10, cmdDb06011103.Item("tb1_J300102") & Space(10 - LenB(cmdDb06011103.Item("tb1_J300102"))), cmdDb06011103.Item("tb1_J300102"))
                    '12-2:合計負担金額
                    JISYFDW(82, OUTCNT) = If(cmdDb06011103.Item("tb1_J304102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304102"))).ToString("000000000000")
                    '12-3:振替金額
                    tmp値 = cmdDb06011103.Item("tb1_J304402") * 100000
                    ' For group n of the seven, the code goes to index 46+n and the total,
                    ' transfer and adjustment go to 76+3n, 77+3n and 78+3n. For group 2 that is 48
                    ' and 82 to 84.
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tmp値)).ToString("000000000000").ToString
                    '12-4:繰入金調整額
                    JISYFDW(84, OUTCNT) = If(cmdDb06011103.Item("tb1_J304502") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304502"))).ToString("000000000000")
                    '13-1:項コード
                    JISYFDW(49, OUTCNT) = If(LenB(cmdDb06011103.Item("tb1_J300103")) < 10, cmdDb06011103.Item("tb1_J300103") & Space(10 - LenB(cmdDb06011103.Item("tb1_J300103"))), cmdDb06011103.Item("tb1_J300103"))
                    '13-2:合計負担金額
                    JISYFDW(85, OUTCNT) = If(cmdDb06011103.Item("tb1_J304103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304103"))).ToString("000000000000")
                    '13-3:振替金額
                    tmp値 = cmdDb06011103.Item("tb1_J304403") * 100000
                    ' The format only pads and never cuts to 12 digits. A transfer source of
                    ' 10,000,000 or more scales past 10^12, and the field becomes longer than 13
                    ' characters.
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tmp値)).ToString("000000000000").ToString
                    '13-4:繰入金調整額
                    JISYFDW(87, OUTCNT) = If(cmdDb06011103.Item("tb1_J304503") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304503"))).ToString("000000000000")
                    '14-1:項コード
                    JISYFDW(50, OUTCNT) = If(LenB(cmdDb06011103.Item("tb1_J300104")) < 10, cmdDb06011103.Item("tb1_J300104") & Space(10 - LenB(cmdDb06011103.Item("tb1_J300104"))), cmdDb06011103.Item("tb1_J300104"))
                    '14-2:合計負担金額
                    JISYFDW(88, OUTCNT) = If(cmdDb06011103.Item("tb1_J304104") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304104"))).ToString("000000000000")
                    '14-3:振替金額
                    tmp値 = cmdDb06011103.Item("tb1_J304404") * 100000
                    ' Group 4 fills index 50 for the code and 88 to 90 for the amounts.
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tmp値)).ToString("000000000000").ToString
                    '14-4:繰入金調整額
                    JISYFDW(90, OUTCNT) = If(cmdDb06011103.Item("tb1_J304504") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304504"))).ToString("000000000000")
                    '15-1:項コード
                    JISYFDW(51, OUTCNT) = If(LenB(cmdDb06011103.Item("tb1_J300105")) < 10, cmdDb06011103.Item("tb1_J300105") & Space(10 - LenB(cmdDb06011103.Item("tb1_J300105"))), cmdDb06011103.Item("tb1_J300105"))
                    '15-2:合計負担金額
                    JISYFDW(91, OUTCNT) = If(cmdDb06011103.Item("tb1_J304105") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304105"))).ToString("000000000000")
                    '15-3:振替金額
                    tmp値 = cmdDb06011103.Item("tb1_J304405") * 100000
                    ' A code is padded on the right with 10 minus LenB spaces, so a LenB of 6 adds
                    ' four spaces. A code whose LenB is 10 or more is stored as it is, without
                    ' being cut.
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tmp値)).ToString("000000000000").ToString
                    '15-4:繰入金調整額
                    JISYFDW(93, OUTCNT) = If(cmdDb06011103.Item("tb1_J304505") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304505"))).ToString("000000000000")
                    '16-1:項コード
                    JISYFDW(52, OUTCNT) = If(LenB(cmdDb06011103.Item("tb1_J300106")) < 10, cmdDb06011103.Item("tb1_J300106") & Space(10 - LenB(cmdDb06011103.Item("tb1_J300106"))), cmdDb06011103.Item("tb1_J300106"))
                    '16-2:合計負担金額
                    JISYFDW(94, OUTCNT) = If(cmdDb06011103.Item("tb1_J304106") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304106"))).ToString("000000000000")
                    '16-3:振替金額
                    tmp値 = cmdDb06011103.Item("tb1_J304406") * 100000
                    ' Group 6 fills index 52 for the code and 94 to 96 for the amounts.
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tmp値)).ToString("000000000000").ToString
                    '16-4:繰入金調整額
                    JISYFDW(96, OUTCNT) = If(cmdDb06011103.Item("tb1_J304506") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304506"))).ToString("000000000000")
                    '17-1:項コード
                    JISYFDW(53, OUTCNT) = If(LenB(cmdDb06011103.Item("tb1_J300107")) < 10, cmdDb06011103.Item("tb1_J300107") & Space(10 - LenB(cmdDb06011103.Item("tb1_J300107"))), cmdDb06011103.Item("tb1_J300107"))
                    '17-2:合計負担金額
                    JISYFDW(97, OUTCNT) = If(cmdDb06011103.Item("tb1_J304107") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304107"))).ToString("000000000000")
                    '17-3:振替金額
                    tmp値 = cmdDb06011103.Item("tb1_J304407") * 100000
                    ' Group 7 is the last and fills index 53 and 97 to 99. Indices 100 to 104 come
                    ' next from the single amounts.
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tmp値)).ToString("000000000000").ToString
                    '17-4:繰入金調整額
                    JISYFDW(99, OUTCNT) = If(cmdDb06011103.Item("tb1_J304507") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J304507"))).ToString("000000000000")
                    '18:調整額
                    JISYFDW(100, OUTCNT) = If(cmdDb06011103.Item("tb1_J3191") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J3191"))).ToString("000000000000")
                    '19:繰り越し金
                    JISYFDW(101, OUTCNT) = If(cmdDb06011103.Item("tb1_J3201") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J3201"))).ToString("000000000000")
                    '20:繰入金
                    JISYFDW(102, OUTCNT) = If(cmdDb06011103.Item("tb1_J3205") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J3205"))).ToString("000000000000")
                    '21:交付金
                    JISYFDW(103, OUTCNT) = If(cmdDb06011103.Item("tb1_J3211") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J3211"))).ToString("000000000000")
                    '22:交付金返還金
                    JISYFDW(104, OUTCNT) = If(cmdDb06011103.Item("tb1_J3215") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmdDb06011103.Item("tb1_J3215"))).ToString("000000000000")
                Loop
            End If

        Catch ex As Exception
            ' Any failure is rethrown with the function name in front and the original exception
            ' kept as the inner exception. This includes a NENDO that will not parse as a date or
            ' an amount Decimal.Parse rejects. Rows already added stay in JISYFDW.
            Throw New Exception("DJOY06011103 " & ex.Message, ex)
        Finally
            '---------------------------------------------------------------------------------
            '読込み用Readerオブジェクトの開放
            '---------------------------------------------------------------------------------
            If Not cmdDb06011103 Is Nothing Then
                ' This runs on success and failure alike. The Nothing check covers ExecuteSql2
                ' throwing before any reader exists.
                cmdDb06011103.Dispose()     ' オブジェクトを解放
                cmdDb06011103 = Nothing
            End If
        End Try

    End Function

End Class
