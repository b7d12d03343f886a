' Builds fixed-width output records for report number "04" from the JISY08F31C and JISY08F32C
' tables, one record per DIV=17 row selected for a year range and prefecture, optionally narrowed
' to one insurer. For each such row the method reads the DIV=18 row of JISY08F31C and the
' JISY08F32C row with the same NENDO, TCD and HCD, and uses "0" for absent amounts. It then
' appends one column to the two-dimensional JISYFDW array, advancing the OUTCNT counter. That
' column holds identifier fields, padded text fields and signed 13-character numeric fields taken
' from all three sources. The outer reader stays open while the detail readers are opened and
' disposed one after another, and both are disposed in Finally; any failure is rethrown with the
' method name prefixed.
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.Mail

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Start and end years are quoted into a BETWEEN on NENDO, while the prefecture and insurer
    ''' numbers go through Val, so non-numeric text becomes 0; an empty insurer number drops the HCD
    ''' filter and covers every qualifying insurer of the prefecture.
    ''' </summary>
    Public Function DJOY07033F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim objReader1 As OdbcDataReader = Nothing
        Dim objReader2 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL02 As String = ""

        ' The select list carries the DIV=17 row's own values; fields 47 and 77 to 85 are filled
        ' directly from this reader.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"                         '年度
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"                            '都道府県番号
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"                            '保健者番号
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"                        '【3-3】大腿骨部(ｲ) <被保護者>人数
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"                        '【3-3】大腿骨部(ｲ) <被保護者>延べ人数
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"                        '【3-3】大腿骨部(ｲ) <被保護者>費用額
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"                        '【3-3】大腿骨部(ｲ) <後期被保護者>人数
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"                        '【3-3】大腿骨部(ｲ) <後期被保護者>延べ人数
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"                        '【3-3】大腿骨部(ｲ) <後期被保護者>費用額
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"                        '【3-3】大腿骨部(ｲ) <所得区分割合>
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"                        '【3-3】大腿骨部(ｲ)　国県負担額
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"                        '【3-3】大腿骨部(ｲ)　保険者負担額
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"                        '【3-3】大腿骨部(ｲ)　一部負担金額

        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "

        strSQL = strSQL & " from JISY08F31C As tb1 "
        ' Both branches share the rest of the filter: only DIV=17 rows, only insurers present in
        ' 保険者マスタ under the same TCD, only those whose 報告マスタ J_FPD is 1, and never HCD values '901'
        ' to '914'. Quotes in the year strings are doubled so they stay inside the SQL literals.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & " and " & "  tb1.DIV=17" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =" & " tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD" & "   and " & "  HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Adds a numeric match on HCD, so an insurer number of "012" or "12" selects the same
            ' insurer.
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & "  and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & "  and " & "  tb1.DIV=17" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =" & " tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD" & "   and " & "  HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Overwritten with True once the Try block ends; because the Catch always rethrows, a
        ' caller gets either True or an exception, never False.
        DJOY07033F04 = False
        Try
            objReader1 = dbj.ExecuteSql2(strSQL)

            ' With no matching rows nothing is appended to JISYFDW and the method still returns
            ' True.
            If objReader1.HasRows = True Then
                Do Until objReader1.Read() = False
                    ' NENDO is read as a Date so the detail queries can rebuild it as a yyyy/MM/dd
                    ' literal; the "/" in that format is replaced by the current culture's date
                    ' separator.
                    Dim DBSDATE As Date = objReader1("tb1_NENDO")
                    strSQL02 = ""
                    strSQL02 = strSQL02 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"

                    strSQL02 = strSQL02 & " FROM JISY08F31C As t1"
                    ' TCD and HCD are taken straight from the outer row and inserted unquoted.
                    strSQL02 = strSQL02 & " WHERE  t1.NENDO='" & DBSDATE.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & objReader1("tb1_TCD") & " AND t1.HCD=" & objReader1("tb1_HCD")
                    ' DIV 18 (written as 1+17) selects the companion row of the same year,
                    ' prefecture and insurer; its values fill fields 48 and 86 to 94.
                    strSQL02 = strSQL02 & " AND t1.DIV=1+17"

                    ' Disposes the reader from the previous query, or from the previous outer row,
                    ' before reusing the variable, so at most one detail reader is open next to
                    ' objReader1.
                    If objReader2 IsNot Nothing Then objReader2.Dispose()
                    objReader2 = dbj.ExecuteSql2(strSQL02)        '明細検索SQLの発行

                    Dim JIS0011() As String '帳票用ワーク
                    ' Amount elements not set below stay "0" and are written as zero.
                    ReDim JIS0011(10)       '帳票用ワーク初期化
                    ' Indices 1 to 6, 8 and 9 are pre-set to "0" so a missing DIV=18 row or a NULL
                    ' column still formats as zero; index 0 is later padded as text rather than
                    ' formatted as a number.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        JIS0011(k) = "0"
                    Next

                    ' Only the first detail row is used; any further rows with the same keys are
                    ' ignored.
                    If objReader2.HasRows = True AndAlso objReader2.Read() Then
                        'データコピー
                        If Not IsDBNull(objReader2("t1_J0001")) Then JIS0011(0) = objReader2("t1_J0001")    '【3-3】大腿骨部(ｲ) <被保護者>人数
                        If Not IsDBNull(objReader2("t1_J0011")) Then JIS0011(1) = objReader2("t1_J0011")    '【3-3】大腿骨部(ｲ) <被保護者>延べ人数
                        If Not IsDBNull(objReader2("t1_J0012")) Then JIS0011(2) = objReader2("t1_J0012")    '【3-3】大腿骨部(ｲ) <被保護者>費用額
                        If Not IsDBNull(objReader2("t1_J0013")) Then JIS0011(3) = objReader2("t1_J0013")    '【3-3】大腿骨部(ｲ) <後期被保護者>人数
                        If Not IsDBNull(objReader2("t1_J0014")) Then JIS0011(4) = objReader2("t1_J0014")    '【3-3】大腿骨部(ｲ) <後期被保護者>延べ人数
                        If Not IsDBNull(objReader2("t1_J0015")) Then JIS0011(5) = objReader2("t1_J0015")    '【3-3】大腿骨部(ｲ) <後期被保護者>費用額
                        If Not IsDBNull(objReader2("t1_J0016")) Then JIS0011(6) = objReader2("t1_J0016")    '【3-3】大腿骨部(ｲ) <所得区分割合>
                        If Not IsDBNull(objReader2("t1_J0017")) Then JIS0011(7) = objReader2("t1_J0017")    '【3-3】大腿骨部(ｲ)　国県負担額
                        If Not IsDBNull(objReader2("t1_J0018")) Then JIS0011(8) = objReader2("t1_J0018")    '【3-3】大腿骨部(ｲ)　保険者負担額
                        If Not IsDBNull(objReader2("t1_J0019")) Then JIS0011(9) = objReader2("t1_J0019")    '【3-3】大腿骨部(ｲ)　一部負担金額
                    End If

                    strSQL02 = ""
                    strSQL02 = strSQL02 & "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"

                    ' JISY08F32C is matched on NENDO, TCD and HCD only, with no DIV condition; its
                    ' values fill fields 95 to 102.
                    strSQL02 = strSQL02 & " FROM JISY08F32C As t1"
                    strSQL02 = strSQL02 & " WHERE  t1.NENDO='" & DBSDATE.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & objReader1("tb1_TCD") & " AND t1.HCD=" & objReader1("tb1_HCD")

                    If objReader2 IsNot Nothing Then objReader2.Dispose()
                    objReader2 = dbj.ExecuteSql2(strSQL02)        '明細検索SQLの発行

                    Dim JIS0012() As String '帳票用ワーク
                    ' All eight used slots (0 to 7) start as "0", so a missing row or a NULL
                    ' column is written as zero; index 8 is never read.
                    ReDim JIS0012(8)       '帳票用ワーク初期化
                    For k As Integer = 0 To 7
                        JIS0012(k) = "0"
                    Next

                    If objReader2.HasRows = True AndAlso objReader2.Read() Then
                        'データコピー
                        If Not IsDBNull(objReader2("t1_J2501")) Then JIS0012(0) = objReader2("t1_J2501")    '【28】 (ｲ) <被保護者>人数
                        If Not IsDBNull(objReader2("t1_J2502")) Then JIS0012(1) = objReader2("t1_J2502")    '【28】 (ｲ) <被保護者>延べ人数
                        If Not IsDBNull(objReader2("t1_J2503")) Then JIS0012(2) = objReader2("t1_J2503")    '【28】 (ｲ) <被保護者>費用額
                        If Not IsDBNull(objReader2("t1_J2504")) Then JIS0012(3) = objReader2("t1_J2504")    '【28】 (ｲ) <後期高齢者>人数
                        If Not IsDBNull(objReader2("t1_J2505")) Then JIS0012(4) = objReader2("t1_J2505")    '【28】 (ｲ) <後期高齢者>延べ人数
                        If Not IsDBNull(objReader2("t1_J2506")) Then JIS0012(5) = objReader2("t1_J2506")    '【28】 (ｲ) <後期高齢者>費用額
                        If Not IsDBNull(objReader2("t1_J2508")) Then JIS0012(6) = objReader2("t1_J2508")    '【28】 (ｲ)　総額
                        If Not IsDBNull(objReader2("t1_J2509")) Then JIS0012(7) = objReader2("t1_J2509")    '【28】 (ｲ)　県支給額
                    End If

                    Dim strJD11 As String = JIS0011(0)     '【3-3】大腿骨部(ｲ) <被保護者>人数
                    Dim strJE11 As String = JIS0011(1)     '【3-3】大腿骨部(ｲ) <被保護者>延べ人数
                    Dim strJF11 As String = JIS0011(2)     '【3-3】大腿骨部(ｲ) <被保護者>費用額
                    Dim strJG11 As String = JIS0011(3)     '【3-3】大腿骨部(ｲ) <後期被保護者>人数
                    Dim strJH11 As String = JIS0011(4)     '【3-3】大腿骨部(ｲ) <後期被保護者>延べ人数
                    Dim strJI11 As String = JIS0011(5)     '【3-3】大腿骨部(ｲ) <後期被保護者>費用額
                    Dim strJJ11 As String = JIS0011(6)     '【3-3】大腿骨部(ｲ) <所得区分割合>
                    Dim strJK11 As String = JIS0011(7)     '【3-3】大腿骨部(ｲ)　国県負担額
                    Dim strJL11 As String = JIS0011(8)     '【3-3】大腿骨部(ｲ)　保険者負担額
                    Dim strJM11 As String = JIS0011(9)     '【3-3】大腿骨部(ｲ)　一部負担金額

                    Dim strJE28 As String = JIS0012(0)     '【28】 (ｲ) <被保護者>人数
                    Dim strJF28 As String = JIS0012(1)     '【28】 (ｲ) <被保護者>延べ人数
                    Dim strJG28 As String = JIS0012(2)     '【28】 (ｲ) <被保護者>費用額
                    Dim strJH28 As String = JIS0012(3)     '【28】 (ｲ) <後期高齢者>人数
                    Dim strJI28 As String = JIS0012(4)     '【28】 (ｲ) <後期高齢者>延べ人数
                    Dim strJJ28 As String = JIS0012(5)     '【28】 (ｲ) <後期高齢者>費用額
                    Dim strJL28 As String = JIS0012(6)     '【28】 (ｲ)　総額
                    Dim strJM28 As String = JIS0012(7)     '【28】 (ｲ)　県支給額

                    ' OUTCNT and JISYFDW are declared outside this method, so each outer row adds
                    ' one column after whatever they already hold, at OUTCNT's previous value plus
                    ' one.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can change only the last dimension, so the first bound must
                    ' stay 200 wherever JISYFDW is dimensioned; fields 7 to 46, 49 to 76 and 103
                    ' to 200 are not written here.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO, e.g. 2019/04/01 gives "19"; the next two lines
                    ' zero-pad TCD and HCD, e.g. TCD 1 gives "01" and HCD 23 gives "023".
                    JISYFDW(0, OUTCNT) = Date.Parse(objReader1("tb1_NENDO")).ToString("yy")                   'データ識別-年度
                    JISYFDW(1, OUTCNT) = Val(objReader1("tb1_TCD")).ToString("00")                        'データ識別-都道府県番号
                    JISYFDW(2, OUTCNT) = Val(objReader1("tb1_HCD")).ToString("000")                       'データ識別-保険者番号
                    JISYFDW(3, OUTCNT) = "04"                                'データ識別-帳票番号
                    ' The creation date is today's date, so runs on different days produce
                    ' different records from the same data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")          'データ識別-作成年月日
                    ' The insurer's DIV from 保険者マスタ passes through Val, so an empty or non-numeric
                    ' result is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objReader1("tb1_HCD") & " and TCD=" & objReader1("tb1_TCD"))).ToString("0") '保険者区分
                    ' 84 spaces fill the prefecture field.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                     '調製集計都道府県
                    ' Right-pads the value with spaces to a width of 10 as counted by LenB: a LenB
                    ' of 4 gets six spaces, and a value of 10 or more is kept whole.
                    JISYFDW(47, OUTCNT) = If(LenB(objReader1("tb1_J0001")) < 10, objReader1("tb1_J0001") & New String(" ", 10 - LenB(objReader1("tb1_J0001"))), objReader1("tb1_J0001"))    '【3-3】大腿骨部(ｲ) <被保護者>人数.
                    ' Each numeric field is a sign character ("0" for zero or positive, "-" for
                    ' negative) followed by the absolute value in 12 digits: -35 becomes
                    ' "-000000000035" and 1200 becomes "0000000001200".
                    JISYFDW(77, OUTCNT) = If(objReader1("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader1("tb1_J0011"))).ToString("000000000000")    '【3-3】大腿骨部(ｲ) <被保護者>延べ人数
                    JISYFDW(78, OUTCNT) = If(objReader1("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader1("tb1_J0012"))).ToString("000000000000")    '【3-3】大腿骨部(ｲ) <被保護者>費用額
                    JISYFDW(79, OUTCNT) = If(objReader1("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader1("tb1_J0013"))).ToString("000000000000")    '【3-3】大腿骨部(ｲ) <後期被保護者>人数
                    JISYFDW(80, OUTCNT) = If(objReader1("tb1_J0014") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader1("tb1_J0014"))).ToString("000000000000")    '【3-3】大腿骨部(ｲ) <後期被保護者>延べ人数
                    JISYFDW(81, OUTCNT) = If(objReader1("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader1("tb1_J0015"))).ToString("000000000000")    '【3-3】大腿骨部(ｲ) <後期被保護者>費用額
                    JISYFDW(82, OUTCNT) = If(objReader1("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader1("tb1_J0016"))).ToString("000000000000")    '【3-3】大腿骨部(ｲ) <所得区分割合>
                    ' J0017 is scaled by 100000 before formatting, so 0.125 is written as
                    ' "0000000012500"; any fraction left after scaling is rounded by the format.
                    JISYFDW(83, OUTCNT) = If(objReader1("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader1("tb1_J0017") * 100000)).ToString("000000000000")    '【3-3】大腿骨部(ｲ)　国県負担額
                    JISYFDW(84, OUTCNT) = If(objReader1("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader1("tb1_J0018"))).ToString("000000000000")    '【3-3】大腿骨部(ｲ)　保険者負担額
                    JISYFDW(85, OUTCNT) = If(objReader1("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(objReader1("tb1_J0019"))).ToString("000000000000")    '【3-3】大腿骨部(ｲ)　一部負担金額

                    ' The DIV=18 person count is padded the same way as field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(strJD11) < 10, strJD11 + New String(" ", 10 - LenB(strJD11)), strJD11)                    '【3-3】大腿骨部(ｲ) <被保護者>人数
                    JISYFDW(86, OUTCNT) = If(strJE11 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJE11)).ToString("000000000000")            '【3-3】大腿骨部(ｲ) <被保護者>延べ人数
                    JISYFDW(87, OUTCNT) = If(strJF11 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJF11)).ToString("000000000000")            '【3-3】大腿骨部(ｲ) <被保護者>費用額
                    JISYFDW(88, OUTCNT) = If(strJG11 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJG11)).ToString("000000000000")            '【3-3】大腿骨部(ｲ) <後期被保護者>人数
                    JISYFDW(89, OUTCNT) = If(strJH11 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJH11)).ToString("000000000000")            '【3-3】大腿骨部(ｲ) <後期被保護者>延べ人数
                    JISYFDW(90, OUTCNT) = If(strJI11 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJI11)).ToString("000000000000")            '【3-3】大腿骨部(ｲ) <後期被保護者>費用額
                    JISYFDW(91, OUTCNT) = If(strJJ11 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJJ11)).ToString("000000000000")            '【3-3】大腿骨部(ｲ) <所得区分割合>
                    ' Same 100000 scaling as field 83, applied to the DIV=18 value.
                    JISYFDW(92, OUTCNT) = If(strJK11 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJK11 * 100000)).ToString("000000000000")    '【3-3】大腿骨部(ｲ)　国県負担額

                    JISYFDW(93, OUTCNT) = If(strJL11 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJL11)).ToString("000000000000")            '【3-3】大腿骨部(ｲ)　保険者負担額
                    JISYFDW(94, OUTCNT) = If(strJM11 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJM11)).ToString("000000000000")            '【3-3】大腿骨部(ｲ)　一部負担金額
                    ' The eight JISY08F32C values fill fields 95 to 102 in the order they were
                    ' selected.
                    JISYFDW(95, OUTCNT) = If(strJE28 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJE28)).ToString("000000000000")            '【28】 (ｲ) <被保護者>人数
                    JISYFDW(96, OUTCNT) = If(strJF28 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJF28)).ToString("000000000000")            '【28】 (ｲ) <被保護者>延べ人数
                    JISYFDW(97, OUTCNT) = If(strJG28 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJG28)).ToString("000000000000")            '【28】 (ｲ) <被保護者>費用額
                    JISYFDW(98, OUTCNT) = If(strJH28 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJH28)).ToString("000000000000")            '【28】 (ｲ) <後期高齢者>人数
                    JISYFDW(99, OUTCNT) = If(strJI28 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJI28)).ToString("000000000000")            '【28】 (ｲ) <後期高齢者>延べ人数
                    JISYFDW(100, OUTCNT) = If(strJJ28 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJJ28)).ToString("000000000000")    '【28】 (ｲ) <後期高齢者>費用額

                    JISYFDW(101, OUTCNT) = If(strJL28 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJL28)).ToString("000000000000")            '【28】 (ｲ)　総額
                    JISYFDW(102, OUTCNT) = If(strJM28 >= 0, "0", "-") & Math.Abs(Decimal.Parse(strJM28)).ToString("000000000000")            '【28】 (ｲ)　県支給額

                Loop
            End If

        Catch ex As System.Exception
            ' Prefixes the method name to the message and keeps the original as the inner
            ' exception; any JISYFDW columns and OUTCNT increments made before the failure remain.
            Throw New System.Exception("DJOY07033F04 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure; the detail reader is disposed before the outer
            ' reader.
            If objReader2 IsNot Nothing Then objReader2.Dispose()
            'データリーダーのクローズ
            If Not objReader1 Is Nothing Then
                objReader1.Dispose()
            End If
        End Try

        ' Reached only when the Try block completed without an exception.
        DJOY07033F04 = True
    End Function

End Class
