' Cross-checks each matching JISY12 summary row for the year in gﾈﾝﾄﾞ and the prefecture in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ against totals rebuilt from detail tables joined in one SQL query. For each row
' it adds sums taken from a string buffer and appends one result column to the shared array
' HJERRW, advancing the shared counter OUTCNT. Each check item stores a code, the reported value,
' the computed value and a ○/× mark at fixed row offsets. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' dbj, OUTCNT and HJERRW must be set before the call.
Option Explicit On

Imports System.Data.Odbc
Imports Microsoft.VisualBasic

Partial Public Class ClsCheck

#Region " J11CHK"
    ''' <summary>
    ''' g選択 = 0 checks only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and g選択 = 1 checks every HCD marked SEL = 1 in
    ''' 保険者マスタ. The Catch rethrows, so callers get either True or an exception prefixed "J11CHK ".
    ''' </summary>
    Function J11CHK(ByVal g選択 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose it after an exception.
        Dim jDR1 As OdbcDataReader = Nothing

        Dim jSql As String = ""
        jSql = "SELECT "
        jSql &= " tb1.NENDO As tb1_NENDO"
        jSql &= ", tb1.TUKI As tb1_TUKI"
        jSql &= ", tb1.TCD As tb1_TCD"
        jSql &= ", tb1.HCD As tb1_HCD"
        jSql &= ", tb1.J0073 As tb1_J0073"
        jSql &= ", tb1.J0251 As tb1_J0251"
        jSql &= ", tb1.J0051 As tb1_J0051"
        jSql &= ", tb1.J0071 As tb1_J0071"
        jSql &= ", tb1.J0261 As tb1_J0261"
        jSql &= ", tb1.J0151 As tb1_J0151"
        jSql &= ", tb1.J0271 As tb1_J0271"
        jSql &= ", tb1.J0281 As tb1_J0281"
        jSql &= ", tb1.J0291 As tb1_J0291"
        jSql &= ", tb1.J0331 As tb1_J0331"
        jSql &= ", tb1.J0341 As tb1_J0341"
        jSql &= ", tb1.J0351 As tb1_J0351"
        jSql &= ", tb1.J0361 As tb1_J0361"
        jSql &= ", tb1.J0376 As tb1_J0376"

        ' JISY1011 is joined four times (DIV 00, 01, 02, 03) and JISY101 and JISY102 twice each,
        ' so the same column names come back under several aliases. The tbN_ prefixes keep them
        ' apart when the reader looks columns up by name.
        jSql &= ", tb2.J0551 As tb2_J0551"
        jSql &= ", tb2.J0552 As tb2_J0552"
        jSql &= ", tb2.J0553 As tb2_J0553"
        jSql &= ", tb2.J0554 As tb2_J0554"
        jSql &= ", tb2.J0555 As tb2_J0555"
        jSql &= ", tb2.J0556 As tb2_J0556"

        jSql &= ", tb3.J0551 As tb3_J0551"
        jSql &= ", tb3.J0552 As tb3_J0552"
        jSql &= ", tb3.J0553 As tb3_J0553"
        jSql &= ", tb3.J0554 As tb3_J0554"
        jSql &= ", tb3.J0555 As tb3_J0555"
        jSql &= ", tb3.J0556 As tb3_J0556"

        jSql &= ", tb4.J0633 As tb4_J0633"

        jSql &= ", tb5.J0633 As tb5_J0633"

        jSql &= ", tb6.J5371 As tb6_J5371"
        jSql &= ", tb6.J5401 As tb6_J5401"
        ' Computed in SQL: J5501 divided by 3, J5371 negated and multiplied by J5534, and J5401
        ' multiplied by J5534. Any fractions are truncated later by Math.Truncate.
        jSql &= ", tb6.J5501*1/3 As tb6_J5501W"
        jSql &= ", -tb6.J5371*tb6.J5534 As tb6_J5371W"
        jSql &= ", tb6.J5401*tb6.J5534 As tb6_J5401W"

        jSql &= ", tb7.J0071 As tb7_J0071"
        jSql &= ", tb7.J0533 As tb7_J0533"

        jSql &= ", tb8.J0071 As tb8_J0071"
        jSql &= ", tb8.J0533 As tb8_J0533"

        jSql &= ", tb9.J0551 As tb9_J0551"
        jSql &= ", tb9.J0552 As tb9_J0552"
        jSql &= ", tb9.J0553 As tb9_J0553"
        jSql &= ", tb9.J0554 As tb9_J0554"

        jSql &= ", tb10.J0551 As tb10_J0551"
        jSql &= ", tb10.J0552 As tb10_J0552"
        jSql &= ", tb10.J0553 As tb10_J0553"
        jSql &= ", tb10.J0554 As tb10_J0554"

        ' LEFT JOINs keep the JISY12 row when a detail row is missing. The joined columns then
        ' come back as DBNull, and the matching d1 slot keeps its "0".
        jSql &= " FROM JISY12 As tb1 "

        jSql &= " LEFT JOIN JISY1011 As tb2"
        jSql &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=00)"
        jSql &= " LEFT JOIN JISY1011 As tb3"
        jSql &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=01)"
        jSql &= " LEFT JOIN JISY102 As tb4"
        jSql &= " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.DIV=00)"
        jSql &= " LEFT JOIN JISY102 As tb5"
        jSql &= " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.DIV=01)"
        jSql &= " LEFT JOIN JISY07041 As tb6"
        jSql &= " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        jSql &= " LEFT JOIN JISY101 As tb7"
        jSql &= " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD AND tb7.DIV=00)"
        jSql &= " LEFT JOIN JISY101 As tb8"
        jSql &= " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD AND tb8.DIV=01)"
        jSql &= " LEFT JOIN JISY1011 As tb9"
        jSql &= " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD AND tb9.DIV=02)"
        jSql &= " LEFT JOIN JISY1011 As tb10"
        jSql &= " ON(tb10.NENDO=tb1.NENDO AND tb10.TCD=tb1.TCD AND tb10.HCD=tb1.HCD AND tb10.DIV=03)"

        ' g選択 is written into the text as a literal, so only one side of the OR can match: with 0
        ' the HCD equality, with 1 the 保険者マスタ subquery. Both sides are further limited to HCD
        ' 300–887 and DIV 00.
        jSql &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                "AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 " &
                "OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" &
                " AND tb1.HCD between 300 AND 887" &
                " AND tb1.DIV=00"

        ' Set to True only after the Try finishes without throwing.
        J11CHK = False
        Try

            jDR1 = CType(dbj.ExecuteSql2(jSql), OdbcDataReader)

            If jDR1.HasRows = True Then

                While jDR1.Read() = True

                    Dim DBNENDOD As Date = jDR1("tb1_NENDO")

                    ' Fifty string slots preset to "0" so an absent value adds nothing when passed
                    ' through Val. Slots 6, 8 and 12–28 are never filled and stay "0".
                    Dim d1(49) As String
                    ' True only for TCD 13 with HCD 303. It switches the check at offset 18 to the
                    ' EJ11023 formula instead of EJ11022.
                    Dim TyoK As Boolean = If(jDR1("tb1_TCD") = 13 And jDR1("tb1_HCD") = 303, True, False)
                    For I As Integer = 0 To 49
                        d1(I) = "0"
                    Next

                    ' Inside the Read loop this test is already true, so the copies below run for
                    ' every row.
                    If jDR1.HasRows = True Then

                        If IsDBNull(jDR1("tb2_J0552")) = False Then d1(0) = jDR1("tb2_J0552")
                        If IsDBNull(jDR1("tb2_J0553")) = False Then d1(1) = jDR1("tb2_J0553")
                        If IsDBNull(jDR1("tb2_J0554")) = False Then d1(2) = jDR1("tb2_J0554")

                        If IsDBNull(jDR1("tb3_J0552")) = False Then d1(3) = jDR1("tb3_J0552")
                        If IsDBNull(jDR1("tb3_J0553")) = False Then d1(4) = jDR1("tb3_J0553")
                        If IsDBNull(jDR1("tb3_J0554")) = False Then d1(5) = jDR1("tb3_J0554")

                        If IsDBNull(jDR1("tb4_J0633")) = False Then d1(7) = jDR1("tb4_J0633")

                        If IsDBNull(jDR1("tb5_J0633")) = False Then d1(9) = jDR1("tb5_J0633")

                        If IsDBNull(jDR1("tb7_J0071")) = False Then d1(29) = jDR1("tb7_J0071")
                        If IsDBNull(jDR1("tb8_J0071")) = False Then d1(30) = jDR1("tb8_J0071")

                        If IsDBNull(jDR1("tb2_J0555")) = False Then d1(31) = jDR1("tb2_J0555")
                        If IsDBNull(jDR1("tb3_J0555")) = False Then d1(32) = jDR1("tb3_J0555")

                        If IsDBNull(jDR1("tb2_J0551")) = False Then d1(33) = jDR1("tb2_J0551")
                        If IsDBNull(jDR1("tb3_J0551")) = False Then d1(34) = jDR1("tb3_J0551")

                        If IsDBNull(jDR1("tb7_J0533")) = False Then d1(35) = jDR1("tb7_J0533")
                        If IsDBNull(jDR1("tb8_J0533")) = False Then d1(36) = jDR1("tb8_J0533")

                        If IsDBNull(jDR1("tb2_J0556")) = False Then d1(37) = jDR1("tb2_J0556")
                        If IsDBNull(jDR1("tb3_J0556")) = False Then d1(38) = jDR1("tb3_J0556")

                        If IsDBNull(jDR1("tb9_J0551")) = False Then d1(39) = jDR1("tb9_J0551")
                        If IsDBNull(jDR1("tb9_J0552")) = False Then d1(40) = jDR1("tb9_J0552")
                        If IsDBNull(jDR1("tb9_J0553")) = False Then d1(41) = jDR1("tb9_J0553")
                        ' The J0554 values from DIV 02 and DIV 03 go to slots 10 and 11, not after
                        ' 41 and 44. k00_20, k00_21 and k00_34 read them from there.
                        If IsDBNull(jDR1("tb9_J0554")) = False Then d1(10) = jDR1("tb9_J0554")

                        If IsDBNull(jDR1("tb10_J0551")) = False Then d1(42) = jDR1("tb10_J0551")
                        If IsDBNull(jDR1("tb10_J0552")) = False Then d1(43) = jDR1("tb10_J0552")
                        If IsDBNull(jDR1("tb10_J0553")) = False Then d1(44) = jDR1("tb10_J0553")
                        If IsDBNull(jDR1("tb10_J0554")) = False Then d1(11) = jDR1("tb10_J0554")

                        If IsDBNull(jDR1("tb6_J5371")) = False Then d1(45) = jDR1("tb6_J5371")
                        If IsDBNull(jDR1("tb6_J5401")) = False Then d1(46) = jDR1("tb6_J5401")
                        If IsDBNull(jDR1("tb6_J5501W")) = False Then
                            d1(47) = jDR1("tb6_J5501W")
                        End If
                        If IsDBNull(jDR1("tb6_J5371W")) = False Then
                            d1(48) = jDR1("tb6_J5371W")
                        End If
                        If IsDBNull(jDR1("tb6_J5401W")) = False Then
                            d1(49) = jDR1("tb6_J5401W")
                        End If

                    End If

                    Dim DBNENDO As String = jDR1("tb1_NENDO")
                    Dim penID As Decimal = jDR1("tb1_TCD")
                    Dim hokenNO As Decimal = jDR1("tb1_HCD")

                    ' Each pair adds the DIV 00 value to the DIV 01 value. Val parses the slot
                    ' string, e.g. d1(0) = "120" and d1(3) = "30" give k00 = 150.
                    Dim k00 As Decimal = Val(d1(0)) + Val(d1(3))
                    Dim k00_08 As Decimal = Val(d1(29)) + Val(d1(30))
                    Dim k00_09 As Decimal = Val(d1(1)) + Val(d1(4))
                    Dim k00_10 As Decimal = Val(d1(7)) + Val(d1(9))
                    Dim k00_11 As Decimal = Val(d1(2)) + Val(d1(5))

                    Dim k00_13 As Decimal = Val(d1(31)) + Val(d1(32))

                    Dim k00_16 As Decimal = Val(d1(37)) + Val(d1(38))
                    Dim k00_17 As Decimal = Val(d1(39)) + Val(d1(42))
                    Dim k00_18 As Decimal = Val(d1(40)) + Val(d1(43))
                    Dim k00_19 As Decimal = Val(d1(41)) + Val(d1(44))
                    ' DIV 00 remainder: tb7.J0533 minus all six tb2 (DIV 00) columns and the four
                    ' tb9 (DIV 02) columns. Example: 1000 − 100 − 200 − 50 − 0 − 0 − 0 − 30 − 20 −
                    ' 10 − 40 = 550.
                    Dim k00_20 As Decimal = Val(d1(35)) - Val(d1(33)) - Val(d1(0)) _
                                - Val(d1(1)) - Val(d1(2)) - Val(d1(31)) _
                                - Val(d1(37)) - Val(d1(39)) - Val(d1(40)) _
                                - Val(d1(41)) - Val(d1(10))
                    ' DIV 01 counterpart: tb8.J0533 minus the six tb3 columns and the four tb10
                    ' (DIV 03) columns, built the same way as k00_20.
                    Dim k00_21 As Decimal = Val(d1(36)) - Val(d1(34)) - Val(d1(3)) _
                                - Val(d1(4)) - Val(d1(5)) - Val(d1(32)) _
                                - Val(d1(38)) - Val(d1(42)) - Val(d1(43)) _
                                - Val(d1(44)) - Val(d1(11))

                    Dim k00_26 As Decimal = Val(d1(45))
                    Dim k00_27 As Decimal = Val(d1(46))
                    ' Math.Truncate rounds toward zero, so 10/3 = 3.33 becomes 3 and a negated
                    ' −3.5 becomes −3.
                    Dim k00_28 As Decimal = Math.Truncate(Val(d1(47)))
                    Dim k00_29 As Decimal = Math.Truncate(Val(d1(48)))
                    Dim k00_30 As Decimal = Math.Truncate(Val(d1(49)))

                    Dim k00_34 As Decimal = Val(d1(10)) + Val(d1(11))

                    ' The counter is incremented first, so if OUTCNT starts at 0 the first result
                    ' lands in column 1. ReDim Preserve can only resize the last dimension, which
                    ' is why results are columns and the 401 row slots stay fixed.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Rows 0–5 hold the header. For check item i, the code goes in row 6+i, the
                    ' reported value in 86+i, the computed value in 166+i and the mark in 246+i, a
                    ' stride of 80.
                    HJERRW(0, OUTCNT) = jDR1("tb1_NENDO")
                    If IsDBNull(jDR1("tb1_TUKI")) = False Then HJERRW(1, OUTCNT) = jDR1("tb1_TUKI") Else HJERRW(1, OUTCNT) = ""
                    HJERRW(2, OUTCNT) = jDR1("tb1_TCD")
                    HJERRW(3, OUTCNT) = jDR1("tb1_HCD")
                    HJERRW(4, OUTCNT) = 802
                    HJERRW(5, OUTCNT) = "様式第１１（１）"
                    HJERRW(6, OUTCNT) = "EJ11001"
                    ' "#,0" formats with thousands separators and no decimals, e.g. 1234567
                    ' becomes "1,234,567".
                    HJERRW(86, OUTCNT) = (Val(jDR1("tb1_J0073") + 0)).ToString("#,0")
                    HJERRW(166, OUTCNT) = ""
                    ' EJ11001 has no computed counterpart. It passes only when J0073 is 15, 10, 5,
                    ' 2 or 0.
                    HJERRW(246, OUTCNT) = If((jDR1("tb1_J0073") = 15 Or jDR1("tb1_J0073") = 10 Or jDR1("tb1_J0073") = 5 Or jDR1("tb1_J0073") = 2 Or jDR1("tb1_J0073") = 0), "○", "×")
                    HJERRW(7, OUTCNT) = "EJ11002"
                    HJERRW(87, OUTCNT) = (Val(jDR1("tb1_J0251") + 0)).ToString("#,0")
                    HJERRW(167, OUTCNT) = (Val(k00)).ToString("#,0")
                    ' The mark compares the raw database value with the Decimal sum, while the
                    ' text in rows 86 and 166 is only for display.
                    HJERRW(247, OUTCNT) = If(jDR1("tb1_J0251") + 0 = k00, "○", "×")
                    ' Item slot 8 is left blank so every later item keeps its fixed row.
                    HJERRW(8, OUTCNT) = ""
                    HJERRW(88, OUTCNT) = ""
                    HJERRW(168, OUTCNT) = ""
                    HJERRW(248, OUTCNT) = ""
                    HJERRW(9, OUTCNT) = "EJ11004"
                    HJERRW(89, OUTCNT) = (Val(jDR1("tb1_J0071") + 0)).ToString("#,0")
                    HJERRW(169, OUTCNT) = (Val(k00_08)).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(jDR1("tb1_J0071") + 0 = k00_08, "○", "×")
                    HJERRW(10, OUTCNT) = "EJ11008"
                    HJERRW(90, OUTCNT) = (Val(jDR1("tb1_J0261") + 0)).ToString("#,0")
                    HJERRW(170, OUTCNT) = (Val(k00_09)).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(jDR1("tb1_J0261") + 0 = k00_09, "○", "×")
                    HJERRW(11, OUTCNT) = "EJ11009"
                    HJERRW(91, OUTCNT) = (Val(jDR1("tb1_J0151") + 0)).ToString("#,0")
                    HJERRW(171, OUTCNT) = (Val(k00_10)).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(jDR1("tb1_J0151") + 0 = k00_10, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ11015"
                    HJERRW(92, OUTCNT) = (Val(jDR1("tb1_J0271") + 0)).ToString("#,0")
                    HJERRW(172, OUTCNT) = (Val(k00_11)).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(jDR1("tb1_J0271") + 0 = k00_11, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ11016"
                    HJERRW(93, OUTCNT) = (Val(jDR1("tb1_J0281") + 0)).ToString("#,0")
                    HJERRW(173, OUTCNT) = (Val(k00_13)).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(jDR1("tb1_J0281") + 0 = k00_13, "○", "×")
                    HJERRW(14, OUTCNT) = "EJ11017"
                    HJERRW(94, OUTCNT) = (Val(jDR1("tb1_J0291") + 0)).ToString("#,0")
                    HJERRW(174, OUTCNT) = (Val(k00_16)).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(jDR1("tb1_J0291") + 0 = k00_16, "○", "×")
                    HJERRW(15, OUTCNT) = "EJ11019"
                    HJERRW(95, OUTCNT) = (Val(jDR1("tb1_J0331") + 0)).ToString("#,0")
                    HJERRW(175, OUTCNT) = (Val(k00_17)).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(jDR1("tb1_J0331") + 0 = k00_17, "○", "×")
                    HJERRW(16, OUTCNT) = "EJ11020"
                    HJERRW(96, OUTCNT) = (Val(jDR1("tb1_J0341") + 0)).ToString("#,0")
                    HJERRW(176, OUTCNT) = (Val(k00_18)).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(jDR1("tb1_J0341") + 0 = k00_18, "○", "×")
                    HJERRW(17, OUTCNT) = "EJ11021"
                    HJERRW(97, OUTCNT) = (Val(jDR1("tb1_J0351") + 0)).ToString("#,0")
                    HJERRW(177, OUTCNT) = (Val(k00_19)).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(jDR1("tb1_J0351") + 0 = k00_19, "○", "×")
                    ' Both branches fill the same rows, 18, 98, 178 and 258, and differ only in
                    ' the code and the formula.
                    If TyoK = True Then
                        HJERRW(18, OUTCNT) = "EJ11023"
                        HJERRW(98, OUTCNT) = (Val(jDR1("tb1_J0376") + 0)).ToString("#,0")
                        ' Example: k00_20 = 500, k00_21 = 300, k00_28 = 3, k00_29 = −3, k00_30 = 6
                        ' gives 500 + 300 − 3 + 3 = 800.
                        HJERRW(178, OUTCNT) = (Val(k00_20 + k00_21 - k00_28 + (k00_29 + k00_30))).ToString("#,0")
                        HJERRW(258, OUTCNT) = If(jDR1("tb1_J0376") + 0 = k00_20 + k00_21 - k00_28 + (k00_29 + k00_30), "○", "×")
                    Else
                        HJERRW(18, OUTCNT) = "EJ11022"
                        HJERRW(98, OUTCNT) = (Val(jDR1("tb1_J0376") + 0)).ToString("#,0")
                        ' Uses the untruncated J5371 and J5401 instead of the truncated weighted
                        ' values. Example: 500 + 300 − 40 + 25 = 785.
                        HJERRW(178, OUTCNT) = (Val(k00_20 + k00_21 - k00_26 + k00_27)).ToString("#,0")
                        HJERRW(258, OUTCNT) = If(jDR1("tb1_J0376") + 0 = k00_20 + k00_21 - k00_26 + k00_27, "○", "×")
                    End If
                    ' EJ11026 compares J0361 with the DIV 02 plus DIV 03 J0554 values, which sit
                    ' in slots 10 and 11.
                    HJERRW(19, OUTCNT) = "EJ11026"
                    HJERRW(99, OUTCNT) = (Val(jDR1("tb1_J0361") + 0)).ToString("#,0")
                    HJERRW(179, OUTCNT) = (Val(k00_34)).ToString("#,0")
                    HJERRW(259, OUTCNT) = If(jDR1("tb1_J0361") + 0 = k00_34, "○", "×")

                End While
            End If

            ' Setting the reader to Nothing after disposing it keeps the Finally block from
            ' disposing it a second time on the normal path.
            jDR1.Dispose()
            jDR1 = Nothing

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message gets the method
            ' name as a prefix.
            Throw New Exception("J11CHK " & ex.Message, ex)
        Finally
            If jDR1 IsNot Nothing Then
                jDR1.Dispose()
            End If
        End Try

        ' Reached only when no exception was thrown, including when the query returns no rows.
        J11CHK = True

    End Function
#End Region

End Class
