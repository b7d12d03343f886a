' Runs the monthly-report table-A consistency checks for one month and one prefecture, covering
' either a single insurer or every insurer whose master-table SEL is 1, and appends one result row
' per matching record to the shared two-dimensional array GETUERRW. A single query joins each
' record with its table-E counterpart, with that month's rows under HCD 999, 000 and 888, and with
' the same insurer's row one year earlier. Joined values that are NULL default to "0". Each check
' uses fixed columns: k (6 to 41) for its code, k+84 for the left value, k+168 for the right value
' and k+252 for the mark "○", "×" or "△". A blank code means the check does not apply to that
' record, and OUTCNT is only incremented, so rows from earlier calls stay in front.
Option Explicit On


Imports System.Web
Imports System.Web.UI
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Net.Mail

Partial Public Class ClsCheck

    '事業月報 チェック2
    Public Function GA0CHK6(g選択 As Integer) As Boolean

        ' Reader over the joined query result; both the normal path and the Finally block release
        ' it.
        Dim RSGA60 As OdbcDataReader = Nothing
        Dim strSql As String = ""      'SQL Select

        '年度
        strSql = "SELECT "
        ' Every column gets a table-prefixed alias because the same names come from several joined
        ' copies of GETUA0, and the loop reads them only by alias.
        strSql += " tb1.NENDO As tb1_NENDO"
        strSql += ", tb1.TUKI As tb1_TUKI"
        strSql += ", tb1.TCD As tb1_TCD"
        strSql += ", tb1.HCD As tb1_HCD"
        strSql += ", tb1.G0A058 As tb1_G0A058"
        strSql += ", tb1.G0A056 As tb1_G0A056"
        strSql += ", tb1.G0A057 As tb1_G0A057"
        strSql += ", tb1.G0A126 As tb1_G0A126"
        strSql += ", tb1.G0A120 As tb1_G0A120"
        strSql += ", tb1.G0A123 As tb1_G0A123"
        strSql += ", tb1.G0A020 As tb1_G0A020"
        strSql += ", tb1.G0A016 As tb1_G0A016"
        strSql += ", tb1.G0A121 As tb1_G0A121"
        strSql += ", tb1.G0A122 As tb1_G0A122"
        strSql += ", tb1.G0A036 As tb1_G0A036"
        strSql += ", tb1.G0A127 As tb1_G0A127"
        strSql += ", tb1.G0A128 As tb1_G0A128"
        strSql += ", tb1.G0A042 As tb1_G0A042"
        strSql += ", tb1.G0A037 As tb1_G0A037"
        strSql += ", tb1.G0A038 As tb1_G0A038"
        strSql += ", tb1.G0A039 As tb1_G0A039"
        strSql += ", tb1.G0A040 As tb1_G0A040"
        strSql += ", tb1.G0A041 As tb1_G0A041"
        strSql += ", tb1.G0A171 As tb1_G0A171"
        strSql += ", tb1.G0A048 As tb1_G0A048"
        strSql += ", tb1.G0A043 As tb1_G0A043"
        strSql += ", tb1.G0A044 As tb1_G0A044"
        strSql += ", tb1.G0A045 As tb1_G0A045"
        strSql += ", tb1.G0A046 As tb1_G0A046"
        strSql += ", tb1.G0A047 As tb1_G0A047"
        strSql += ", tb1.G0A153 As tb1_G0A153"
        strSql += ", tb1.G0A151 As tb1_G0A151"
        strSql += ", tb1.G0A152 As tb1_G0A152"
        strSql += ", tb1.G0A179 As tb1_G0A179"
        strSql += ", tb1.G0A180 As tb1_G0A180"
        strSql += ", tb1.G0A113 As tb1_G0A113"
        strSql += ", tb1.G0A008 As tb1_G0A008"
        strSql += ", tb1.G0A172 As tb1_G0A172"
        strSql += ", tb1.G0A174 As tb1_G0A174"
        strSql += ", tb1.G0A176 As tb1_G0A176"
        strSql += ", tb1.G0A178 As tb1_G0A178"
        ' Table-E values for the same month and insurer, compared with tb1 G0A020 and G0A123 in
        ' EGAC028 and EGAC029.
        strSql += ", tb2.G0E020 As tb2_G0E020"
        strSql += ", tb2.G0E165 As tb2_G0E165"
        ' G0A181 and G0A182 from the three fixed-HCD rows of the same month; these feed the
        ' cross-row checks EGAC056 to EGAC059.
        strSql += ", tb3.G0A181 As tb3_G0A181"
        strSql += ", tb3.G0A182 As tb3_G0A182"
        strSql += ", tb4.G0A181 As tb4_G0A181"
        strSql += ", tb4.G0A182 As tb4_G0A182"
        strSql += ", tb5.G0A181 As tb5_G0A181"
        strSql += ", tb5.G0A182 As tb5_G0A182"
        ' Prior-year values of the same insurer, used as denominators of the year-on-year ratio
        ' checks EGAC060 to EGAC065.
        strSql += ", tb6.G0A008 As tb6_G0A008"
        strSql += ", tb6.G0A016 As tb6_G0A016"
        strSql += ", tb6.G0A113 As tb6_G0A113"
        ' tb1 is the record being checked; every other table is joined to it and may be absent.
        strSql += " FROM GETUA0 As tb1 "
        strSql += " LEFT JOIN GETUE0 As tb2"
        ' LEFT JOIN keeps the tb1 row even when no table-E row exists; the missing columns arrive
        ' as NULL and are turned into "0" below.
        strSql += " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        strSql += " LEFT JOIN GETUA0 As tb3"
        ' tb3, tb4 and tb5 match on a fixed HCD rather than on tb1.HCD, so every tb1 row of the
        ' month sees the same three summary rows; HCD=000 compares as the number 0.
        strSql += " ON(tb3.NENDO=tb1.NENDO AND tb3.TUKI=tb1.TUKI AND tb3.TCD=tb1.TCD AND tb3.HCD=999)"
        strSql += " LEFT JOIN GETUA0 As tb4"
        strSql += " ON(tb4.NENDO=tb1.NENDO AND tb4.TUKI=tb1.TUKI AND tb4.TCD=tb1.TCD AND tb4.HCD=000)"
        strSql += " LEFT JOIN GETUA0 As tb5"
        strSql += " ON(tb5.NENDO=tb1.NENDO AND tb5.TUKI=tb1.TUKI AND tb5.TCD=tb1.TCD AND tb5.HCD=888)"
        strSql += " LEFT JOIN GETUA0 As tb6"
        ' The earlier row is found by shifting the month back one year with an interval literal,
        ' e.g. TUKI 2020/05/01 matches 2019/05/01; NENDO is not compared in this join.
        strSql += " ON(tb6.TUKI=(tb1.TUKI + INTERVAL '-1 years') AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        ' The month must equal gﾈﾝｹﾞﾂ, with single quotes doubled so the value stays one SQL
        ' string literal, and be no earlier than 2018/04/01. g選択 is written into the SQL as a
        ' literal so the database chooses the branch: 0 keeps only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps
        ' every insurer whose SEL in 保険者マスタ is 1, and any other value matches no row.
        strSql += " where tb1.TUKI >= '2018/04/01' AND tb1.TUKI='" & VB.Replace(gﾈﾝｹﾞﾂ, "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND (" & _
                    "(" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR " & _
                    "(" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)" & _
                    ") "

        ' Overwritten with True only at the end; a failure leaves by throwing instead of
        ' returning.
        GA0CHK6 = False

        Try

            ' The result of ExecuteSql2 is cast to OdbcDataReader; any other type raises an
            ' exception here, which the Catch wraps.
            RSGA60 = DirectCast(dbj.ExecuteSql2(strSql), OdbcDataReader)

            ' With no matching rows nothing is appended, OUTCNT stays unchanged and the method
            ' still returns True.
            If RSGA60.HasRows Then
                Do Until RSGA60.Read = False

                    Dim NENDO As Date = CDate(RSGA60("tb1_NENDO"))

                    ' Slots 0 to 10 receive the joined values as text. They start at "0" so that a
                    ' missing joined row counts as zero in the conversions below.
                    Dim GA0ARW(11) As String
                    For i As Integer = 0 To 11
                        GA0ARW(i) = "0"
                    Next i

                    If RSGA60.HasRows Then

                        ' Joined columns can be NULL because of the LEFT JOINs, so each one is
                        ' copied only when present.
                        If IsDBNull(RSGA60("tb2_G0E020")) = False Then
                            GA0ARW(0) = CStr(RSGA60("tb2_G0E020"))
                        End If

                        If IsDBNull(RSGA60("tb2_G0E165")) = False Then
                            GA0ARW(1) = CStr(RSGA60("tb2_G0E165"))
                        End If

                        ' Slots 2 to 7 hold G0A181 and G0A182 of the 999, 000 and 888 rows, in
                        ' that order.
                        If IsDBNull(RSGA60("tb3_G0A181")) = False Then
                            GA0ARW(2) = CStr(RSGA60("tb3_G0A181"))
                        End If
                        If IsDBNull(RSGA60("tb3_G0A182")) = False Then
                            GA0ARW(3) = CStr(RSGA60("tb3_G0A182"))
                        End If
                        If IsDBNull(RSGA60("tb4_G0A181")) = False Then
                            GA0ARW(4) = CStr(RSGA60("tb4_G0A181"))
                        End If
                        If IsDBNull(RSGA60("tb4_G0A182")) = False Then
                            GA0ARW(5) = CStr(RSGA60("tb4_G0A182"))
                        End If
                        If IsDBNull(RSGA60("tb5_G0A181")) = False Then
                            GA0ARW(6) = CStr(RSGA60("tb5_G0A181"))
                        End If
                        If IsDBNull(RSGA60("tb5_G0A182")) = False Then
                            GA0ARW(7) = CStr(RSGA60("tb5_G0A182"))
                        End If

                        ' Slots 8 to 10 hold the prior-year G0A008, G0A016 and G0A113.
                        If IsDBNull(RSGA60("tb6_G0A008")) = False Then
                            GA0ARW(8) = CStr(RSGA60("tb6_G0A008"))
                        End If
                        If IsDBNull(RSGA60("tb6_G0A016")) = False Then
                            GA0ARW(9) = CStr(RSGA60("tb6_G0A016"))
                        End If
                        If IsDBNull(RSGA60("tb6_G0A113")) = False Then
                            GA0ARW(10) = CStr(RSGA60("tb6_G0A113"))
                        End If

                    End If

                    Dim intNendo As Integer = CInt(Refer("運用環境", "SYSTEM", ""))

                    Dim G0E20, G0E165, G0A111, G0A112, G0A113, G0A114, G0A115, G0A116, G0A008, G0A016, G0A1132 As Decimal

                    ' Val reads the leading number of the text and gives 0 for text that does not
                    ' begin with one, so these conversions do not throw.
                    G0E20 = CDec(Val(GA0ARW(0)) + 0)
                    G0E165 = CDec(Val(GA0ARW(1)) + 0)

                    ' The fixed-HCD values are rounded to whole units through the "#,0" format and
                    ' parsed back, e.g. "1234.6" gives 1234.6, then "1,235", then 1235. The
                    ' EGAC056-059 equality checks therefore compare whole numbers; unlike Val,
                    ' CDbl throws on non-numeric text.
                    G0A111 = CDec((CDbl(GA0ARW(2)) + 0).ToString("#,0"))
                    G0A113 = CDec((CDbl(GA0ARW(4)) + 0).ToString("#,0"))
                    G0A115 = CDec((CDbl(GA0ARW(6)) + 0).ToString("#,0"))

                    G0A112 = CDec((CDbl(GA0ARW(3)) + 0).ToString("#,0"))
                    G0A114 = CDec((CDbl(GA0ARW(5)) + 0).ToString("#,0"))
                    G0A116 = CDec((CDbl(GA0ARW(7)) + 0).ToString("#,0"))

                    ' Prior-year denominators. They are zero when no row exists a year earlier,
                    ' which also turns the matching ratio checks off below.
                    G0A008 = CDec(Val(GA0ARW(8)) + 0)
                    G0A016 = CDec(Val(GA0ARW(9)) + 0)
                    G0A1132 = CDec(Val(GA0ARW(10)) + 0)

                    ' OUTCNT is shared with the rest of the class and is not reset here, so each
                    ' row lands after those stored by earlier calls.
                    OUTCNT += 1
                    ' ReDim Preserve can resize only the last dimension, so the first dimension
                    ' must stay 400 wherever GETUERRW is resized; the columns written here reach
                    ' 293.
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    '年度
                    GETUERRW(0, OUTCNT) = DateTime.Parse(CStr(RSGA60("tb1_NENDO"))).ToString("yyyy/MM/dd")
                    '処理年月
                    If IsDBNull(RSGA60("tb1_TUKI")) = False Then
                        ' Dates are re-parsed and stored as yyyy/MM/dd text; an absent month is
                        ' stored as an empty string.
                        GETUERRW(1, OUTCNT) = DateTime.Parse(CStr(RSGA60("tb1_TUKI"))).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    '都道府県番号
                    GETUERRW(2, OUTCNT) = CStr(RSGA60("tb1_TCD"))
                    '保険者番号
                    GETUERRW(3, OUTCNT) = CStr(RSGA60("tb1_HCD"))
                    'チェック項目数
                    GETUERRW(4, OUTCNT) = CStr(11)
                    'チェックリスト名
                    GETUERRW(5, OUTCNT) = "事業月報Ａ表"
                    'チェックコード
                    GETUERRW(6, OUTCNT) = "EGAC013"

                    ' 表番号
                    GETUERRW(90, OUTCNT) = Val(RSGA60("tb1_G0A058")).ToString("#,0")
                    ' The left value goes in column 90, the computed right value in 174 and the
                    ' mark in 258, offset from the code column 6 by 84, 168 and 252. tb1 values
                    ' are late-bound objects, so arithmetic and comparison run on their database
                    ' types.
                    GETUERRW(174, OUTCNT) = Val(RSGA60("tb1_G0A056") + RSGA60("tb1_G0A057")).ToString("#,0")
                    ' Equality checks mark "○" when both sides match and "×" otherwise, e.g.
                    ' G0A058 100 against G0A056 60 plus G0A057 40 gives 100 = 100, so "○".
                    GETUERRW(258, OUTCNT) = If(RSGA60("tb1_G0A058") = RSGA60("tb1_G0A056") + RSGA60("tb1_G0A057"), "○", "×")

                    ' EGAC025 requires G0A126 to equal G0A120 minus G0A123, e.g. 300 - 120 = 180.
                    GETUERRW(7, OUTCNT) = "EGAC025"
                    GETUERRW(91, OUTCNT) = Val(RSGA60("tb1_G0A126")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(RSGA60("tb1_G0A120") - RSGA60("tb1_G0A123")).ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(RSGA60("tb1_G0A126") = RSGA60("tb1_G0A120") - RSGA60("tb1_G0A123"), "○", "×")

                    ' For the HCD 999 row the code is left blank, so EGAC028 counts as not
                    ' applicable there; the value and mark columns are still filled.
                    GETUERRW(8, OUTCNT) = If(
                    RSGA60("tb1_HCD") <> 999,
                    "EGAC028",
                    "")
                    GETUERRW(92, OUTCNT) = Val(RSGA60("tb1_G0A020")).ToString("#,0")
                    ' G0E20 is the table-E value, or 0 when no table-E row joined, so a missing
                    ' counterpart shows as a mismatch unless G0A020 is also 0.
                    GETUERRW(176, OUTCNT) = Val(G0E20).ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(RSGA60("tb1_G0A020") = G0E20, "○", "×")

                    GETUERRW(9, OUTCNT) = If(
                    RSGA60("tb1_HCD") <> 999,
                    "EGAC029",
                    "")
                    GETUERRW(93, OUTCNT) = Val(RSGA60("tb1_G0A123")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(G0E165).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(RSGA60("tb1_G0A123") = G0E165, "○", "×")

                    GETUERRW(10, OUTCNT) = "EGAC032"
                    GETUERRW(94, OUTCNT) = Val(RSGA60("tb1_G0A016")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(RSGA60("tb1_G0A120")).ToString("#,0")
                    ' ">=" checks pass when the left value is at least the right one, e.g. G0A016
                    ' 500 against G0A120 480 gives "○"; 470 against 480 gives "×".
                    GETUERRW(262, OUTCNT) = If(RSGA60("tb1_G0A016") >= RSGA60("tb1_G0A120"), "○", "×")

                    GETUERRW(11, OUTCNT) = "EGAC033"
                    GETUERRW(95, OUTCNT) = Val(RSGA60("tb1_G0A016")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(RSGA60("tb1_G0A121")).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(RSGA60("tb1_G0A016") >= RSGA60("tb1_G0A121"), "○", "×")

                    GETUERRW(12, OUTCNT) = "EGAC034"
                    GETUERRW(96, OUTCNT) = Val(RSGA60("tb1_G0A016")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(RSGA60("tb1_G0A122")).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(RSGA60("tb1_G0A016") >= RSGA60("tb1_G0A122"), "○", "×")

                    ' EGAC035 applies outside HCD 300 to 888 inclusive; for HCD 300 through 888
                    ' the code is blank.
                    GETUERRW(13, OUTCNT) = If(
                        RSGA60("tb1_HCD") >= 300 And RSGA60("tb1_HCD") <= 888,
                        "",
                        "EGAC035")
                    GETUERRW(97, OUTCNT) = Val(RSGA60("tb1_G0A020")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(RSGA60("tb1_G0A123")).ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(RSGA60("tb1_G0A020") >= RSGA60("tb1_G0A123"), "○", "×")

                    GETUERRW(14, OUTCNT) = "EGAC038"
                    GETUERRW(98, OUTCNT) = Val(RSGA60("tb1_G0A036")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(RSGA60("tb1_G0A126")).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(RSGA60("tb1_G0A036") >= RSGA60("tb1_G0A126"), "○", "×")

                    GETUERRW(15, OUTCNT) = "EGAC039"
                    GETUERRW(99, OUTCNT) = Val(RSGA60("tb1_G0A036")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(RSGA60("tb1_G0A127")).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(RSGA60("tb1_G0A036") >= RSGA60("tb1_G0A127"), "○", "×")

                    GETUERRW(16, OUTCNT) = "EGAC040"
                    GETUERRW(100, OUTCNT) = Val(RSGA60("tb1_G0A036")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(RSGA60("tb1_G0A128")).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(RSGA60("tb1_G0A036") >= RSGA60("tb1_G0A128"), "○", "×")

                    GETUERRW(17, OUTCNT) = "EGAC041"
                    GETUERRW(101, OUTCNT) = Val(RSGA60("tb1_G0A036")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(RSGA60("tb1_G0A016") - RSGA60("tb1_G0A020")).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(RSGA60("tb1_G0A036") = RSGA60("tb1_G0A016") - RSGA60("tb1_G0A020"), "○", "×")

                    GETUERRW(18, OUTCNT) = "EGAC042"
                    GETUERRW(102, OUTCNT) = Val(RSGA60("tb1_G0A042")).ToString("#,0")
                    ' The total G0A042 must equal the sum of six detail columns, and the same sum
                    ' is shown as the right value.
                    GETUERRW(186, OUTCNT) = Val(RSGA60("tb1_G0A037") + RSGA60("tb1_G0A038") + RSGA60("tb1_G0A039") + RSGA60("tb1_G0A040") + RSGA60("tb1_G0A041") + RSGA60("tb1_G0A171")).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(RSGA60("tb1_G0A042") = RSGA60("tb1_G0A037") + RSGA60("tb1_G0A038") + RSGA60("tb1_G0A039") + RSGA60("tb1_G0A040") + RSGA60("tb1_G0A041") + RSGA60("tb1_G0A171"), "○", "×")

                    GETUERRW(19, OUTCNT) = "EGAC043"
                    GETUERRW(103, OUTCNT) = Val(RSGA60("tb1_G0A048")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(RSGA60("tb1_G0A043") + RSGA60("tb1_G0A044") + RSGA60("tb1_G0A045") + RSGA60("tb1_G0A046") + RSGA60("tb1_G0A047") + RSGA60("tb1_G0A153")).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(RSGA60("tb1_G0A048") = RSGA60("tb1_G0A043") + RSGA60("tb1_G0A044") + RSGA60("tb1_G0A045") + RSGA60("tb1_G0A046") + RSGA60("tb1_G0A047") + RSGA60("tb1_G0A153"), "○", "×")

                    GETUERRW(20, OUTCNT) = "EGAC044"
                    GETUERRW(104, OUTCNT) = Val(RSGA60("tb1_G0A127")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(RSGA60("tb1_G0A121")).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(RSGA60("tb1_G0A127") = RSGA60("tb1_G0A121"), "○", "×")

                    GETUERRW(21, OUTCNT) = "EGAC045"
                    GETUERRW(105, OUTCNT) = Val(RSGA60("tb1_G0A128")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(RSGA60("tb1_G0A122")).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(RSGA60("tb1_G0A128") = RSGA60("tb1_G0A122"), "○", "×")

                    GETUERRW(22, OUTCNT) = "EGAC046"
                    GETUERRW(106, OUTCNT) = Val(RSGA60("tb1_G0A151")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(RSGA60("tb1_G0A152")).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(RSGA60("tb1_G0A151") = RSGA60("tb1_G0A152"), "○", "×")

                    GETUERRW(23, OUTCNT) = "EGAC047"
                    GETUERRW(107, OUTCNT) = Val(RSGA60("tb1_G0A016")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(RSGA60("tb1_G0A151")).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(RSGA60("tb1_G0A016") >= RSGA60("tb1_G0A151"), "○", "×")

                    GETUERRW(24, OUTCNT) = "EGAC048"
                    GETUERRW(108, OUTCNT) = Val(RSGA60("tb1_G0A036")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = Val(RSGA60("tb1_G0A152")).ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(RSGA60("tb1_G0A036") >= RSGA60("tb1_G0A152"), "○", "×")

                    GETUERRW(25, OUTCNT) = "EGAC049"
                    GETUERRW(109, OUTCNT) = Val(RSGA60("tb1_G0A037")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = Val(RSGA60("tb1_G0A179")).ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(RSGA60("tb1_G0A037") >= RSGA60("tb1_G0A179"), "○", "×")

                    GETUERRW(26, OUTCNT) = "EGAC050"
                    GETUERRW(110, OUTCNT) = Val(RSGA60("tb1_G0A043")).ToString("#,0")
                    GETUERRW(194, OUTCNT) = Val(RSGA60("tb1_G0A180")).ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(RSGA60("tb1_G0A043") >= RSGA60("tb1_G0A180"), "○", "×")

                    GETUERRW(27, OUTCNT) = "EGAC051"
                    GETUERRW(111, OUTCNT) = Val(RSGA60("tb1_G0A016")).ToString("#,0")
                    GETUERRW(195, OUTCNT) = Val(RSGA60("tb1_G0A113")).ToString("#,0")
                    GETUERRW(279, OUTCNT) = If(RSGA60("tb1_G0A016") >= RSGA60("tb1_G0A113"), "○", "×")

                    GETUERRW(28, OUTCNT) = "EGAC052"
                    GETUERRW(112, OUTCNT) = Val(RSGA60("tb1_G0A008")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = Val(RSGA60("tb1_G0A172")).ToString("#,0")
                    GETUERRW(280, OUTCNT) = If(RSGA60("tb1_G0A008") >= RSGA60("tb1_G0A172"), "○", "×")

                    GETUERRW(29, OUTCNT) = "EGAC053"
                    GETUERRW(113, OUTCNT) = Val(RSGA60("tb1_G0A008")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(RSGA60("tb1_G0A174")).ToString("#,0")
                    GETUERRW(281, OUTCNT) = If(RSGA60("tb1_G0A008") >= RSGA60("tb1_G0A174"), "○", "×")

                    GETUERRW(30, OUTCNT) = "EGAC054"
                    GETUERRW(114, OUTCNT) = Val(RSGA60("tb1_G0A008")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(RSGA60("tb1_G0A176")).ToString("#,0")
                    GETUERRW(282, OUTCNT) = If(RSGA60("tb1_G0A008") >= RSGA60("tb1_G0A176"), "○", "×")

                    GETUERRW(31, OUTCNT) = "EGAC055"
                    GETUERRW(115, OUTCNT) = Val(RSGA60("tb1_G0A008")).ToString("#,0")
                    GETUERRW(199, OUTCNT) = Val(RSGA60("tb1_G0A178")).ToString("#,0")
                    GETUERRW(283, OUTCNT) = If(RSGA60("tb1_G0A008") >= RSGA60("tb1_G0A178"), "○", "×")

                    GETUERRW(32, OUTCNT) = If(
                        RSGA60("tb1_HCD") = 0 Or RSGA60("tb1_HCD") = 999,
                        "EGAC056",
                        "")
                    ' EGAC056 compares the rounded G0A181 of the 999 row with that of the 000 row
                    ' and applies only to the HCD 0 and 999 rows; every row of the month sees the
                    ' same pair.
                    GETUERRW(116, OUTCNT) = Val(G0A111).ToString("#,0")
                    GETUERRW(200, OUTCNT) = Val(G0A113).ToString("#,0")
                    ' Both sides are already whole Decimals, so amounts that differ only below one
                    ' unit count as equal.
                    GETUERRW(284, OUTCNT) = If(CDec(G0A111) = CDec(G0A113), "○", "×")

                    ' EGAC057 and EGAC059 compare the 888 row with the 000 row and apply only to
                    ' HCD 0 and 888.
                    GETUERRW(33, OUTCNT) = If(
                        RSGA60("tb1_HCD") = 0 Or RSGA60("tb1_HCD") = 888,
                        "EGAC057",
                        "")
                    GETUERRW(117, OUTCNT) = Val(G0A115).ToString("#,0")
                    GETUERRW(201, OUTCNT) = Val(G0A113).ToString("#,0")
                    GETUERRW(285, OUTCNT) = If(CDec(G0A115) = CDec(G0A113), "○", "×")

                    GETUERRW(34, OUTCNT) = If(
                        RSGA60("tb1_HCD") = 0 Or RSGA60("tb1_HCD") = 999,
                        "EGAC058",
                        "")
                    ' EGAC058 repeats EGAC056 for G0A182 (999 row against 000 row).
                    GETUERRW(118, OUTCNT) = Val(G0A112).ToString("#,0")
                    GETUERRW(202, OUTCNT) = Val(G0A114).ToString("#,0")
                    GETUERRW(286, OUTCNT) = If(CDec(G0A112) = CDec(G0A114), "○", "×")

                    GETUERRW(35, OUTCNT) = If(
                        RSGA60("tb1_HCD") = 0 Or RSGA60("tb1_HCD") = 888,
                        "EGAC059",
                        "")
                    GETUERRW(119, OUTCNT) = Val(G0A116).ToString("#,0")
                    GETUERRW(203, OUTCNT) = Val(G0A114).ToString("#,0")
                    GETUERRW(287, OUTCNT) = If(CDec(G0A116) = CDec(G0A114), "○", "×")

                    ' Ratio checks apply only from the 2019/04/01 month onward and only when the
                    ' prior-year value is non-zero, so no active check has a zero denominator.
                    GETUERRW(36, OUTCNT) = If(
                        RSGA60("tb1_TUKI") < "2019/04/01" Or G0A008 = 0,
                        "",
                        "EGAC060")
                    ' Upper limit in percent, shown as the left value. The right value is this
                    ' month's figure over the same month a year earlier, times 100, truncated
                    ' toward zero.
                    GETUERRW(120, OUTCNT) = "150"
                    ' e.g. G0A008 of 180 this month and 120 a year earlier gives 180 / 120 × 100 =
                    ' 150, shown as "150"; with a zero denominator the ratio is shown as 0.
                    GETUERRW(204, OUTCNT) = CStr(If(
                        G0A008 = 0,
                        0,
                        Math.Truncate(Decimal.Parse(CStr(Val(RSGA60("tb1_G0A008")) / G0A008 * 100))).ToString("#,0")))
                    ' "○" when the ratio is at most 150 percent, "△" rather than "×" otherwise,
                    ' e.g. 150 gives "○" and 151 gives "△".
                    GETUERRW(288, OUTCNT) = If(
                        150 >= If(
                        G0A008 = 0,
                        0,
                        Math.Truncate(Decimal.Parse(CStr(Val(RSGA60("tb1_G0A008")) / G0A008 * 100))).ToString("#,0")),
                        "○",
                        "△")

                    ' Lower-limit counterpart on the same ratio: "○" when it is at least 50
                    ' percent, e.g. 60 / 120 × 100 = 50 gives "○", while 59 / 120 × 100 truncates
                    ' to 49 and gives "△".
                    GETUERRW(37, OUTCNT) = If(
                        RSGA60("tb1_TUKI") < "2019/04/01" Or G0A008 = 0,
                        "",
                        "EGAC061")
                    GETUERRW(121, OUTCNT) = "50"
                    GETUERRW(205, OUTCNT) = CStr(If(
                        G0A008 = 0,
                        0,
                        Math.Truncate(Decimal.Parse(CStr(Val(RSGA60("tb1_G0A008")) / G0A008 * 100))).ToString("#,0")))
                    GETUERRW(289, OUTCNT) = If(
                        50 <= If(
                        G0A008 = 0,
                        0,
                        Math.Truncate(Decimal.Parse(CStr(Val(RSGA60("tb1_G0A008")) / G0A008 * 100))).ToString("#,0")),
                        "○",
                        "△")

                    ' The same pair of limits, 150 and 50, applied to G0A016 against its
                    ' prior-year value.
                    GETUERRW(38, OUTCNT) = If(
                        RSGA60("tb1_TUKI") < "2019/04/01" Or G0A016 = 0,
                        "",
                        "EGAC062")
                    GETUERRW(122, OUTCNT) = "150"
                    GETUERRW(206, OUTCNT) = CStr(If(
                        G0A016 = 0,
                        0,
                        Math.Truncate(Decimal.Parse(CStr(Val(RSGA60("tb1_G0A016")) / G0A016 * 100))).ToString("#,0")))
                    GETUERRW(290, OUTCNT) = If(
                        150 >= If(
                        G0A016 = 0,
                        0,
                        Math.Truncate(Decimal.Parse(CStr(Val(RSGA60("tb1_G0A016")) / G0A016 * 100))).ToString("#,0")),
                        "○",
                        "△")

                    GETUERRW(39, OUTCNT) = If(
                        RSGA60("tb1_TUKI") < "2019/04/01" Or G0A016 = 0,
                        "",
                        "EGAC063")
                    GETUERRW(123, OUTCNT) = "50"
                    GETUERRW(207, OUTCNT) = CStr(If(
                        G0A016 = 0,
                        0,
                        Math.Truncate(Decimal.Parse(CStr(Val(RSGA60("tb1_G0A016")) / G0A016 * 100))).ToString("#,0")))
                    GETUERRW(291, OUTCNT) = If(
                        50 <= If(
                        G0A016 = 0,
                        0,
                        Math.Truncate(Val(Decimal.Parse(CStr(RSGA60("tb1_G0A016"))) / G0A016 * 100)).ToString("#,0")),
                        "○",
                        "△")

                    ' G0A113 is divided by G0A1132, the prior-year G0A113 from tb6, with the same
                    ' 150 and 50 limits.
                    GETUERRW(40, OUTCNT) = If(
                        RSGA60("tb1_TUKI") < "2019/04/01" Or G0A1132 = 0,
                        "",
                        "EGAC064")
                    GETUERRW(124, OUTCNT) = "150"
                    GETUERRW(208, OUTCNT) = CStr(If(
                        G0A1132 = 0,
                        0,
                        Math.Truncate(Decimal.Parse(CStr(Val(RSGA60("tb1_G0A113")) / G0A1132 * 100))).ToString("#,0")))
                    GETUERRW(292, OUTCNT) = If(
                        150 >= If(
                        G0A1132 = 0,
                        0,
                        Math.Truncate(Decimal.Parse(CStr(Val(RSGA60("tb1_G0A113")) / G0A1132 * 100))).ToString("#,0")),
                        "○",
                        "△")

                    GETUERRW(41, OUTCNT) = If(
                        RSGA60("tb1_TUKI") < "2019/04/01" Or G0A1132 = 0,
                        "",
                        "EGAC065")
                    GETUERRW(125, OUTCNT) = "50"
                    GETUERRW(209, OUTCNT) = CStr(If(
                        G0A1132 = 0,
                        0,
                        Math.Truncate(Decimal.Parse(CStr(Val(RSGA60("tb1_G0A113")) / G0A1132 * 100))).ToString("#,0")))
                    GETUERRW(293, OUTCNT) = If(
                        50 <= If(
                        G0A1132 = 0,
                        0,
                        Math.Truncate(Decimal.Parse(CStr(Val(RSGA60("tb1_G0A113")) / G0A1132 * 100))).ToString("#,0")),
                        "○",
                        "△")
                Loop
            End If

            ' Set to Nothing after disposing so the Finally block skips a second Dispose.
            RSGA60.Dispose()
            RSGA60 = Nothing

        Catch ex As Exception
            ' Any failure, including a conversion error on one row, ends the whole call. The
            ' method name is added to the message and the original exception is kept as the inner
            ' one; rows appended before the failure remain in GETUERRW.
            Throw New Exception("GA0CHK6 " & ex.Message, ex)
        Finally
            If RSGA60 IsNot Nothing Then
                RSGA60.Dispose()
            End If
        End Try

        ' Reached only after every row has been processed.
        GA0CHK6 = True

    End Function


End Class
