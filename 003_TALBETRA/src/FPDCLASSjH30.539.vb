' Builds format 08 records from the DIV 35 rows of JISY08KF721 that fall inside a year range, one
' prefecture and one section, and optionally one insurer. For each main row it runs two follow-up
' reads keyed on the same year, prefecture, insurer and section: one for the DIV 36 rows of the
' same table and one from JISY08KF722. Each main row becomes one new column of the shared JISYFDW
' array at index OUTCNT, which the method increments, so successive calls append columns and never
' overwrite earlier ones. Signed quantities are written as a sign character followed by twelve
' zero-padded digits. Any error is rethrown with the method name in front of its message.
Option Explicit On
Option Strict Off
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    'H30介護給付費明細(JISY08KF)
    Public Function DJOY070221F08(ByVal g開始年度 As String, g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SQLJS As String = ""
        Dim SQLJS2 As String = ""
        Dim rs As OdbcDataReader = Nothing 'JIS_DB Read用
        Dim rs2 As OdbcDataReader = Nothing 'JIS_DB Read用
        Dim strField As String 'fIELD名

        'SQL文の作成
        SQLJS = "Select "
        ' The filters and the per-row lookups below read the selected columns back by their tb1_
        ' aliases. J0001 is treated as text, and the other J columns as signed quantities.
        SQLJS = SQLJS & " tb1.NENDO As tb1_NENDO"
        SQLJS = SQLJS & ", tb1.TCD As tb1_TCD"
        SQLJS = SQLJS & ", tb1.HCD As tb1_HCD"
        SQLJS = SQLJS & ", tb1.J0001 As tb1_J0001"
        SQLJS = SQLJS & ", tb1.J0011 As tb1_J0011"
        SQLJS = SQLJS & ", tb1.J0012 As tb1_J0012"
        SQLJS = SQLJS & ", tb1.J0013 As tb1_J0013"
        SQLJS = SQLJS & ", tb1.J0014 As tb1_J0014"
        SQLJS = SQLJS & ", tb1.J0015 As tb1_J0015"
        SQLJS = SQLJS & ", tb1.J0017 As tb1_J0017"
        SQLJS = SQLJS & ", tb1.J0018 As tb1_J0018"
        SQLJS = SQLJS & ", tb1.J0019 As tb1_J0019"

        'ADD START 2020/02/12
        SQLJS = SQLJS & ", tb1.NENDO  As tb1_NENDO "
        SQLJS = SQLJS & ", tb1.TCD  As tb1_TCD "
        SQLJS = SQLJS & ", tb1.HCD  As tb1_HCD "
        SQLJS = SQLJS & ", tb1.KBN  As tb1_KBN "
        'ADD END 2020/02/12

        SQLJS = SQLJS & ", tb1.KBN As tb1_KBN"

        SQLJS = SQLJS & " from JISY08KF721 As tb1 "

        ' The two branches build the same filter. The only difference is that a non-empty insurer
        ' number adds an exact HCD match.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            'MOD START 2020/02/12
            SQLJS = SQLJS & " where  "
            ' The year bounds are quoted literals. Single quotes in them are doubled, so a quote
            ' in the input stays inside the literal.
            SQLJS = SQLJS & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' Val turns the prefecture text into a bare number, so "13" becomes 13 and text that
            ' is not numeric becomes 0.
            SQLJS = SQLJS & "  and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) 'ADD MOD 2020/02/12
            SQLJS = SQLJS & "  and  " & " tb1.DIV=35" '追加 2018/09/20 ⑤
            SQLJS = SQLJS & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD" & ")" '追加 2018/09/20 ⑥
            ' A row is kept only when the 報告マスタ subquery for its TCD/HCD yields 1. When no
            ' matching row exists the comparison is not true, so the row is dropped.
            SQLJS = SQLJS & "  and   " & "(select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   " & "HCD=tb1.HCD" & ")=1" '追加 2018/10/20
            ' Insurer codes 901 through 914 are excluded in both branches.
            SQLJS = SQLJS & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " & "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" '追加 2018/10/29
            SQLJS = SQLJS & "   and   " & "tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
            'MOD END 2020/02/12
        Else
            'MOD START 2020/02/12
            SQLJS = SQLJS & " where  "
            SQLJS = SQLJS & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQLJS = SQLJS & "  and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " 'ADD MOD 2020/02/12
            ' The insurer number goes through the same Val conversion as the prefecture, with no
            ' quotes.
            SQLJS = SQLJS & "  and  " & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " '追加
            SQLJS = SQLJS & "  and  " & " tb1.DIV=35" '追加 2018/09/20 ⑤
            SQLJS = SQLJS & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD" & ")" '追加 2018/09/20 ⑥
            SQLJS = SQLJS & "  and   " & "(select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   " & "HCD=tb1.HCD" & ")=1" '追加 2018/10/20
            SQLJS = SQLJS & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " & "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" '追加 2018/10/29
            SQLJS = SQLJS & "   and   " & "tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
            'MOD END 2020/02/12
        End If
        ' The Catch rethrows, so the caller receives either True or an exception.
        DJOY070221F08 = False
        Try
            'ｸｴﾘ実行
            rs = dbj.ExecuteSql2(SQLJS)
            ' When nothing matches, the loop is skipped, OUTCNT is left unchanged and the method
            ' still returns True.
            If rs.HasRows = True Then
                While rs.Read()
                    ' These arrays are created again on each pass, so values from the previous row
                    ' never carry over. A slot keeps its start value when no companion row is found or its
                    ' column is NULL.
                    Dim チェック(9) As String
                    ' Indexes 0 and 6 are not preset. Without a companion value they stay Nothing,
                    ' while the preset slots fall back to "0".
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        チェック(k) = "0"
                    Next
                    Dim ﾁｪｯｸ(7) As String
                    For k As Integer = 0 To 6
                        ﾁｪｯｸ(k) = "0"
                    Next
                    ' The year is held as a Date so the companion queries can match NENDO with the
                    ' literal format yyyy/MM/dd.
                    Dim gNEN As Date = rs("tb1_NENDO")
                    SQLJS2 = ""
                    SQLJS2 = SQLJS2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SQLJS2 = SQLJS2 & " FROM JISY08KF721 As t1"
                    ' TCD, HCD and KBN are copied straight from the current main row, so the
                    ' companion rows share its full key.
                    SQLJS2 = SQLJS2 & " WHERE " _
                        & " t1.NENDO='" & gNEN.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") _
                        & " AND t1.HCD=" & rs("tb1_HCD") _
                        & " AND t1.KBN   = '" & rs("tb1_KBN") & "'"
                    ' The companion rows in the same table are the ones with DIV 36, compared with
                    ' DIV 35 for the main rows.
                    SQLJS2 = SQLJS2 & " AND t1.DIV=1+35"
                    ' The previous reader is disposed before a new one opens, so only one
                    ' companion reader exists at a time.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    rs2 = dbj.ExecuteSql2(SQLJS2)
                    ' Only the first matching companion row is read, and any further matches are
                    ' ignored.
                    If rs2.HasRows = True AndAlso rs2.Read() Then
                        If Not IsDBNull(rs2("t1_J0001")) Then
                            チェック(0) = rs2("t1_J0001")
                        End If
                        If Not IsDBNull(rs2("t1_J0011")) Then
                            チェック(1) = rs2("t1_J0011")
                        End If
                        If Not IsDBNull(rs2("t1_J0012")) Then
                            チェック(2) = rs2("t1_J0012")
                        End If
                        If Not IsDBNull(rs2("t1_J0013")) Then
                            チェック(3) = rs2("t1_J0013")
                        End If
                        If Not IsDBNull(rs2("t1_J0014")) Then
                            チェック(4) = rs2("t1_J0014")
                        End If
                        If Not IsDBNull(rs2("t1_J0015")) Then
                            チェック(5) = rs2("t1_J0015")
                        End If
                        If Not IsDBNull(rs2("t1_J0017")) Then
                            チェック(6) = rs2("t1_J0017")
                        End If
                        If Not IsDBNull(rs2("t1_J0018")) Then
                            チェック(7) = rs2("t1_J0018")
                        End If
                        If Not IsDBNull(rs2("t1_J0019")) Then
                            チェック(8) = rs2("t1_J0019")
                        End If
                    End If

                    SQLJS2 = ""
                    ' J4501 through J4505, J4508 and J4509 fill ﾁｪｯｸ(0) through ﾁｪｯｸ(6) in that
                    ' order. This table has no DIV filter.
                    SQLJS2 = SQLJS2 & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    SQLJS2 = SQLJS2 & " FROM JISY08KF722 As t1"
                    SQLJS2 = SQLJS2 & " WHERE " _
                        & " t1.NENDO='" & gNEN.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") _
                        & " AND t1.HCD=" & rs("tb1_HCD") _
                        & " AND t1.KBN   = '" & rs("tb1_KBN") & "'"
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    rs2 = dbj.ExecuteSql2(SQLJS2)
                    If rs2.HasRows = True AndAlso rs2.Read() Then
                        If Not IsDBNull(rs2("t1_J4501")) Then
                            ﾁｪｯｸ(0) = rs2("t1_J4501")
                        End If
                        If Not IsDBNull(rs2("t1_J4502")) Then
                            ﾁｪｯｸ(1) = rs2("t1_J4502")
                        End If
                        If Not IsDBNull(rs2("t1_J4503")) Then
                            ﾁｪｯｸ(2) = rs2("t1_J4503")
                        End If
                        If Not IsDBNull(rs2("t1_J4504")) Then
                            ﾁｪｯｸ(3) = rs2("t1_J4504")
                        End If
                        If Not IsDBNull(rs2("t1_J4505")) Then
                            ﾁｪｯｸ(4) = rs2("t1_J4505")
                        End If
                        If Not IsDBNull(rs2("t1_J4508")) Then
                            ﾁｪｯｸ(5) = rs2("t1_J4508")
                        End If
                        If Not IsDBNull(rs2("t1_J4509")) Then
                            ﾁｪｯｸ(6) = rs2("t1_J4509")
                        End If
                    End If

                    ' These locals only give names to the array slots. Slots 0 through 8 come from
                    ' J0001, J0011 through J0015 and J0017 through J0019 of the DIV 36 row.
                    Dim 自者出来高等利用日数 As String = チェック(0)
                    Dim 自短期入所生活介護利用日数 As String = チェック(1)
                    Dim 自短期入所療養介護利用日数_介護療養 As String = チェック(2)
                    Dim 自短期入所療養介護利用日数_老健等 As String = チェック(3)
                    Dim 自短期入所療養介護利用日数_医療療養 As String = チェック(4)
                    Dim 自公費地域相当短期予備1 As String = チェック(5)
                    Dim 自高額療養費地域相当短期給付 As String = チェック(6)
                    Dim 自公費地域相当短期予備2 As String = チェック(7)
                    Dim 自高額療養費地域相当短期給付以外 As String = チェック(8)

                    ' Slots 0 through 6 come from the JISY08KF722 row, in the order of its select
                    ' list.
                    Dim 附他属者出来高等利用日数 As String = ﾁｪｯｸ(0)
                    Dim 附他短期入所生活介護利用日数 As String = ﾁｪｯｸ(1)
                    Dim 附他短期入所療養介護利用日数_介護療養 As String = ﾁｪｯｸ(2)
                    Dim 附他短期入所療養介護利用日数_老健等 As String = ﾁｪｯｸ(3)
                    Dim 附他短期入所療養介護利用日数_医療療養 As String = ﾁｪｯｸ(4)
                    Dim 附他公費地域相当短期予備1 As String = ﾁｪｯｸ(5)
                    Dim 附他高額療養費地域相当短期給付 As String = ﾁｪｯｸ(6)

                    ' OUTCNT is shared class state, so this method's rows go after any rows
                    ' already counted.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps the existing columns. Only the last dimension grows, while
                    ' field indexes 0 through 200 stay fixed.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year of NENDO, for example "18" for a date in 2018.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rs("tb1_NENDO")).ToString("yy") 'ﾚｺｰﾄ種別
                    ' The prefecture is padded to two digits, for example 3 becomes "03".
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00") '都道府県番号
                    ' The insurer is padded to three digits, for example 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "08" '様式番号
                    ' Field 4 is the run date, not a value from the data.
                    JISYFDW(4, OUTCNT) = (DateTime.Today).ToString("yyMMdd") '処理年月日
                    ' Refer2 looks up the DIV of this insurer in 保険者マスタ, and the result is written
                    ' as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0") '集約区分
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) '予備
                    ' The text is padded on the right with spaces to a width of 10 as measured by
                    ' LenB. For example, a LenB of 6 gets 4 spaces, and a LenB of 10 or more is
                    ' left as is.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & New String(" "c, 10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001")) '自者出来高等利用日数(J0001)
                    ' The output is 13 characters wide: "0" for zero or positive values, "-" for
                    ' negative ones, then the absolute value in 12 digits. For example, 25 becomes
                    ' "0000000000025" and -25 becomes "-000000000025".
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000")) '自短期入所生活介護_数量(J0011)
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000")) '自短期入所療養介護_介護療養_数量(J0012)
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000")) '自短期入所療養介護_老健等_数量(J0013)
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000")) '自短期入所療養介護_医療療養_数量(J0014)
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000")) '自公費地域相当短期予備1_数量(J0015)
                    ' J0017 alone is multiplied by 100000 before formatting. For example, 0.5
                    ' becomes 50000 and is written as "0000000050000".
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000")) '自高額療養費地域相当短期給付_数量(J0017)
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000")) '自公費地域相当短期予備_数量(J0018)
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000")) '自高額療養費地域相当短期給付以外_数量(J0019)
                    ' Field 48 applies the same width-10 padding to the companion J0001 value.
                    JISYFDW(48, OUTCNT) = If(LenB(自者出来高等利用日数) < 10, 自者出来高等利用日数 & New String(" "c, 10 - LenB(自者出来高等利用日数)), 自者出来高等利用日数) '自者出来高等利用日数
                    ' With Option Strict Off, the string slots are converted to numbers for the
                    ' sign test and the parse. A preset "0" therefore writes "0000000000000".
                    JISYFDW(85, OUTCNT) = If(自短期入所生活介護利用日数 >= 0, "0" & Math.Abs(Decimal.Parse(自短期入所生活介護利用日数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(自短期入所生活介護利用日数)).ToString("000000000000")) '自短期入所生活介護利用日数
                    JISYFDW(86, OUTCNT) = If(自短期入所療養介護利用日数_介護療養 >= 0, "0" & Math.Abs(Decimal.Parse(自短期入所療養介護利用日数_介護療養)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(自短期入所療養介護利用日数_介護療養)).ToString("000000000000")) '自短期入所療養介護利用日数_介護療養
                    JISYFDW(87, OUTCNT) = If(自短期入所療養介護利用日数_老健等 >= 0, "0" & Math.Abs(Decimal.Parse(自短期入所療養介護利用日数_老健等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(自短期入所療養介護利用日数_老健等)).ToString("000000000000")) '自短期入所療養介護利用日数_老健等
                    JISYFDW(88, OUTCNT) = If(自短期入所療養介護利用日数_医療療養 >= 0, "0" & Math.Abs(Decimal.Parse(自短期入所療養介護利用日数_医療療養)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(自短期入所療養介護利用日数_医療療養)).ToString("000000000000")) '自短期入所療養介護利用日数_医療療養
                    JISYFDW(89, OUTCNT) = If(自公費地域相当短期予備1 >= 0, "0" & Math.Abs(Decimal.Parse(自公費地域相当短期予備1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(自公費地域相当短期予備1)).ToString("000000000000")) '自公費地域相当短期予備1
                    ' The companion J0017 value gets the same factor of 100000 as field 82.
                    JISYFDW(90, OUTCNT) = If(自高額療養費地域相当短期給付 >= 0, "0" & Math.Abs(Decimal.Parse(自高額療養費地域相当短期給付 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(自高額療養費地域相当短期給付 * 100000)).ToString("000000000000")) '自高額療養費地域相当短期給付
                    JISYFDW(91, OUTCNT) = If(自公費地域相当短期予備2 >= 0, "0" & Math.Abs(Decimal.Parse(自公費地域相当短期予備2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(自公費地域相当短期予備2)).ToString("000000000000")) '自公費地域相当短期予備2
                    JISYFDW(92, OUTCNT) = If(自高額療養費地域相当短期給付以外 >= 0, "0" & Math.Abs(Decimal.Parse(自高額療養費地域相当短期給付以外)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(自高額療養費地域相当短期給付以外)).ToString("000000000000")) '自高額療養費地域相当短期給付以外
                    ' Fields 93 through 99 come from JISY08KF722 with no scaling, including slot 6
                    ' in field 99.
                    JISYFDW(93, OUTCNT) = If(附他属者出来高等利用日数 >= 0, "0" & Math.Abs(Decimal.Parse(附他属者出来高等利用日数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(附他属者出来高等利用日数)).ToString("000000000000")) '附他属者出来高等利用日数
                    JISYFDW(94, OUTCNT) = If(附他短期入所生活介護利用日数 >= 0, "0" & Math.Abs(Decimal.Parse(附他短期入所生活介護利用日数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(附他短期入所生活介護利用日数)).ToString("000000000000")) '附他短期入所生活介護利用日数
                    JISYFDW(95, OUTCNT) = If(附他短期入所療養介護利用日数_介護療養 >= 0, "0" & Math.Abs(Decimal.Parse(附他短期入所療養介護利用日数_介護療養)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(附他短期入所療養介護利用日数_介護療養)).ToString("000000000000")) '附他短期入所療養介護利用日数_介護療養
                    JISYFDW(96, OUTCNT) = If(附他短期入所療養介護利用日数_老健等 >= 0, "0" & Math.Abs(Decimal.Parse(附他短期入所療養介護利用日数_老健等)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(附他短期入所療養介護利用日数_老健等)).ToString("000000000000")) '附他短期入所療養介護利用日数_老健等
                    JISYFDW(97, OUTCNT) = If(附他短期入所療養介護利用日数_医療療養 >= 0, "0" & Math.Abs(Decimal.Parse(附他短期入所療養介護利用日数_医療療養)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(附他短期入所療養介護利用日数_医療療養)).ToString("000000000000")) '附他短期入所療養介護利用日数_医療療養
                    JISYFDW(98, OUTCNT) = If(附他公費地域相当短期予備1 >= 0, "0" & Math.Abs(Decimal.Parse(附他公費地域相当短期予備1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(附他公費地域相当短期予備1)).ToString("000000000000")) '附他公費地域相当短期予備1
                    JISYFDW(99, OUTCNT) = If(附他高額療養費地域相当短期給付 >= 0, "0" & Math.Abs(Decimal.Parse(附他高額療養費地域相当短期給付)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(附他高額療養費地域相当短期給付)).ToString("000000000000")) '附他高額療養費地域相当短期給付
                End While
            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and only the message gets the
            ' method name added.
            Throw New Exception("DJOY070221F08 " & ex.Message, ex)
        Finally
            ' Both readers are released whether the loop finishes or throws.
            If rs2 IsNot Nothing Then rs2.Dispose()
            If rs IsNot Nothing Then
                rs.Dispose()
            End If

        End Try
        ' This line is reached only when no exception escaped.
        DJOY070221F08 = True
    End Function


End Class
