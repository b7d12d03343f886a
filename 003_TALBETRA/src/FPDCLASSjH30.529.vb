' Builds record 12 (the change-breakdown record) of an establishment FD file. One reader walks the
' JISY08F21F summary rows for a prefecture, a year range and either all insurers or one insurer.
' For each row, a second query fetches the matching JISY08F22F row by year, prefecture and
' insurer. Both rows are formatted into fixed-width fields in a new column of the class-level
' JISYFDW array. OUTCNT is class-level too, so each call appends after any columns already
' written.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    'e増減内訳 '0701 H30増減情報 20170630
    Public Function DJOY07021FZ12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' 引   数 : gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ   : 都道府県
        '           gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ   : 保険者(空：全保険者)
        ' 関 数 名 : DJOY07021FZ12(g開始年度, g終了年度, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
        ' 機   能 : 事業所FDファイル作成 1～12レコード(増減内訳)
        Dim StrSql As String = ""                           'SQL
        ' Outer reader over the selected JISY08F21F rows; it stays open for the whole loop and is
        ' disposed in Finally.
        Dim dc As OdbcDataReader = Nothing                  'データコマンド
        ' Inner reader, replaced for every outer row; the previous one is disposed before each
        ' replacement and the last one in Finally.
        Dim dc2 As OdbcDataReader = Nothing                 'データコマンド
        Dim StrSql2 As String = ""                          'SQL2

        ' 年月抽出
        StrSql = "Select "
        StrSql = StrSql + " tb1.NENDO As tb1_NENDO"
        StrSql = StrSql + ", tb1.TCD As tb1_TCD"
        StrSql = StrSql + ", tb1.HCD As tb1_HCD"
        StrSql = StrSql + ", tb1.J0001 As tb1_J0001"
        StrSql = StrSql + ", tb1.J0011 As tb1_J0011"
        StrSql = StrSql + ", tb1.J0012 As tb1_J0012"
        StrSql = StrSql + ", tb1.J0013 As tb1_J0013"
        StrSql = StrSql + ", tb1.J0014 As tb1_J0014"
        StrSql = StrSql + ", tb1.J0015 As tb1_J0015"
        StrSql = StrSql + ", tb1.J0017 As tb1_J0017"
        StrSql = StrSql + ", tb1.J0018 As tb1_J0018"
        StrSql = StrSql + ", tb1.J0019 As tb1_J0019"
        StrSql = StrSql + ", tb1.NENDO  As tb1_NENDO "
        StrSql = StrSql + ", tb1.TCD  As tb1_TCD "
        StrSql = StrSql + " from JISY08F21F As tb1 "
        ' An empty insurer number means every insurer in the prefecture; otherwise the query is
        ' narrowed to that insurer. Apart from that, both branches apply the same filters: year
        ' between the two bounds, DIV=60, the insurer present in 保険者マスタ, J_FPD=1 in 報告マスタ, and HCD
        ' not 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Years are quoted with single quotes doubled, while the prefecture goes through Val
            ' and is written as a bare number, e.g. "07" becomes tb1.TCD=7 and a non-numeric value
            ' becomes 0.
            StrSql = StrSql + " where " _
                            + " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "' " _
                            + "  and " _
                            + "  tb1.TCD=" + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString + " " _
                            + " and " _
                            + "  tb1.DIV=60" _
                            + " and " _
                            + "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            + " and " _
                            + "  (select J_FPD from 報告マスタ where " _
                            + "TCD=tb1.TCD  " _
                            + " and  " _
                            + "HCD=tb1.HCD)=1" _
                            + " and " _
                            + " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" _
                            + " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911'" _
                            + " and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' The insurer number is converted the same way as the prefecture, so "012" becomes
            ' tb1.HCD=12.
            StrSql = StrSql + " where " _
                            + " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "' " _
                            + " and " _
                            + " tb1.TCD=" + Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString + " " _
                            + "  and " _
                            + "   tb1.HCD=" + Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString + " " _
                            + " and " _
                            + "  tb1.DIV=60" _
                            + " and " _
                            + "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            + " and " _
                            + "  (select J_FPD from 報告マスタ where " _
                            + "TCD=tb1.TCD  " _
                            + " and  " _
                            + "HCD=tb1.HCD)=1" _
                            + " and " _
                            + " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" _
                            + " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911'" _
                            + " and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The function either reaches the exit label and returns True, or throws from Catch; False
        ' is only the starting value.
        DJOY07021FZ12 = False

        Try
            dc = dbj.ExecuteSql2(StrSql)
            If dc.HasRows = True Then
                Do While dc.Read

                    ' The year column is read as a Date and rewritten as yyyy/MM/dd so it matches
                    ' the inner table's NENDO as a quoted literal, e.g. 2018-04-01 becomes
                    ' '2018/04/01'.
                    Dim mDateNENDO As Date = dc.Item("tb1_NENDO")
                    StrSql2 = ""
                    ' The seven J45xx columns come from the JISY08F22F row sharing this outer
                    ' row's year, prefecture and insurer; TCD and HCD are appended unquoted.
                    StrSql2 = StrSql2 + "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    StrSql2 = StrSql2 + " FROM JISY08F22F As t1"
                    StrSql2 = StrSql2 + " WHERE " _
                                      + " t1.NENDO='" + mDateNENDO.ToString("yyyy/MM/dd") + "'" _
                                      + " AND" _
                                      + " t1.TCD=" & dc.Item("tb1_TCD") _
                                      & " AND" _
                                      + " t1.HCD=" & dc.Item("tb1_HCD")

                    'CSV出力行数を１行追加
                    'レコードナンバー１～１２レコード(増減内訳)
                    Dim mJ1() As String = {"0", "0", "0", "0", "0", "0", "0", "0"}
                    ' Disposing here means at most one inner reader is open beside the outer one
                    ' at any time.
                    If dc2 IsNot Nothing Then dc2.Dispose()
                    dc2 = dbj.ExecuteSql2(StrSql2)
                    ' Only the first matching row is read. If there is no row, or a column is
                    ' null, the slot keeps its default "0", which later formats as 0000000000000.
                    If dc2.HasRows = True AndAlso dc2.Read() Then
                        If IsDBNull(dc2.Item("t1_J4501")) = False Then : mJ1(0) = dc2.Item("t1_J4501") : End If '介護区分計 後期高齢者 H114602
                        If IsDBNull(dc2.Item("t1_J4502")) = False Then : mJ1(1) = dc2.Item("t1_J4502") : End If '介護区分小計(65歳以上の計) 後期高齢者 H114702
                        If IsDBNull(dc2.Item("t1_J4503")) = False Then : mJ1(2) = dc2.Item("t1_J4503") : End If '介護区分小計 後期高齢者 H114802
                        If IsDBNull(dc2.Item("t1_J4504")) = False Then : mJ1(3) = dc2.Item("t1_J4504") : End If '介護区分小計 後期高齢者 H114902
                        If IsDBNull(dc2.Item("t1_J4505")) = False Then : mJ1(4) = dc2.Item("t1_J4505") : End If '介護区分小計 後期高齢者 H115002
                        If IsDBNull(dc2.Item("t1_J4508")) = False Then : mJ1(5) = dc2.Item("t1_J4508") : End If '介護区分小計 後期高齢者 H115302
                        If IsDBNull(dc2.Item("t1_J4509")) = False Then : mJ1(6) = dc2.Item("t1_J4509") : End If '介護区分小計 後期高齢者 H115402
                    End If

                    Dim mJ1_0 As String = mJ1(0)        '介護区分計 後期高齢者 H114602
                    Dim mJ1_1 As String = mJ1(1)        '介護区分小計(65歳以上の計) 後期高齢者 H114702
                    Dim mJ1_2 As String = mJ1(2)        '介護区分小計 後期高齢者 H114802
                    Dim mJ1_3 As String = mJ1(3)        '介護区分小計 後期高齢者 H114902
                    Dim mJ1_4 As String = mJ1(4)        '介護区分小計 後期高齢者 H115002
                    Dim mJ1_5 As String = mJ1(5)        '介護区分小計 後期高齢者 H115302
                    Dim mJ1_6 As String = mJ1(6)        '介護区分小計 後期高齢者 H115402

                    ' OUTCNT is raised before the resize, so the first call on a fresh count
                    ' writes column 1, e.g. OUTCNT 0 becomes 1 and the array becomes (200, 1).
                    ' ReDim Preserve can only grow the last dimension, which is why the output row
                    ' is the second index.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The two-digit year of the date, e.g. 2018 gives "18".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dc.Item("tb1_NENDO")).ToString("yy")   '事業所FD年度
                    ' Zero-padded to two digits, e.g. prefecture 7 gives "07".
                    JISYFDW(1, OUTCNT) = Val(dc.Item("tb1_TCD")).ToString("00")      '都道府県番号
                    ' Zero-padded to three digits, e.g. insurer 12 gives "012".
                    JISYFDW(2, OUTCNT) = Val(dc.Item("tb1_HCD")).ToString("000")     '保険者番号
                    JISYFDW(3, OUTCNT) = "12"                '事業所FDレコードナンバー
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")             '事業所FDレコード作成年月日
                    ' Refer2 is given table 保険者マスタ, column DIV and the HCD/TCD condition; its
                    ' result passes through Val and is written as a single unpadded number.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dc.Item("tb1_HCD") & " and TCD=" & dc.Item("tb1_TCD"))).ToString("0")                  '事業所FD種別
                    ' Fields 7 to 46 and 48 to 76 are not set here and keep whatever the array
                    ' already holds.
                    JISYFDW(6, OUTCNT) = Space(84)                                  'SPACE
                    ' When LenB of the name is below 10, spaces are appended up to 10, e.g. LenB 6
                    ' gets four spaces. A longer name is kept as is, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dc.Item("tb1_J0001")) < 10,  '事業所名
                                                             dc.Item("tb1_J0001") & Space(10 - LenB(dc.Item("tb1_J0001"))),
                                                             dc.Item("tb1_J0001"))

                    ' Each numeric field is 13 characters: a sign character ("0" when zero or
                    ' positive, "-" when negative) followed by the absolute value in 12 digits.
                    ' For example, 25 gives 0000000000025 and -25 gives -000000000025; any
                    ' fraction is rounded by the integer format.
                    JISYFDW(77, OUTCNT) = If(dc.Item("tb1_J0011") >= 0,  '2-(1)a 日常生活自立度Ⅱ以上の者の割合'0701
                                                                    "0" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0011"))).ToString("000000000000"),
                                                                    "-" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0011"))).ToString("000000000000"))

                    JISYFDW(78, OUTCNT) = If(dc.Item("tb1_J0012") >= 0,  '2-(1)b 障害Ｍ以上の者の割合'0701
                                                                    "0" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0012"))).ToString("000000000000"),
                                                                    "-" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dc.Item("tb1_J0013") >= 0,  '2-(1)c 要介護度Ⅱ以上の者の割合'0701
                                                                    "0" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0013"))).ToString("000000000000"),
                                                                    "-" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dc.Item("tb1_J0014") >= 0,  '2-(1)d 要介護4 以上の者の割合'0701
                                                                    "0" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0014"))).ToString("000000000000"),
                                                                    "-" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dc.Item("tb1_J0015") >= 0,  '2-(1)e 要介護5 の者の割合'0701
                                                                    "0" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0015"))).ToString("000000000000"),
                                                                    "-" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0015"))).ToString("000000000000"))
                    ' The rate is multiplied by 100000 before formatting so five decimal places
                    ' survive as digits, e.g. 0.18234 becomes 18234, written as 0000000018234.
                    JISYFDW(82, OUTCNT) = If(dc.Item("tb1_J0017") >= 0,  '2-2a 認定率'0701
                                                                    "0" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0017") * 100000)).ToString("000000000000"),
                                                                    "-" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dc.Item("tb1_J0018") >= 0,  '2-2b 申請者数'0701
                                                                    "0" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0018"))).ToString("000000000000"),
                                                                    "-" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dc.Item("tb1_J0019") >= 0,  '2-2c 申請の取下げを行った人数'0701
                                                                    "0" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0019"))).ToString("000000000000"),
                                                                    "-" & Math.Abs(Decimal.Parse(dc.Item("tb1_J0019"))).ToString("000000000000"))


                    ' 1～12レコードを出力 H30改正
                    JISYFDW(85, OUTCNT) = If(CDbl(mJ1_0) >= 0, "0" & Math.Abs(Decimal.Parse(mJ1_0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(mJ1_0)).ToString("000000000000")) '4-(1)e-(b) 状態が変化した者（不明）'0602
                    ' The inner values are strings, so CDbl decides the sign and Decimal.Parse
                    ' gives the digits; the layout matches the fields above.
                    JISYFDW(86, OUTCNT) = If(CDbl(mJ1_1) >= 0, "0" & Math.Abs(Decimal.Parse(mJ1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(mJ1_1)).ToString("000000000000")) '4-(1)a-(a) 全体 '0602
                    JISYFDW(87, OUTCNT) = If(CDbl(mJ1_2) >= 0, "0" & Math.Abs(Decimal.Parse(mJ1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(mJ1_2)).ToString("000000000000")) '4-(1)b-(a) 全体 '0602
                    JISYFDW(88, OUTCNT) = If(CDbl(mJ1_3) >= 0, "0" & Math.Abs(Decimal.Parse(mJ1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(mJ1_3)).ToString("000000000000")) '4-(1)c-(a) 全体 '0602
                    JISYFDW(89, OUTCNT) = If(CDbl(mJ1_4) >= 0, "0" & Math.Abs(Decimal.Parse(mJ1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(mJ1_4)).ToString("000000000000")) '4-(1)d-(a) 全体 '0602
                    JISYFDW(90, OUTCNT) = If(CDbl(mJ1_5) >= 0, "0" & Math.Abs(Decimal.Parse(mJ1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(mJ1_5)).ToString("000000000000")) '4-(1)e-(a) 全体 '0602
                    JISYFDW(91, OUTCNT) = If(CDbl(mJ1_6) >= 0, "0" & Math.Abs(Decimal.Parse(mJ1_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(mJ1_6)).ToString("000000000000")) '4-(1)f-(a) 全体 '0602

                Loop
            End If
            ' Jumping out of Try still runs Finally, so both readers are disposed before the exit
            ' label sets True.
            GoTo DJOY07021FZ12_EXIT

        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as the inner exception.
            Throw New Exception("DJOY07021FZ12 " + ex.Message, ex)

        Finally
            ' This runs on success and on failure; the inner reader is closed before the outer
            ' one.
            If dc2 IsNot Nothing Then dc2.Dispose()
            If dc IsNot Nothing Then dc.Dispose()
        End Try

DJOY07021FZ12_EXIT:
        ' Reached only by the GoTo after every outer row has been written, including when no rows
        ' matched and OUTCNT is unchanged.
        DJOY07021FZ12 = True
        Exit Function

    End Function

End Class
