' Builds fixed-width output records for form "06" from pension-allowance data and appends them to
' the shared JISYFDW array. A main query picks JISY09F11 rows with DIV 38 for a range of years,
' one prefecture and optionally one insurer. For each row it reads one companion JISY09F11 row
' with DIV 39 and one JISY09F12 row with the same year, TCD and HCD. It then formats the values
' into the next JISYFDW column, whose number is the shared counter OUTCNT. Both readers come from
' dbj.ExecuteSql2, and both are disposed in the Finally block.
Imports System.Data.OleDb
Imports System.Math

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row has been written. Any exception is rethrown, so a
    ''' failure ends the call without a return value. The year bounds are placed inside quoted
    ''' literals for a BETWEEN test, so an empty bound makes the range test fail for real years. The
    ''' prefecture and insurer numbers go through Val, so non-numeric text becomes 0.
    ''' </summary>
    Public Function DJOY0801F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim DR_J09 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SWQ As String = ""
        Dim SWQ_J09 As String = ""

        SWQ = "Select "
        SWQ = SWQ & " tb1.NENDO As tb1_NENDO"
        SWQ = SWQ & ", tb1.TCD As tb1_TCD"
        SWQ = SWQ & ", tb1.HCD As tb1_HCD"
        SWQ = SWQ & ", tb1.J0001 As tb1_J0001"
        SWQ = SWQ & ", tb1.J0011 As tb1_J0011"
        SWQ = SWQ & ", tb1.J0012 As tb1_J0012"
        SWQ = SWQ & ", tb1.J0013 As tb1_J0013"
        SWQ = SWQ & ", tb1.J0014 As tb1_J0014"
        SWQ = SWQ & ", tb1.J0015 As tb1_J0015"
        SWQ = SWQ & ", tb1.J0017 As tb1_J0017"
        SWQ = SWQ & ", tb1.J0018 As tb1_J0018"
        SWQ = SWQ & ", tb1.J0019 As tb1_J0019"
        SWQ = SWQ & ", tb1.NENDO  As tb1_NENDO "
        SWQ = SWQ & ", tb1.TCD  As tb1_TCD "
        SWQ = SWQ & ", tb1.HCD  As tb1_HCD "
        SWQ = SWQ & " from JISY09F11 As tb1 "
        ' An empty insurer number drops the HCD filter, so every insurer of the prefecture is
        ' selected. Both branches also keep the same rules: the insurer exists in 保険者マスタ, its
        ' 報告マスタ J_FPD flag is 1, and HCD is not 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SWQ = SWQ & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and " _
                    & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
                    & " and " _
                    & "  tb1.DIV=38" _
                    & " and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                    & " and " _
                    & "  HCD=tb1.HCD)=1 " _
                    & "and" _
                    & " " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' With an insurer number, the only added condition is HCD equal to its Val result, for
            ' example "012" gives HCD=12.
            SWQ = SWQ & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and " _
                    & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "  " _
                    & " and " _
                    & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "  " _
                    & " and " _
                    & "  tb1.DIV=38" _
                    & " and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                    & " and " _
                    & "  HCD=tb1.HCD)=1 " _
                    & "and" _
                    & " " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        ' The result becomes True only after the whole Try block finishes without an exception.
        DJOY0801F06 = False

        Try
            DR = dbj.ExecuteSql2(SWQ)
            If (DR.HasRows = True) Then

                Do While DR.Read

                    ' NENDO is read as a Date. Both sub-queries then format it back as yyyy/MM/dd
                    ' to match the same year row exactly.
                    Dim v_年度 As Date = DR("tb1_NENDO")

                    SWQ_J09 = ""
                    SWQ_J09 = SWQ_J09 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SWQ_J09 = SWQ_J09 & " FROM JISY09F11 As t1"
                    SWQ_J09 = SWQ_J09 & " WHERE "
                    SWQ_J09 = SWQ_J09 & " t1.NENDO='" & v_年度.ToString("yyyy/MM/dd") & "'"
                    SWQ_J09 = SWQ_J09 & " AND t1.TCD=" & DR("tb1_TCD")
                    SWQ_J09 = SWQ_J09 & " AND t1.HCD=" & DR("tb1_HCD")
                    ' DIV 39 is the row after the main DIV 38 row for the same year, prefecture
                    ' and insurer. Its J-columns feed the 【J34前】 fields.
                    SWQ_J09 = SWQ_J09 & " AND t1.DIV=1+38"
                    ' DR_J09 is reused by both lookups in every loop pass. The previous reader is
                    ' disposed first so that only one stays open beside DR.
                    If DR_J09 IsNot Nothing Then DR_J09.Dispose()
                    DR_J09 = dbj.ExecuteSql2(SWQ_J09)

                    ' Only indexes 0 to 8 are filled. A missing row or NULL column leaves an
                    ' amount at "0", which is written as zero.
                    Dim w(9) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        w(k) = "0"
                    Next

                    ' Only the first row is read. When there are no rows, the defaults set just
                    ' above are kept.
                    If (DR_J09.HasRows = True) AndAlso DR_J09.Read() Then
                        If IsDBNull(DR_J09("t1_J0001")) = False Then w(0) = DR_J09("t1_J0001")
                        If IsDBNull(DR_J09("t1_J0011")) = False Then w(1) = DR_J09("t1_J0011")
                        If IsDBNull(DR_J09("t1_J0012")) = False Then w(2) = DR_J09("t1_J0012")
                        If IsDBNull(DR_J09("t1_J0013")) = False Then w(3) = DR_J09("t1_J0013")
                        If IsDBNull(DR_J09("t1_J0014")) = False Then w(4) = DR_J09("t1_J0014")
                        If IsDBNull(DR_J09("t1_J0015")) = False Then w(5) = DR_J09("t1_J0015")
                        If IsDBNull(DR_J09("t1_J0017")) = False Then w(6) = DR_J09("t1_J0017")
                        If IsDBNull(DR_J09("t1_J0018")) = False Then w(7) = DR_J09("t1_J0018")
                        If IsDBNull(DR_J09("t1_J0019")) = False Then w(8) = DR_J09("t1_J0019")
                    End If

                    SWQ_J09 = ""
                    SWQ_J09 = SWQ_J09 & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    ' JISY09F12 is matched by year, TCD and HCD alone, with no DIV filter.
                    SWQ_J09 = SWQ_J09 & " FROM JISY09F12 As t1"
                    SWQ_J09 = SWQ_J09 & " WHERE "
                    SWQ_J09 = SWQ_J09 & " t1.NENDO='" & v_年度.ToString("yyyy/MM/dd") & "'"
                    SWQ_J09 = SWQ_J09 & " AND t1.TCD=" & DR("tb1_TCD")
                    SWQ_J09 = SWQ_J09 & " AND t1.HCD=" & DR("tb1_HCD")

                    If DR_J09 IsNot Nothing Then DR_J09.Dispose()
                    DR_J09 = dbj.ExecuteSql2(SWQ_J09)

                    ' Eight slots are declared, but only 0 to 6 are used, one for each selected
                    ' J35 column.
                    Dim x(7) As String
                    For k As Integer = 0 To 6
                        x(k) = "0"
                    Next

                    If (DR_J09.HasRows = True) AndAlso DR_J09.Read() Then
                        If IsDBNull(DR_J09("t1_J3501")) = False Then x(0) = DR_J09("t1_J3501")
                        If IsDBNull(DR_J09("t1_J3502")) = False Then x(1) = DR_J09("t1_J3502")
                        If IsDBNull(DR_J09("t1_J3503")) = False Then x(2) = DR_J09("t1_J3503")
                        If IsDBNull(DR_J09("t1_J3504")) = False Then x(3) = DR_J09("t1_J3504")
                        If IsDBNull(DR_J09("t1_J3505")) = False Then x(4) = DR_J09("t1_J3505")
                        If IsDBNull(DR_J09("t1_J3508")) = False Then x(5) = DR_J09("t1_J3508")
                        If IsDBNull(DR_J09("t1_J3509")) = False Then x(6) = DR_J09("t1_J3509")
                    End If

                    Dim zJドエル前時価 As String = w(0)
                    Dim zJドエル前帳簿 As String = w(1)
                    Dim zJ病院前退職給付引当金 As String = w(2)
                    Dim zJサホ前退職給付引当金 As String = w(3)
                    Dim zJドエル時価 As String = w(4)
                    Dim zJドエル帳簿 As String = w(5)
                    Dim zJドエル退職給付引当金 As String = w(6)
                    Dim zJ病院退職給付引当金 As String = w(7)
                    Dim zJサホ退職給付引当金 As String = w(8)


                    ' x(0) to x(6) follow the select order J3501 to J3509. A missing JISY09F12 row
                    ' leaves all of them at "0".
                    Dim zJ更正前の会計年度任用職員制度施行前からの引当金繰入額 As String = x(0)
                    Dim zJ更正前の再任用短時間勤務職員採用時からの引当金繰入額 As String = x(1)
                    Dim zJ更正前のそれ以外の条例職員引当金繰入額 As String = x(2)
                    Dim zJ更正前の会計年度任用職員制度施行前からの引当金取崩額 As String = x(3)
                    Dim zJ更正前の再任用短時間勤務職員採用時からの引当金取崩額 As String = x(4)
                    Dim zJ更正前のそれ以外の条例職員引当金取崩額 As String = x(5)
                    Dim zJ前年度末における元帳繰越額 As String = x(6)

                    ' OUTCNT is shared state that grows by one for each written row. ReDim
                    ' Preserve may only change the last dimension, so field slots 0 to 200 stay
                    ' fixed and each row gets a new column.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '1 「ファイル種別コード」項目
                    JISYFDW(0, OUTCNT) = Date.Parse(DR("tb1_NENDO")).ToString("yy")
                    '2 「都道府県番号」項目
                    JISYFDW(1, OUTCNT) = Val(DR("tb1_TCD")).ToString("00")
                    '3	「保険者番号」項目
                    JISYFDW(2, OUTCNT) = Val(DR("tb1_HCD")).ToString("000")
                    '4	「様式番号」項目
                    JISYFDW(3, OUTCNT) = "06"
                    '5	「データの基準日」項目
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '6	「連合会番号」項目
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR("tb1_HCD") & " and TCD=" & DR("tb1_TCD"))).ToString("0")
                    '7	空白項目
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    '8	【J09現】「貸借対照表科目　」項目
                    JISYFDW(47, OUTCNT) = If(LenB(DR("tb1_J0001")) < 10, DR("tb1_J0001") & New String(" "c, 10 - LenB(DR("tb1_J0001"))), DR("tb1_J0001"))
                    '9	【J09現】「ドルトレ前時価」項目
                    JISYFDW(77, OUTCNT) = If(DR("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J0011"))).ToString("000000000000"))
                    '10	【J09現】「ドルトレ前簿価」項目
                    JISYFDW(78, OUTCNT) = If(DR("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J0012"))).ToString("000000000000"))
                    '11	【J09現】「事業前退職給付引当金」項目
                    JISYFDW(79, OUTCNT) = If(DR("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J0013"))).ToString("000000000000"))
                    '12	【J09現】「人事院前退職給付引当金」項目
                    JISYFDW(80, OUTCNT) = If(DR("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J0014"))).ToString("000000000000"))
                    '13	【J09現】「ドルトレ時価」項目
                    JISYFDW(81, OUTCNT) = If(DR("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J0015"))).ToString("000000000000"))
                    '14	【J09現】「ドルトレ簿価」項目
                    JISYFDW(82, OUTCNT) = If(DR("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J0017") * 100000)).ToString("000000000000"))
                    '15	【J09現】「事業性退職給付引当金」項目
                    JISYFDW(83, OUTCNT) = If(DR("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J0018"))).ToString("000000000000"))
                    '16	【J09現】「人事院退職給付引当金」項目
                    JISYFDW(84, OUTCNT) = If(DR("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(DR("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(DR("tb1_J0019"))).ToString("000000000000"))
                    '17	【J34前】「貸借対照表科目　」項目
                    JISYFDW(48, OUTCNT) = If(LenB(zJドエル前時価) < 10, zJドエル前時価 & New String(" "c, 10 - LenB(zJドエル前時価)), zJドエル前時価)
                    '18	【J34前】「ドルトレ前時価」項目
                    JISYFDW(85, OUTCNT) = If(CDbl(zJドエル前帳簿) >= 0, "0" & Abs(Decimal.Parse(zJドエル前帳簿)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJドエル前帳簿)).ToString("000000000000"))
                    '19	【J34前】「ドルトレ前簿価」項目
                    JISYFDW(86, OUTCNT) = If(CDbl(zJ病院前退職給付引当金) >= 0, "0" & Abs(Decimal.Parse(zJ病院前退職給付引当金)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJ病院前退職給付引当金)).ToString("000000000000"))
                    '20	【J34前】「事業前退職給付引当金　」項目
                    JISYFDW(87, OUTCNT) = If(CDbl(zJサホ前退職給付引当金) >= 0, "0" & Abs(Decimal.Parse(zJサホ前退職給付引当金)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJサホ前退職給付引当金)).ToString("000000000000"))
                    '21	【J34前】「人事院前退職給付引当金　」項目
                    JISYFDW(88, OUTCNT) = If(CDbl(zJドエル時価) >= 0, "0" & Abs(Decimal.Parse(zJドエル時価)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJドエル時価)).ToString("000000000000"))
                    '22	【J34前】「ドルトレ時価」項目
                    JISYFDW(89, OUTCNT) = If(CDbl(zJドエル帳簿) >= 0, "0" & Abs(Decimal.Parse(zJドエル帳簿)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJドエル帳簿)).ToString("000000000000"))
                    '23	【J34前】「ドルトレ簿価」項目
                    JISYFDW(90, OUTCNT) = If(CDbl(zJドエル退職給付引当金) >= 0, "0" & Abs(Decimal.Parse(zJドエル退職給付引当金 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJドエル退職給付引当金 * 100000)).ToString("000000000000"))
                    '24	【J34前】「事業性退職給付引当金　」項目
                    JISYFDW(91, OUTCNT) = If(CDbl(zJ病院退職給付引当金) >= 0, "0" & Abs(Decimal.Parse(zJ病院退職給付引当金)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJ病院退職給付引当金)).ToString("000000000000"))
                    '25	【J34前】「人事院退職給付引当金　」項目
                    JISYFDW(92, OUTCNT) = If(CDbl(zJサホ退職給付引当金) >= 0, "0" & Abs(Decimal.Parse(zJサホ退職給付引当金)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJサホ退職給付引当金)).ToString("000000000000"))
                    '26	【J34後】「貸借対照表科目　　」項目
                    JISYFDW(93, OUTCNT) = If(CDbl(zJ更正前の会計年度任用職員制度施行前からの引当金繰入額) >= 0, "0" & Abs(Decimal.Parse(zJ更正前の会計年度任用職員制度施行前からの引当金繰入額)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJ更正前の会計年度任用職員制度施行前からの引当金繰入額)).ToString("000000000000"))
                    '27	【J34後】「ドルトレ現時価」項目
                    JISYFDW(94, OUTCNT) = If(CDbl(zJ更正前の再任用短時間勤務職員採用時からの引当金繰入額) >= 0, "0" & Abs(Decimal.Parse(zJ更正前の再任用短時間勤務職員採用時からの引当金繰入額)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJ更正前の再任用短時間勤務職員採用時からの引当金繰入額)).ToString("000000000000"))
                    '28	【J34後】「ドルトレ現簿価」項目
                    JISYFDW(95, OUTCNT) = If(CDbl(zJ更正前のそれ以外の条例職員引当金繰入額) >= 0, "0" & Abs(Decimal.Parse(zJ更正前のそれ以外の条例職員引当金繰入額)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJ更正前のそれ以外の条例職員引当金繰入額)).ToString("000000000000"))
                    '29	【J34後】「現時点額簿価　」項目
                    JISYFDW(96, OUTCNT) = If(CDbl(zJ更正前の会計年度任用職員制度施行前からの引当金取崩額) >= 0, "0" & Abs(Decimal.Parse(zJ更正前の会計年度任用職員制度施行前からの引当金取崩額)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJ更正前の会計年度任用職員制度施行前からの引当金取崩額)).ToString("000000000000"))
                    '30	【J34後】「ドルトレ帳簿価」項目
                    JISYFDW(97, OUTCNT) = If(CDbl(zJ更正前の再任用短時間勤務職員採用時からの引当金取崩額) >= 0, "0" & Abs(Decimal.Parse(zJ更正前の再任用短時間勤務職員採用時からの引当金取崩額)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJ更正前の再任用短時間勤務職員採用時からの引当金取崩額)).ToString("000000000000"))
                    '31	【J34後】「現時点額簿価　」項目
                    JISYFDW(98, OUTCNT) = If(CDbl(zJ更正前のそれ以外の条例職員引当金取崩額) >= 0, "0" & Abs(Decimal.Parse(zJ更正前のそれ以外の条例職員引当金取崩額)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJ更正前のそれ以外の条例職員引当金取崩額)).ToString("000000000000"))
                    '32	【J34後】「ドルトレ帳簿価」項目
                    JISYFDW(99, OUTCNT) = If(CDbl(zJ前年度末における元帳繰越額) >= 0, "0" & Abs(Decimal.Parse(zJ前年度末における元帳繰越額)).ToString("000000000000"), "-" & Abs(Decimal.Parse(zJ前年度末における元帳繰越額)).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as the inner exception for its stack trace.
            Throw New Exception("DJOY0801F06 " & ex.Message, ex)
        Finally
            ' Runs on both the success and the failure path, so whichever sub-query reader was
            ' opened last is closed too.
            If DR_J09 IsNot Nothing Then DR_J09.Dispose()
            ' The readers are disposed here.
            If DR IsNot Nothing Then
                DR.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped. A run with no matching rows also returns True
        ' and adds no columns.
        DJOY0801F06 = True

    End Function
End Class
