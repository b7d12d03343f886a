' Runs a set of consistency checks on one month's GETUA0 rows and writes the results into the
' shared GETUERRW table. The query picks the month in gﾈﾝｹﾞﾂ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, for
' either one HCD or every HCD selected in 保険者マスタ. Each row is self-joined to its sibling rows (HCD
' 999, 000, 888) and to the same HCD a year earlier. For every row read, OUTCNT is raised by one
' and a new column of GETUERRW gets the key fields, check codes, compared values and pass marks.
' Both OUTCNT and GETUERRW are class state that keeps growing across calls, so the caller decides
' when to reset them.
Option Strict Off
Imports System.Web.Optimization
Imports System.ComponentModel.DataAnnotations
Imports System.Data.SqlClient
Imports System.Web
Partial Public Class ClsCheck
    Public Function GA0CHK7(ByVal g選択 As Integer) As Boolean

        ' Declared outside the Try so that the Finally block can still dispose the reader when an
        ' exception is thrown partway through reading.
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlStmt As String = ""

        '        GETUERRW() => 訂正する値を設定
        '        GETUERRW(0, i) = 年度
        '        GETUERRW(1, i) = 月
        '        GETUERRW(2, i) = 取引先コード
        '        GETUERRW(3, i) = 保健者コード
        '        GETUERRW(4, i) = 表番号
        '        GETUERRW(90 + k, i) = 訂正する値
        '        　　訂正する場所を指定する値k=0～99まで
        ' OUTCNT = 訂正する場所数

        sqlStmt = "SELECT "
        ' Every column gets a table-prefixed alias because GETUA0 is joined to itself, and names
        ' such as G0A181 would otherwise clash.
        sqlStmt += " tb1.NENDO As tb1_NENDO"
        sqlStmt += ", tb1.TUKI As tb1_TUKI"
        sqlStmt += ", tb1.TCD As tb1_TCD"
        sqlStmt += ", tb1.HCD As tb1_HCD"
        sqlStmt += ", tb1.G0A058 As tb1_G0A058"
        sqlStmt += ", tb1.G0A056 As tb1_G0A056"
        sqlStmt += ", tb1.G0A057 As tb1_G0A057"
        sqlStmt += ", tb1.G0A120 As tb1_G0A120"
        sqlStmt += ", tb1.G0A016 As tb1_G0A016"
        sqlStmt += ", tb1.G0A121 As tb1_G0A121"
        sqlStmt += ", tb1.G0A122 As tb1_G0A122"
        sqlStmt += ", tb1.G0A042 As tb1_G0A042"
        sqlStmt += ", tb1.G0A037 As tb1_G0A037"
        sqlStmt += ", tb1.G0A038 As tb1_G0A038"
        sqlStmt += ", tb1.G0A039 As tb1_G0A039"
        sqlStmt += ", tb1.G0A040 As tb1_G0A040"
        sqlStmt += ", tb1.G0A041 As tb1_G0A041"
        sqlStmt += ", tb1.G0A171 As tb1_G0A171"
        sqlStmt += ", tb1.G0A048 As tb1_G0A048"
        sqlStmt += ", tb1.G0A043 As tb1_G0A043"
        sqlStmt += ", tb1.G0A044 As tb1_G0A044"
        sqlStmt += ", tb1.G0A045 As tb1_G0A045"
        sqlStmt += ", tb1.G0A046 As tb1_G0A046"
        sqlStmt += ", tb1.G0A047 As tb1_G0A047"
        sqlStmt += ", tb1.G0A153 As tb1_G0A153"
        sqlStmt += ", tb1.G0A151 As tb1_G0A151"
        sqlStmt += ", tb1.G0A179 As tb1_G0A179"
        sqlStmt += ", tb1.G0A180 As tb1_G0A180"
        sqlStmt += ", tb1.G0A113 As tb1_G0A113"
        sqlStmt += ", tb1.G0A008 As tb1_G0A008"
        sqlStmt += ", tb1.G0A172 As tb1_G0A172"
        sqlStmt += ", tb1.G0A174 As tb1_G0A174"
        sqlStmt += ", tb1.G0A176 As tb1_G0A176"
        sqlStmt += ", tb1.G0A178 As tb1_G0A178"
        sqlStmt += ", tb1.G0A184 As tb1_G0A184"
        sqlStmt += ", tb3.G0A181 As tb3_G0A181"
        sqlStmt += ", tb3.G0A182 As tb3_G0A182"
        sqlStmt += ", tb4.G0A181 As tb4_G0A181"
        sqlStmt += ", tb4.G0A182 As tb4_G0A182"
        sqlStmt += ", tb5.G0A181 As tb5_G0A181"
        sqlStmt += ", tb5.G0A182 As tb5_G0A182"
        sqlStmt += ", tb6.G0A008 As tb6_G0A008"
        sqlStmt += ", tb6.G0A016 As tb6_G0A016"
        sqlStmt += ", tb6.G0A113 As tb6_G0A113"
        sqlStmt += " FROM GETUA0 As tb1 "
        ' tb3, tb4 and tb5 are the rows for the same NENDO, TUKI and TCD with HCD 999, 000 and
        ' 888. They are LEFT JOINs, so tb1 rows are kept even when a sibling row is absent; those
        ' columns then come back NULL and fall back to "0" below.
        sqlStmt += " LEFT JOIN GETUA0 As tb3"
        sqlStmt += " ON(tb3.NENDO=tb1.NENDO AND tb3.TUKI=tb1.TUKI AND tb3.TCD=tb1.TCD AND tb3.HCD=999)"
        sqlStmt += " LEFT JOIN GETUA0 As tb4"
        sqlStmt += " ON(tb4.NENDO=tb1.NENDO AND tb4.TUKI=tb1.TUKI AND tb4.TCD=tb1.TCD AND tb4.HCD=000)"
        sqlStmt += " LEFT JOIN GETUA0 As tb5"
        sqlStmt += " ON(tb5.NENDO=tb1.NENDO AND tb5.TUKI=tb1.TUKI AND tb5.TCD=tb1.TCD AND tb5.HCD=888)"
        sqlStmt += " LEFT JOIN GETUA0 As tb6"
        ' tb6 is the row for the same TCD and HCD whose TUKI is one year before tb1's, matched by
        ' interval arithmetic on TUKI only (NENDO plays no part). Its values become the
        ' denominators of the year-on-year ratio checks.
        sqlStmt += " ON(tb6.TUKI=(tb1.TUKI + INTERVAL '-1 years') AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        ' When g選択 is 0, only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. When it is 1, every HCD whose
        ' 保険者マスタ SEL is 1 matches. Any other g選択 value matches no rows. All values are
        ' concatenated straight into the SQL text.
        sqlStmt += " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        ' The result starts as False and becomes True only after the Try completes. Because errors
        ' are rethrown, a failing call ends in an exception rather than in a False return.
        GA0CHK7 = False
        Try

            myReader = dbj.ExecuteSql2(sqlStmt)

            If myReader.HasRows Then
                While myReader.Read()

                    Dim wTukiFr As Date = myReader("tb1_NENDO")

                    ' V holds the joined values as strings and defaults every slot to "0" so that
                    ' missing sibling or prior-year rows count as zero. Only indices 2 to 10 are
                    ' filled: 2/3, 4/5 and 6/7 take G0A181/G0A182 from HCD 999, 000 and 888, and 8
                    ' to 10 take the prior-year G0A008, G0A016 and G0A113.
                    Dim V(11) As String
                    For i = 0 To 11
                        V(i) = "0"
                    Next i

                    If myReader.HasRows Then
                        If IsDBNull(myReader("tb3_G0A181")) = False Then V(2) = myReader("tb3_G0A181")
                        If IsDBNull(myReader("tb3_G0A182")) = False Then V(3) = myReader("tb3_G0A182")
                        If IsDBNull(myReader("tb4_G0A181")) = False Then V(4) = myReader("tb4_G0A181")
                        If IsDBNull(myReader("tb4_G0A182")) = False Then V(5) = myReader("tb4_G0A182")
                        If IsDBNull(myReader("tb5_G0A181")) = False Then V(6) = myReader("tb5_G0A181")
                        If IsDBNull(myReader("tb5_G0A182")) = False Then V(7) = myReader("tb5_G0A182")
                        If IsDBNull(myReader("tb6_G0A008")) = False Then V(8) = myReader("tb6_G0A008")
                        If IsDBNull(myReader("tb6_G0A016")) = False Then V(9) = myReader("tb6_G0A016")
                        If IsDBNull(myReader("tb6_G0A113")) = False Then V(10) = myReader("tb6_G0A113")
                    End If

                    Dim G0A200 As Integer = Refer("運用環境", "SYSTEM", "")

                    ' The "#,0" format rounds each value to a whole number before it is stored as
                    ' Decimal. The G variables carry G0A181 for the 999, 000 and 888 rows, and the
                    ' T variables carry G0A182 for the same rows.
                    Dim iG0A181G As Decimal = (CDbl(V(2)) + 0.0).ToString("#,0")
                    Dim iG0A182G As Decimal = (CDbl(V(4)) + 0.0).ToString("#,0")
                    Dim iG0A183G As Decimal = (CDbl(V(6)) + 0.0).ToString("#,0")
                    Dim iG0A181T As Decimal = (CDbl(V(3)) + 0.0).ToString("#,0")
                    Dim iG0A182T As Decimal = (CDbl(V(5)) + 0.0).ToString("#,0")
                    Dim iG0A183T As Decimal = (CDbl(V(7)) + 0.0).ToString("#,0")

                    ' Val reads only the leading numeric part of the text and gives 0 for
                    ' non-numeric text. A zero here means there is no usable prior-year value, and
                    ' that zero switches off the matching ratio checks further down.
                    Dim iG0A008Z As Decimal = Val(V(8)) + 0.0
                    Dim iG0A016Z As Decimal = Val(V(9)) + 0.0
                    Dim iG0A113Z As Decimal = Val(V(10)) + 0.0

                    ' OUTCNT is raised before it is used, so when it starts at 0 the first row
                    ' goes into column 1 and column 0 is left unfilled by this method.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only grow the last dimension, so the first dimension is
                    ' fixed at 400 slots. The highest slot written here is 282.
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    ' NENDO is parsed with no null check, while TUKI falls back to an empty string
                    ' when it is null.
                    GETUERRW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If IsDBNull(myReader("tb1_TUKI")) = False Then
                        GETUERRW(1, OUTCNT) = Date.Parse(myReader("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If

                    GETUERRW(2, OUTCNT) = myReader("tb1_TCD")
                    GETUERRW(3, OUTCNT) = myReader("tb1_HCD")
                    GETUERRW(4, OUTCNT) = 11 '表番号

                    GETUERRW(5, OUTCNT) = "事業月報Ａ表"

                    '項目を訂正
                    GETUERRW(6, OUTCNT) = "EGAC013" '//Ａ表２表計_01

                    ' Check k uses four slots: the code at 6+k, the left value at 90+k, the right
                    ' value at 174+k and the mark at 258+k, each group 84 apart. This is check
                    ' k=0, which requires G0A058 to equal G0A056+G0A057; "○" means it passes and
                    ' "×" means it fails.
                    GETUERRW(90, OUTCNT) = Val(myReader("tb1_G0A058")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(myReader("tb1_G0A056") + myReader("tb1_G0A057")).ToString("#,0")
                    GETUERRW(258, OUTCNT) = If(myReader("tb1_G0A058") = (myReader("tb1_G0A056") + myReader("tb1_G0A057")), "○", "×")

                    GETUERRW(7, OUTCNT) = "EGAC032" '//Ａ表２表計_20

                    GETUERRW(91, OUTCNT) = Val(myReader("tb1_G0A016")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(myReader("tb1_G0A120")).ToString("#,0")
                    ' The comparison works on the raw reader values, while slots 91 and 175 only
                    ' hold formatted text for display. This check passes when G0A016 is at least
                    ' G0A120.
                    GETUERRW(259, OUTCNT) = If((myReader("tb1_G0A016") >= myReader("tb1_G0A120")), "○", "×")

                    GETUERRW(8, OUTCNT) = "EGAC033" '//Ａ表２表計_21

                    GETUERRW(92, OUTCNT) = Val(myReader("tb1_G0A016")).ToString("#,0")
                    GETUERRW(176, OUTCNT) = Val(myReader("tb1_G0A121")).ToString("#,0")
                    GETUERRW(260, OUTCNT) = If((myReader("tb1_G0A016") >= myReader("tb1_G0A121")), "○", "×")

                    GETUERRW(9, OUTCNT) = "EGAC034" '//Ａ表２表計_22

                    GETUERRW(93, OUTCNT) = Val(myReader("tb1_G0A016")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(myReader("tb1_G0A122")).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If((myReader("tb1_G0A016") >= myReader("tb1_G0A122")), "○", "×")

                    GETUERRW(10, OUTCNT) = "EGAC042" '//Ａ表２表計_30

                    GETUERRW(94, OUTCNT) = Val(myReader("tb1_G0A042")).ToString("#,0")
                    ' The six component columns are summed and shown in slot 178. The mark at 262
                    ' compares that same sum with G0A042, so the displayed value and the test use
                    ' the same expression.
                    GETUERRW(178, OUTCNT) = Val(myReader("tb1_G0A037") + myReader("tb1_G0A038") + myReader("tb1_G0A039") + myReader("tb1_G0A040") + myReader("tb1_G0A041") + myReader("tb1_G0A171")).ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(myReader("tb1_G0A042") = (myReader("tb1_G0A037") + myReader("tb1_G0A038") + myReader("tb1_G0A039") + myReader("tb1_G0A040") + myReader("tb1_G0A041") + myReader("tb1_G0A171")), "○", "×")

                    GETUERRW(11, OUTCNT) = "EGAC043" '//Ａ表２表計_31

                    GETUERRW(95, OUTCNT) = Val(myReader("tb1_G0A048")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(myReader("tb1_G0A043") + myReader("tb1_G0A044") + myReader("tb1_G0A045") + myReader("tb1_G0A046") + myReader("tb1_G0A047") + myReader("tb1_G0A153")).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(myReader("tb1_G0A048") = (myReader("tb1_G0A043") + myReader("tb1_G0A044") + myReader("tb1_G0A045") + myReader("tb1_G0A046") + myReader("tb1_G0A047") + myReader("tb1_G0A153")), "○", "×")

                    GETUERRW(12, OUTCNT) = "EGAC047" '//Ａ表２表計_18

                    GETUERRW(96, OUTCNT) = Val(myReader("tb1_G0A016")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(myReader("tb1_G0A151")).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If((myReader("tb1_G0A016") >= myReader("tb1_G0A151")), "○", "×")

                    GETUERRW(13, OUTCNT) = "EGAC049" '//Ａ表２表計_25

                    GETUERRW(97, OUTCNT) = Val(myReader("tb1_G0A037")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(myReader("tb1_G0A179")).ToString("#,0")
                    GETUERRW(265, OUTCNT) = If((myReader("tb1_G0A037") >= myReader("tb1_G0A179")), "○", "×")

                    GETUERRW(14, OUTCNT) = "EGAC050" '//Ａ表２表計_26

                    GETUERRW(98, OUTCNT) = Val(myReader("tb1_G0A043")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(myReader("tb1_G0A180")).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If((myReader("tb1_G0A043") >= myReader("tb1_G0A180")), "○", "×")

                    GETUERRW(15, OUTCNT) = "EGAC051" '//Ａ表２表計_32

                    GETUERRW(99, OUTCNT) = Val(myReader("tb1_G0A016")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(myReader("tb1_G0A113")).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If((myReader("tb1_G0A016") >= myReader("tb1_G0A113")), "○", "×")

                    GETUERRW(16, OUTCNT) = "EGAC052" '//Ａ表２表計_28

                    GETUERRW(100, OUTCNT) = Val(myReader("tb1_G0A008")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(myReader("tb1_G0A172")).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If((myReader("tb1_G0A008") >= myReader("tb1_G0A172")), "○", "×")

                    GETUERRW(17, OUTCNT) = "EGAC053" '//Ａ表２表計_29

                    GETUERRW(101, OUTCNT) = Val(myReader("tb1_G0A008")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(myReader("tb1_G0A174")).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If((myReader("tb1_G0A008") >= myReader("tb1_G0A174")), "○", "×")

                    GETUERRW(18, OUTCNT) = "EGAC054" '//Ａ表２表計_33

                    GETUERRW(102, OUTCNT) = Val(myReader("tb1_G0A008")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(myReader("tb1_G0A176")).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If((myReader("tb1_G0A008") >= myReader("tb1_G0A176")), "○", "×")

                    GETUERRW(19, OUTCNT) = "EGAC055" '//Ａ表２表計_23

                    GETUERRW(103, OUTCNT) = Val(myReader("tb1_G0A008")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(myReader("tb1_G0A178")).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If((myReader("tb1_G0A008") >= myReader("tb1_G0A178")), "○", "×")

                    ' The code is set only when tb1's HCD is 0 or 999 and is empty otherwise, yet
                    ' the values and mark are still written. This check compares G0A181 of the HCD
                    ' 999 row (iG0A181G) with that of the HCD 000 row (iG0A182G).
                    GETUERRW(20, OUTCNT) = If(myReader("tb1_HCD") = 0 Or myReader("tb1_HCD") = 999, "EGAC056", "")

                    GETUERRW(104, OUTCNT) = Val(iG0A181G).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(iG0A182G).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(iG0A181G = iG0A182G, "○", "×") '被保者数=資格者数

                    ' The same pattern applies for HCD 0 or 888, comparing the HCD 888 row's
                    ' G0A181 with the HCD 000 row's.
                    GETUERRW(21, OUTCNT) = If(myReader("tb1_HCD") = 0 Or myReader("tb1_HCD") = 888, "EGAC057", "")

                    GETUERRW(105, OUTCNT) = Val(iG0A183G).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(iG0A182G).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(iG0A183G = iG0A182G, "○", "×") '資格証明書発行世帯数='資格証明書発行者数

                    ' Slots 22 and 23 repeat the two checks above using G0A182 (the T variables)
                    ' instead of G0A181.
                    GETUERRW(22, OUTCNT) = If(myReader("tb1_HCD") = 0 Or myReader("tb1_HCD") = 999, "EGAC058", "")

                    GETUERRW(106, OUTCNT) = Val(iG0A181T).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(iG0A182T).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(iG0A181T = iG0A182T, "○", "×") '被保者数=資格者数

                    GETUERRW(23, OUTCNT) = If(myReader("tb1_HCD") = 0 Or myReader("tb1_HCD") = 888, "EGAC059", "")

                    GETUERRW(107, OUTCNT) = Val(iG0A183T).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(iG0A182T).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(iG0A183T = iG0A182T, "○", "×") '資格証明書発行世帯数='資格証明書発行者数

                    ' The ratio is the current value divided by the prior-year value, times 100,
                    ' with the fraction truncated. For example, 300/200 gives 150, so 150>=150
                    ' passes with "○". 302/200 gives 151, which fails with "△". When the
                    ' prior-year value is 0 the code is empty and the ratio is 0.
                    GETUERRW(24, OUTCNT) = If(iG0A008Z = 0, "", "EGAC060") '  %
                    ' The limit is stored as text beside the ratio. Slots 108, 110 and 112 hold
                    ' the 150 upper limits, and slots 109, 111 and 113 hold the 50 lower limits.
                    GETUERRW(108, OUTCNT) = "150"
                    GETUERRW(192, OUTCNT) = If(iG0A008Z = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0A008")) / Convert.ToDouble(iG0A008Z) * 100.0)).ToString("#,0")) ' %
                    GETUERRW(276, OUTCNT) = If(150 >= If(iG0A008Z = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0A008")) / Convert.ToDouble(iG0A008Z) * 100.0)).ToString("#,0")), "○", "△") ' %

                    GETUERRW(25, OUTCNT) = If(iG0A008Z = 0, "", "EGAC061") '  %
                    GETUERRW(109, OUTCNT) = "50"
                    GETUERRW(193, OUTCNT) = If(iG0A008Z = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0A008")) / Convert.ToDouble(iG0A008Z) * 100.0)).ToString("#,0")) ' %
                    ' This is the lower-bound counterpart of the check above. For example, 99/200
                    ' gives 49.5, which truncates to 49 and fails 50<=49 with "△". With a zero
                    ' prior-year value the ratio is 0, so this mark is "△" even though the code
                    ' slot is empty.
                    GETUERRW(277, OUTCNT) = If(50 <= If(iG0A008Z = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0A008")) / Convert.ToDouble(iG0A008Z) * 100.0)).ToString("#,0")), "○", "△") ' %

                    GETUERRW(26, OUTCNT) = If(iG0A016Z = 0, "", "EGAC062") '  %
                    GETUERRW(110, OUTCNT) = "150"
                    GETUERRW(194, OUTCNT) = If(iG0A016Z = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0A016")) / Convert.ToDouble(iG0A016Z) * 100.0)).ToString("#,0")) ' %
                    GETUERRW(278, OUTCNT) = If(150 >= If(iG0A016Z = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0A016")) / Convert.ToDouble(iG0A016Z) * 100.0)).ToString("#,0")), "○", "△") ' %

                    GETUERRW(27, OUTCNT) = If(iG0A016Z = 0, "", "EGAC063") '  %
                    GETUERRW(111, OUTCNT) = "50"
                    GETUERRW(195, OUTCNT) = If(iG0A016Z = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0A016")) / Convert.ToDouble(iG0A016Z) * 100.0)).ToString("#,0")) ' %
                    ' This builds the same truncated percentage of G0A016 against its prior-year
                    ' value, applying Decimal.Parse to the reader value before dividing by
                    ' iG0A016Z.
                    GETUERRW(279, OUTCNT) = If(50 <= If(iG0A016Z = 0, 0, Math.Truncate(Val(Decimal.Parse(myReader("tb1_G0A016")) / iG0A016Z * 100)).ToString("#,0")), "○", "△") ' %

                    GETUERRW(28, OUTCNT) = If(iG0A113Z = 0, "", "EGAC064") '  %
                    GETUERRW(112, OUTCNT) = "150"
                    ' The same upper and lower ratio checks are repeated for G0A113 against its
                    ' prior-year value.
                    GETUERRW(196, OUTCNT) = If(iG0A113Z = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0A113")) / Convert.ToDouble(iG0A113Z) * 100)).ToString("#,0")) ' %
                    GETUERRW(280, OUTCNT) = If(150 >= If(iG0A113Z = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0A113")) / Convert.ToDouble(iG0A113Z) * 100)).ToString("#,0")), "○", "△") ' %

                    GETUERRW(29, OUTCNT) = If(iG0A113Z = 0, "", "EGAC065") '  %
                    GETUERRW(113, OUTCNT) = "50"
                    GETUERRW(197, OUTCNT) = If(iG0A113Z = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0A113")) / Convert.ToDouble(iG0A113Z) * 100.0)).ToString("#,0")) ' %
                    GETUERRW(281, OUTCNT) = If(50 <= If(iG0A113Z = 0, 0, Math.Truncate(Decimal.Parse(Val(myReader("tb1_G0A113")) / Convert.ToDouble(iG0A113Z) * 100)).ToString("#,0")), "○", "△") ' %

                    ' This is the last check (k=24), so it uses code slot 30, value slots 114 and
                    ' 198, and mark slot 282. It passes when G0A016 is at least G0A184.
                    GETUERRW(30, OUTCNT) = "EGAC066" '//Ａ表２表計_45
                    GETUERRW(114, OUTCNT) = Val(myReader("tb1_G0A016")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(myReader("tb1_G0A184")).ToString("#,0")
                    GETUERRW(282, OUTCNT) = If((myReader("tb1_G0A016") >= myReader("tb1_G0A184")), "○", "×")


                End While
            End If
            ' The reader is disposed as soon as reading ends, then set to Nothing so the Finally
            ' block does not dispose it a second time.
            myReader.Dispose()
            myReader = Nothing

        Catch ex As Exception
            ' The error is rethrown with the method name in front of the message, and the original
            ' exception is kept as the inner exception.
            Throw New Exception("GA0CHK7 " + ex.Message, ex)

        Finally
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Reached only when the query ran and every row was written without error, including the
        ' case where no rows matched.
        GA0CHK7 = True
    End Function

End Class
