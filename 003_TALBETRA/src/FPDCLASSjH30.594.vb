' Builds fixed-width output records by reading DIV 17 rows of JISY08KF731 for a year range,
' prefecture and KBN, optionally narrowed to one insurer, then fetching for each row the DIV 18
' row of the same table with the same key and the matching JISY08KF732 row. Each base row becomes
' one column of the two-dimensional JISYFDW array at index OUTCNT. Both are declared outside this
' method, so rows accumulate across calls. Slots 0 to 6 hold header fields, 47 and 48 hold padded
' office numbers, and 77 to 102 hold signed 13-character amounts. All queries run through
' dbj.ExecuteSql2, and Refer2 supplies one lookup value.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.FileIO

Partial Public Class FPDCLASSjH30

#Region "⑲一般状況調査票JISY"


    ''' <summary>
    ''' Appends one JISYFDW record per matching DIV 17 row. Any failure is rethrown with the method
    ''' name prefixed, so a normal return always yields True, including when no row matches.
    ''' </summary>
    Public Function DJOY070311F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim res As Boolean

        ' Reader for the base DIV 17 rows; it stays open for the whole loop.
        Dim bcmd As System.Data.Odbc.OdbcDataReader = Nothing
        ' Reader reused for each per-row follow-up query; Finally disposes only the last one it
        ' holds.
        Dim bcmd2 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim w As String = ""
        Dim sql_A As String = ""

        w = "Select "
        w = w & " tb1.NENDO As tb1_NENDO"
        w = w & ", tb1.TCD As tb1_TCD"
        w = w & ", tb1.HCD As tb1_HCD"
        w = w & ", tb1.J0001 As tb1_J0001" '事業所番号
        w = w & ", tb1.J0011 As tb1_J0011" '給付費　合計　　　　　　　　　A0881
        w = w & ", tb1.J0012 As tb1_J0012" '給付費　特定入所者サービス費　再掲　A7181
        w = w & ", tb1.J0013 As tb1_J0013" '給付費　居宅介護サービス給付費　A1281
        w = w & ", tb1.J0014 As tb1_J0014" '給付費　介護予防サービス給付費　　A1381
        w = w & ", tb1.J0015 As tb1_J0015" '給付費　地域密着型介護サービス給付費　A1481
        w = w & ", tb1.J0016 As tb1_J0016" '給付費　地域密着型介護予防給付費　　　A1581
        w = w & ", tb1.J0017 As tb1_J0017" '給付費　現物給付（償還給付分）　　　　A1681
        w = w & ", tb1.J0018 As tb1_J0018" '給付費　審査支払手数料　　　　　　　　A1781
        w = w & ", tb1.J0019 As tb1_J0019" '給付費　国保連合会負担金　　　　　　　A1881
        w = w & ", tb1.NENDO  As tb1_NENDO "
        w = w & ", tb1.TCD  As tb1_TCD "
        w = w & ", tb1.HCD  As tb1_HCD "
        w = w & ", tb1.KBN  As tb1_KBN "
        w = w & ", tb1.KBN As tb1_KBN" '保険者区分
        w = w & " from JISY08KF731 As tb1 "
        ' A blank insurer number selects every insurer of the prefecture that exists in 保険者マスタ and
        ' has J_FPD = 1 in 報告マスタ, with HCD 901 through 914 excluded; otherwise the same filters
        ' also apply an HCD match.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '全体
            w = w & " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                " and   tb1.DIV=17" & " " &
                "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
                " and   tb1.KBN='" & gKBN & "'"
        Else
            '保険者指定
            w = w & " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                "  and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                "  and   tb1.DIV=17" & " " &
                "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
                " and   tb1.KBN='" & gKBN & "'"
        End If

        ' Reset here; it is set to True only after the Try block completes without an exception.
        res = False

        Try
            'テーブルから対象データを取り出し
            bcmd = dbj.ExecuteSql2(w)

            ' With no rows the loop is skipped, OUTCNT and JISYFDW stay unchanged, and the method
            ' still returns True.
            If bcmd.HasRows Then
                Do While bcmd.Read()
                    '付加情報の復元
                    Dim 年度2 As Date = CDate(bcmd.Item("tb1_NENDO"))

                    sql_A = ""
                    sql_A = sql_A & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    sql_A = sql_A & " FROM JISY08KF731 As t1"
                    ' Same NENDO, TCD, HCD and KBN as the current base row, so the follow-up row
                    ' describes the same insurer and year.
                    sql_A = sql_A & " WHERE  t1.NENDO='" & 年度2.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & bcmd.Item("tb1_TCD") & " AND t1.HCD=" & bcmd.Item("tb1_HCD") & " AND t1.KBN   = '" & bcmd.Item("tb1_KBN") & "'"
                    ' Evaluates to DIV 18: the companion row of the base DIV 17 row, whose values
                    ' fill slots 48 and 86 to 94.
                    sql_A = sql_A & " AND t1.DIV=1+17"
                    ' Disposes the reader from the previous query before reassigning it. Otherwise
                    ' each earlier reader would stay open, because Finally disposes only the one
                    ' still referenced.
                    If bcmd2 IsNot Nothing Then bcmd2.Dispose()
                    bcmd2 = dbj.ExecuteSql2(sql_A)
                    ' Eleven slots; indexes 0 to 9 map to J0001 and J0011 to J0019, and index 10
                    ' is never written.
                    Dim tbl1(10) As String
                    ' Presets these slots to "0", so a missing DIV 18 row or a NULL column in them
                    ' still formats as a zero amount below.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        tbl1(k) = "0"
                    Next

                    ' Only the first matching row is used; any further rows with the same key are
                    ' ignored.
                    If bcmd2.Read() Then
                        If IsDBNull(bcmd2.Item("t1_J0001")) = False Then tbl1(0) = CStr(bcmd2.Item("t1_J0001")) '事業所番号
                        If IsDBNull(bcmd2.Item("t1_J0011")) = False Then tbl1(1) = CStr(bcmd2.Item("t1_J0011")) '給付費　合計　　　　　　　　　A0881
                        If IsDBNull(bcmd2.Item("t1_J0012")) = False Then tbl1(2) = CStr(bcmd2.Item("t1_J0012")) '給付費　特定入所者サービス費　再掲　A7181
                        If IsDBNull(bcmd2.Item("t1_J0013")) = False Then tbl1(3) = CStr(bcmd2.Item("t1_J0013")) '給付費　居宅介護サービス給付費　A1281
                        If IsDBNull(bcmd2.Item("t1_J0014")) = False Then tbl1(4) = CStr(bcmd2.Item("t1_J0014")) '給付費　介護予防サービス給付費　　A1381
                        If IsDBNull(bcmd2.Item("t1_J0015")) = False Then tbl1(5) = CStr(bcmd2.Item("t1_J0015")) '給付費　地域密着型介護サービス給付費　A1481
                        If IsDBNull(bcmd2.Item("t1_J0016")) = False Then tbl1(6) = CStr(bcmd2.Item("t1_J0016")) '給付費　地域密着型介護予防給付費　　　A1581
                        If IsDBNull(bcmd2.Item("t1_J0017")) = False Then tbl1(7) = CStr(bcmd2.Item("t1_J0017")) '給付費　現物給付（償還給付分）　　　　A1681
                        If IsDBNull(bcmd2.Item("t1_J0018")) = False Then tbl1(8) = CStr(bcmd2.Item("t1_J0018")) '給付費　審査支払手数料　　　　　　　　A1781
                        If IsDBNull(bcmd2.Item("t1_J0019")) = False Then tbl1(9) = CStr(bcmd2.Item("t1_J0019")) '給付費　国保連合会負担金　　　　　　　A1881
                    End If
                    sql_A = ""
                    ' J2507 is not selected; the eight columns fill tbl2(0) to tbl2(7) in order,
                    ' and those slots go to JISYFDW 95 to 102.
                    sql_A = sql_A & "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    sql_A = sql_A & " FROM JISY08KF732 As t1"
                    sql_A = sql_A & " WHERE  t1.NENDO='" & 年度2.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & bcmd.Item("tb1_TCD") & " AND t1.HCD=" & bcmd.Item("tb1_HCD") & " AND t1.KBN   = '" & bcmd.Item("tb1_KBN") & "'"

                    If bcmd2 IsNot Nothing Then bcmd2.Dispose()
                    bcmd2 = dbj.ExecuteSql2(sql_A)
                    ' Nine slots, but only 0 to 7 are used, and all eight are preset to "0" by the
                    ' loop below.
                    Dim tbl2(8) As String
                    For k As Integer = 0 To 7
                        tbl2(k) = "0"
                    Next

                    ' As with the DIV 18 query, no JISYFDW 95 to 102 value is taken from a second
                    ' matching row.
                    If bcmd2.Read() Then
                        If IsDBNull(bcmd2.Item("t1_J2501")) = False Then tbl2(0) = CStr(bcmd2.Item("t1_J2501"))
                        If IsDBNull(bcmd2.Item("t1_J2502")) = False Then tbl2(1) = CStr(bcmd2.Item("t1_J2502"))
                        If IsDBNull(bcmd2.Item("t1_J2503")) = False Then tbl2(2) = CStr(bcmd2.Item("t1_J2503"))
                        If IsDBNull(bcmd2.Item("t1_J2504")) = False Then tbl2(3) = CStr(bcmd2.Item("t1_J2504"))
                        If IsDBNull(bcmd2.Item("t1_J2505")) = False Then tbl2(4) = CStr(bcmd2.Item("t1_J2505"))
                        If IsDBNull(bcmd2.Item("t1_J2506")) = False Then tbl2(5) = CStr(bcmd2.Item("t1_J2506"))
                        If IsDBNull(bcmd2.Item("t1_J2508")) = False Then tbl2(6) = CStr(bcmd2.Item("t1_J2508"))
                        If IsDBNull(bcmd2.Item("t1_J2509")) = False Then tbl2(7) = CStr(bcmd2.Item("t1_J2509"))

                    End If

                    Dim J0001 As String = tbl1(0)
                    Dim J0011 As String = tbl1(1)
                    Dim J0012 As String = tbl1(2)
                    Dim J0013 As String = tbl1(3)
                    Dim J0014 As String = tbl1(4)
                    Dim J0015 As String = tbl1(5)
                    Dim J0016 As String = tbl1(6)
                    Dim J0017 As String = tbl1(7)
                    Dim J0018 As String = tbl1(8)
                    Dim J0019 As String = tbl1(9)
                    Dim J2501 As String = tbl2(0)
                    Dim J2502 As String = tbl2(1)
                    Dim J2503 As String = tbl2(2)
                    Dim J2504 As String = tbl2(3)
                    Dim J2505 As String = tbl2(4)
                    Dim J2506 As String = tbl2(5)
                    Dim J2508 As String = tbl2(6)
                    Dim J2509 As String = tbl2(7)

                    ' Grows the record count first, so the new record occupies index OUTCNT. Index
                    ' 0 is never filled by this method.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, so records run along the
                    ' second index and the 201 field slots along the first.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of the base row, e.g. a NENDO of 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(bcmd.Item("tb1_NENDO")).ToString("yy") '年度   2   1 　元号年（西暦）の下2桁    年換算できないときは、スペースが立て詰めに記録される。(「07」)

                    ' Zero-padded codes: a TCD of 7 becomes "07", and an HCD of 12 becomes "012".
                    JISYFDW(1, OUTCNT) = Val(bcmd.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(bcmd.Item("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "04"
                    ' Creation date from the machine clock, e.g. "190415", not from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' One-digit DIV looked up in 保険者マスタ for this insurer. Val turns a non-numeric
                    ' result into 0, giving "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & bcmd.Item("tb1_HCD") & " and TCD=" & bcmd.Item("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Pads the DIV 17 office number with trailing spaces to 10 as measured by
                    ' LenB, e.g. a length of 7 gets 3 spaces; values of 10 or more pass through
                    ' unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(bcmd.Item("tb1_J0001")) < 10, bcmd.Item("tb1_J0001") & Space(10 - LenB(bcmd.Item("tb1_J0001"))), bcmd.Item("tb1_J0001"))
                    ' Each amount becomes a sign character ("0" when zero or positive, "-" when
                    ' negative) plus 12 zero-padded digits of the absolute value. For example,
                    ' 5000 gives "0000000005000" and -1234 gives "-000000001234". More than 12
                    ' digits widens the field instead of truncating it.
                    JISYFDW(77, OUTCNT) = If(bcmd.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(bcmd.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(bcmd.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(bcmd.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(bcmd.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(bcmd.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, e.g. 1.5 becomes 150000 and is
                    ' written as "0000000150000".
                    JISYFDW(83, OUTCNT) = If(bcmd.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(bcmd.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(bcmd.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bcmd.Item("tb1_J0019"))).ToString("000000000000"))

                    ' Same padding as slot 47, applied to the office number from the DIV 18 row.
                    JISYFDW(48, OUTCNT) = If(LenB(J0001) < 10, J0001 & Space(10 - LenB(J0001)), J0001)
                    ' These strings are compared with 0 through late binding, so they must hold
                    ' numeric text. The "0" presets make a missing row format as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(J0011 >= 0, "0" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J0012 >= 0, "0" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J0013 >= 0, "0" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J0014 >= 0, "0" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J0015 >= 0, "0" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J0016 >= 0, "0" & Math.Abs(Decimal.Parse(J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016)).ToString("000000000000"))
                    ' Same 100000 scaling as slot 83, here applied to the DIV 18 value.
                    JISYFDW(92, OUTCNT) = If(J0017 >= 0, "0" & Math.Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(J0018 >= 0, "0" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J0019 >= 0, "0" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"))
                    ' Slots 95 to 102 carry the JISY08KF732 values in column order, using the same
                    ' sign-plus-12-digit layout.
                    JISYFDW(95, OUTCNT) = If(J2501 >= 0, "0" & Math.Abs(Decimal.Parse(J2501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2501)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J2502 >= 0, "0" & Math.Abs(Decimal.Parse(J2502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2502)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J2503 >= 0, "0" & Math.Abs(Decimal.Parse(J2503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2503)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J2504 >= 0, "0" & Math.Abs(Decimal.Parse(J2504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2504)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J2505 >= 0, "0" & Math.Abs(Decimal.Parse(J2505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2505)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J2506 >= 0, "0" & Math.Abs(Decimal.Parse(J2506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2506)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(J2508 >= 0, "0" & Math.Abs(Decimal.Parse(J2508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2508)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J2509 >= 0, "0" & Math.Abs(Decimal.Parse(J2509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2509)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' Keeps the original exception as InnerException and prefixes the method name, so
            ' callers can see which extraction step failed.
            Throw New Exception("DJOY070311F04 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. It releases the last follow-up reader and the base
            ' reader, which the loop kept open throughout.
            If bcmd2 IsNot Nothing Then bcmd2.Dispose()
            If bcmd IsNot Nothing Then
                bcmd.Dispose()
            End If

        End Try

        ' Reached only when the Try block finished without throwing, since the Catch always
        ' rethrows.
        res = True

        Return res
    End Function

#End Region
End Class
