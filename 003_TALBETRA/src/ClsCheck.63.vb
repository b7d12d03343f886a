' Checks one data set for the NENDO in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Each JISY0933 row that
' passes the filter is joined with the JISY08F32D row that has the same NENDO, TCD and HCD, and
' produces one new column in HJERRW, the two-dimensional array that lives outside this method,
' whose column counter OUTCNT is advanced once per row. A column holds the row's keys, a fixed
' number and label, and then up to eighty checks stored in four parallel bands: check code, left
' value, right value or target text, and a mark. There are four kinds of check: a JISY0933 figure
' must equal its JISY08F32D counterpart; a figure must be non-negative, or not below (or strictly
' above) a partner; a total must equal the sum of four parts; or a two-place ratio must lie from
' 0.70 up to but not including 0.90. The globals used in the query and the dbj connection object
' must be ready before the call, and the argument picks between one HCD and every flagged HCD.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ''' <summary>
    ''' 市町村分（提供用）
    ''' </summary>
    Public Function J07034CHK(ByVal g選択 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can reach it and dispose it, even
        ' when the query or one of the per-row conversions throws.
        Dim RS4 As OdbcDataReader = Nothing
        ' The query is built as literal text. gﾈﾝﾄﾞ goes in as a quoted string, while TCD, HCD and
        ' g選択 go in as unquoted numbers, so their values end up directly in the statement.
        Dim strSQL As String = ""

        ' Every column gets a tb1_ or tb2_ alias. Both tables carry NENDO, TCD, HCD and J0151, and
        ' without the prefixes RS4("tb1_J0151") and RS4("tb2_J0151") could not be told apart by
        ' name.
        strSQL = "SELECT "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TUKI As tb1_TUKI"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0021 As tb1_J0021"
        strSQL += ", tb1.J0022 As tb1_J0022"
        strSQL += ", tb1.J0023 As tb1_J0023"
        strSQL += ", tb1.J0025 As tb1_J0025"
        strSQL += ", tb1.J0026 As tb1_J0026"
        strSQL += ", tb1.J0027 As tb1_J0027"
        strSQL += ", tb1.J0028 As tb1_J0028"
        strSQL += ", tb1.J0029 As tb1_J0029"
        strSQL += ", tb1.J0031 As tb1_J0031"
        strSQL += ", tb1.J0032 As tb1_J0032"
        strSQL += ", tb1.J0033 As tb1_J0033"
        strSQL += ", tb1.J0037 As tb1_J0037"
        strSQL += ", tb1.J0041 As tb1_J0041"
        strSQL += ", tb1.J0042 As tb1_J0042"
        strSQL += ", tb1.J0043 As tb1_J0043"
        strSQL += ", tb1.J0045 As tb1_J0045"
        strSQL += ", tb1.J0046 As tb1_J0046"
        strSQL += ", tb1.J0047 As tb1_J0047"
        strSQL += ", tb1.J0048 As tb1_J0048"
        strSQL += ", tb1.J0049 As tb1_J0049"
        strSQL += ", tb1.J0051 As tb1_J0051"
        strSQL += ", tb1.J0052 As tb1_J0052"
        strSQL += ", tb1.J0053 As tb1_J0053"
        strSQL += ", tb1.J0057 As tb1_J0057"
        strSQL += ", tb1.J0061 As tb1_J0061"
        strSQL += ", tb1.J0062 As tb1_J0062"
        strSQL += ", tb1.J0071 As tb1_J0071"
        strSQL += ", tb1.J0072 As tb1_J0072"
        strSQL += ", tb1.J0081 As tb1_J0081"
        strSQL += ", tb1.J0082 As tb1_J0082"
        strSQL += ", tb1.J0083 As tb1_J0083"
        strSQL += ", tb1.J0085 As tb1_J0085"
        strSQL += ", tb1.J0086 As tb1_J0086"
        strSQL += ", tb1.J0088 As tb1_J0088"
        strSQL += ", tb1.J0089 As tb1_J0089"
        strSQL += ", tb1.J0091 As tb1_J0091"
        strSQL += ", tb1.J0092 As tb1_J0092"
        strSQL += ", tb1.J0101 As tb1_J0101"
        strSQL += ", tb1.J0102 As tb1_J0102"
        strSQL += ", tb1.J0103 As tb1_J0103"
        strSQL += ", tb1.J0105 As tb1_J0105"
        strSQL += ", tb1.J0106 As tb1_J0106"
        strSQL += ", tb1.J0108 As tb1_J0108"
        strSQL += ", tb1.J0109 As tb1_J0109"
        strSQL += ", tb1.J0111 As tb1_J0111"
        strSQL += ", tb1.J0112 As tb1_J0112"
        strSQL += ", tb1.J0121 As tb1_J0121"
        strSQL += ", tb1.J0122 As tb1_J0122"
        strSQL += ", tb1.J0131 As tb1_J0131"
        strSQL += ", tb1.J0132 As tb1_J0132"
        strSQL += ", tb1.J0133 As tb1_J0133"
        strSQL += ", tb1.J0137 As tb1_J0137"
        strSQL += ", tb1.J0141 As tb1_J0141"
        strSQL += ", tb1.J0142 As tb1_J0142"
        strSQL += ", tb1.J0143 As tb1_J0143"
        strSQL += ", tb1.J0147 As tb1_J0147"
        strSQL += ", tb1.J0151 As tb1_J0151"
        strSQL += ", tb1.J0152 As tb1_J0152"
        strSQL += ", tb1.J0161 As tb1_J0161"
        strSQL += ", tb1.J0162 As tb1_J0162"
        strSQL += ", tb1.J0163 As tb1_J0163"
        strSQL += ", tb1.J0167 As tb1_J0167"
        strSQL += ", tb1.J0171 As tb1_J0171"
        strSQL += ", tb1.J0172 As tb1_J0172"
        strSQL += ", tb1.J0173 As tb1_J0173"
        strSQL += ", tb1.J0177 As tb1_J0177"
        strSQL += ", tb1.J0181 As tb1_J0181"
        strSQL += ", tb1.J0182 As tb1_J0182"
        strSQL += ", tb1.J0191 As tb1_J0191"
        strSQL += ", tb1.J0192 As tb1_J0192"
        ' The remaining selected columns come from JISY08F32D. When no partner row exists, the
        ' LEFT JOIN returns all of them as NULL, and the loop then treats each one as "0".
        strSQL += ", tb2.J0151 As tb2_J0151"
        strSQL += ", tb2.J1501 As tb2_J1501"
        strSQL += ", tb2.J1502 As tb2_J1502"
        strSQL += ", tb2.J1503 As tb2_J1503"
        strSQL += ", tb2.J1504 As tb2_J1504"
        strSQL += ", tb2.J1505 As tb2_J1505"
        strSQL += ", tb2.J1506 As tb2_J1506"
        strSQL += ", tb2.J1508 As tb2_J1508"
        strSQL += ", tb2.J1509 As tb2_J1509"
        strSQL += ", tb2.J2501 As tb2_J2501"
        strSQL += ", tb2.J2502 As tb2_J2502"
        strSQL += ", tb2.J2503 As tb2_J2503"
        strSQL += ", tb2.J2504 As tb2_J2504"
        strSQL += ", tb2.J2505 As tb2_J2505"
        strSQL += ", tb2.J2506 As tb2_J2506"
        strSQL += ", tb2.J2508 As tb2_J2508"
        strSQL += ", tb2.J2509 As tb2_J2509"
        strSQL += ", tb2.J3501 As tb2_J3501"
        strSQL += ", tb2.J3502 As tb2_J3502"
        strSQL += ", tb2.J3503 As tb2_J3503"
        strSQL += ", tb2.J3504 As tb2_J3504"
        strSQL += ", tb2.J3505 As tb2_J3505"
        strSQL += ", tb2.J3508 As tb2_J3508"
        strSQL += ", tb2.J3509 As tb2_J3509"
        strSQL += ", tb2.J4501 As tb2_J4501"
        strSQL += ", tb2.J4502 As tb2_J4502"
        strSQL += ", tb2.J4503 As tb2_J4503"
        strSQL += ", tb2.J4504 As tb2_J4504"
        strSQL += ", tb2.J4505 As tb2_J4505"
        strSQL += ", tb2.J4508 As tb2_J4508"
        strSQL += ", tb2.J4509 As tb2_J4509"
        strSQL += " FROM JISY0933 As tb1 "
        ' A LEFT JOIN keeps every JISY0933 row that passes the filter even if it has no partner
        ' row. The equality checks for such a row then compare the JISY0933 figures against zero
        ' instead of dropping the column.
        strSQL += " LEFT JOIN JISY08F32D As tb2"
        ' The join matches on all three keys. If JISY08F32D held several rows for one
        ' NENDO/TCD/HCD, each would produce its own result row and therefore its own HJERRW
        ' column.
        strSQL += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' SQL AND binds tighter than OR, so the inner test reads (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND g選択=0) OR
        ' (SEL = 1 AND g選択=1). With g選択 = 0 the text becomes "0=0" and "0=1", so only the one HCD
        ' qualifies. With 1, every HCD whose 保険者マスタ row has SEL = 1 qualifies, and a row with no
        ' master entry gives NULL and is excluded. Any other value matches nothing. The BETWEEN
        ' bounds are numeric, so HCD must also lie from 1 to 299.
        strSQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        ' False is set first and True only after the Try block finishes. Any exception is
        ' rethrown, so the function either returns True or throws; an empty result also returns
        ' True.
        J07034CHK = False
        Try
            ' The returned reader moves forward only. Each Read in the loop below advances to the
            ' next joined row, and columns are fetched by their alias names.
            RS4 = dbj.ExecuteSql2(strSQL)
            ' When the query finds no rows, the loop is skipped entirely and neither OUTCNT nor
            ' HJERRW is touched.
            If RS4.HasRows Then
                While RS4.Read()
                    ' CDate throws when NENDO cannot be converted to a date. Inside the Try, that
                    ' ends the whole run through the Catch before this row's column is written.
                    Dim wkNENDO As Date = CDate(RS4("tb1_NENDO"))
                    ' A bound of 31 gives 32 slots. Indexes 0 to 30 receive the 31 JISY08F32D
                    ' values in the same order as the tb2 columns in the SELECT list.
                    Dim h_3_1_1(31) As String

                    Dim i As Integer
                    ' Every slot starts as "0". A NULL from the LEFT JOIN therefore leaves "0" in
                    ' place, and Val later turns it into the number 0 instead of failing on
                    ' DBNull.
                    For i = 0 To 31
                        h_3_1_1(i) = "0"
                    Next

                    ' This test is always true inside the loop, because Read has just returned a
                    ' row.
                    If RS4.HasRows Then
                        ' Each assignment turns the column value into a String by implicit
                        ' conversion. Val turns it back into a number further down. Slot n feeds
                        ' the variable h_3_9_(n+1)_1, so any column added or removed here shifts
                        ' every later check.
                        If IsDBNull(RS4("tb2_J0151")) = False Then
                            h_3_1_1(0) = RS4("tb2_J0151")
                        End If
                        If IsDBNull(RS4("tb2_J1501")) = False Then
                            h_3_1_1(1) = RS4("tb2_J1501")
                        End If
                        If IsDBNull(RS4("tb2_J1502")) = False Then
                            h_3_1_1(2) = RS4("tb2_J1502")
                        End If
                        If IsDBNull(RS4("tb2_J1503")) = False Then
                            h_3_1_1(3) = RS4("tb2_J1503")
                        End If
                        If IsDBNull(RS4("tb2_J1504")) = False Then
                            h_3_1_1(4) = RS4("tb2_J1504")
                        End If
                        If IsDBNull(RS4("tb2_J1505")) = False Then
                            h_3_1_1(5) = RS4("tb2_J1505")
                        End If
                        If IsDBNull(RS4("tb2_J1506")) = False Then
                            h_3_1_1(6) = RS4("tb2_J1506")
                        End If
                        If IsDBNull(RS4("tb2_J1508")) = False Then
                            h_3_1_1(7) = RS4("tb2_J1508")
                        End If
                        If IsDBNull(RS4("tb2_J1509")) = False Then
                            h_3_1_1(8) = RS4("tb2_J1509")
                        End If
                        ' Slots 9 to 16 hold the J25xx group, which the EJ73411–EJ73419 checks
                        ' compare with the J004x columns of JISY0933.
                        If IsDBNull(RS4("tb2_J2501")) = False Then
                            h_3_1_1(9) = RS4("tb2_J2501")
                        End If
                        If IsDBNull(RS4("tb2_J2502")) = False Then
                            h_3_1_1(10) = RS4("tb2_J2502")
                        End If
                        If IsDBNull(RS4("tb2_J2503")) = False Then
                            h_3_1_1(11) = RS4("tb2_J2503")
                        End If
                        If IsDBNull(RS4("tb2_J2504")) = False Then
                            h_3_1_1(12) = RS4("tb2_J2504")
                        End If
                        If IsDBNull(RS4("tb2_J2505")) = False Then
                            h_3_1_1(13) = RS4("tb2_J2505")
                        End If
                        If IsDBNull(RS4("tb2_J2506")) = False Then
                            h_3_1_1(14) = RS4("tb2_J2506")
                        End If
                        If IsDBNull(RS4("tb2_J2508")) = False Then
                            h_3_1_1(15) = RS4("tb2_J2508")
                        End If
                        If IsDBNull(RS4("tb2_J2509")) = False Then
                            h_3_1_1(16) = RS4("tb2_J2509")
                        End If
                        ' Slots 17 to 23 hold the J35xx group. Unlike the J15xx and J25xx groups,
                        ' it has no 06 column, which is why the J45xx group that follows starts at
                        ' slot 24.
                        If IsDBNull(RS4("tb2_J3501")) = False Then
                            h_3_1_1(17) = RS4("tb2_J3501")
                        End If
                        If IsDBNull(RS4("tb2_J3502")) = False Then
                            h_3_1_1(18) = RS4("tb2_J3502")
                        End If
                        If IsDBNull(RS4("tb2_J3503")) = False Then
                            h_3_1_1(19) = RS4("tb2_J3503")
                        End If
                        If IsDBNull(RS4("tb2_J3504")) = False Then
                            h_3_1_1(20) = RS4("tb2_J3504")
                        End If
                        If IsDBNull(RS4("tb2_J3505")) = False Then
                            h_3_1_1(21) = RS4("tb2_J3505")
                        End If
                        If IsDBNull(RS4("tb2_J3508")) = False Then
                            h_3_1_1(22) = RS4("tb2_J3508")
                        End If
                        If IsDBNull(RS4("tb2_J3509")) = False Then
                            h_3_1_1(23) = RS4("tb2_J3509")
                        End If
                        If IsDBNull(RS4("tb2_J4501")) = False Then
                            h_3_1_1(24) = RS4("tb2_J4501")
                        End If
                        If IsDBNull(RS4("tb2_J4502")) = False Then
                            h_3_1_1(25) = RS4("tb2_J4502")
                        End If
                        If IsDBNull(RS4("tb2_J4503")) = False Then
                            h_3_1_1(26) = RS4("tb2_J4503")
                        End If
                        If IsDBNull(RS4("tb2_J4504")) = False Then
                            h_3_1_1(27) = RS4("tb2_J4504")
                        End If
                        If IsDBNull(RS4("tb2_J4505")) = False Then
                            h_3_1_1(28) = RS4("tb2_J4505")
                        End If
                        If IsDBNull(RS4("tb2_J4508")) = False Then
                            h_3_1_1(29) = RS4("tb2_J4508")
                        End If
                        If IsDBNull(RS4("tb2_J4509")) = False Then
                            h_3_1_1(30) = RS4("tb2_J4509")
                        End If

                    End If

                    ' VB's If operator evaluates only the branch it chooses, so the division runs
                    ' only when the denominator is non-zero; a zero denominator yields 0. The
                    ' quotient is rounded to two places with banker's rounding. For example, J0012
                    ' = 7 and J0011 = 8 give 0.875, which rounds to the even neighbour 0.88.
                    Dim h_3_7_1_a As Decimal = If(RS4("tb1_J0011") <> 0, Math.Round(RS4("tb1_J0012") / RS4("tb1_J0011"), 2, MidpointRounding.ToEven), 0)
                    Dim h_3_7_2_a As Decimal = If(RS4("tb1_J0021") <> 0, Math.Round(RS4("tb1_J0022") / RS4("tb1_J0021"), 2, MidpointRounding.ToEven), 0)
                    Dim h_3_7_3_a As Decimal = If(RS4("tb1_J0031") <> 0, Math.Round(RS4("tb1_J0032") / RS4("tb1_J0031"), 2, MidpointRounding.ToEven), 0)
                    Dim h_3_7_4_a As Decimal = If(RS4("tb1_J0041") <> 0, Math.Round(RS4("tb1_J0042") / RS4("tb1_J0041"), 2, MidpointRounding.ToEven), 0)
                    Dim h_3_7_5_a As Decimal = If(RS4("tb1_J0051") <> 0, Math.Round(RS4("tb1_J0052") / RS4("tb1_J0051"), 2, MidpointRounding.ToEven), 0)

                    ' The same ratio rule applies to the J013x, J014x, J016x and J017x pairs.
                    ' J0151 and J0152 get no ratio; they appear only inside the sums checked by
                    ' EJ73449 and EJ73450.
                    Dim h_3_8_1_a As Decimal = If(RS4("tb1_J0131") <> 0, Math.Round(RS4("tb1_J0132") / RS4("tb1_J0131"), 2, MidpointRounding.ToEven), 0)
                    Dim h_3_8_2_a As Decimal = If(RS4("tb1_J0141") <> 0, Math.Round(RS4("tb1_J0142") / RS4("tb1_J0141"), 2, MidpointRounding.ToEven), 0)
                    Dim h_3_8_4_a As Decimal = If(RS4("tb1_J0161") <> 0, Math.Round(RS4("tb1_J0162") / RS4("tb1_J0161"), 2, MidpointRounding.ToEven), 0)
                    Dim h_3_8_5_a As Decimal = If(RS4("tb1_J0171") <> 0, Math.Round(RS4("tb1_J0172") / RS4("tb1_J0171"), 2, MidpointRounding.ToEven), 0)

                    ' Val parses each string into a Double, which is stored here as a Decimal.
                    ' These 31 values are the right-hand sides of the equality checks
                    ' EJ73401–EJ73443, taken in slot order 0 to 30.
                    Dim h_3_9_1_1 As Decimal = Val(h_3_1_1(0))
                    Dim h_3_9_2_1 As Decimal = Val(h_3_1_1(1))
                    Dim h_3_9_3_1 As Decimal = Val(h_3_1_1(2))
                    Dim h_3_9_4_1 As Decimal = Val(h_3_1_1(3))
                    Dim h_3_9_5_1 As Decimal = Val(h_3_1_1(4))
                    Dim h_3_9_6_1 As Decimal = Val(h_3_1_1(5))
                    Dim h_3_9_7_1 As Decimal = Val(h_3_1_1(6))
                    Dim h_3_9_8_1 As Decimal = Val(h_3_1_1(7))
                    Dim h_3_9_9_1 As Decimal = Val(h_3_1_1(8))
                    Dim h_3_9_10_1 As Decimal = Val(h_3_1_1(9))
                    Dim h_3_9_11_1 As Decimal = Val(h_3_1_1(10))
                    Dim h_3_9_12_1 As Decimal = Val(h_3_1_1(11))
                    Dim h_3_9_13_1 As Decimal = Val(h_3_1_1(12))
                    Dim h_3_9_14_1 As Decimal = Val(h_3_1_1(13))
                    Dim h_3_9_15_1 As Decimal = Val(h_3_1_1(14))
                    Dim h_3_9_16_1 As Decimal = Val(h_3_1_1(15))
                    Dim h_3_9_17_1 As Decimal = Val(h_3_1_1(16))
                    Dim h_3_9_18_1 As Decimal = Val(h_3_1_1(17))
                    Dim h_3_9_19_1 As Decimal = Val(h_3_1_1(18))
                    Dim h_3_9_20_1 As Decimal = Val(h_3_1_1(19))
                    Dim h_3_9_21_1 As Decimal = Val(h_3_1_1(20))
                    Dim h_3_9_22_1 As Decimal = Val(h_3_1_1(21))
                    Dim h_3_9_23_1 As Decimal = Val(h_3_1_1(22))
                    Dim h_3_9_24_1 As Decimal = Val(h_3_1_1(23))
                    Dim h_3_9_25_1 As Decimal = Val(h_3_1_1(24))
                    Dim h_3_9_26_1 As Decimal = Val(h_3_1_1(25))
                    Dim h_3_9_27_1 As Decimal = Val(h_3_1_1(26))
                    Dim h_3_9_28_1 As Decimal = Val(h_3_1_1(27))
                    Dim h_3_9_29_1 As Decimal = Val(h_3_1_1(28))
                    Dim h_3_9_30_1 As Decimal = Val(h_3_1_1(29))
                    Dim h_3_9_31_1 As Decimal = Val(h_3_1_1(30))

                    ' Every joined row takes the next column, so results from earlier calls that
                    ' share OUTCNT and HJERRW stay in place and this method's rows are appended
                    ' after them.
                    OUTCNT = OUTCNT + 1
                    ' With Preserve, only the last dimension of an array may change size. The
                    ' first bound must therefore stay 400 wherever HJERRW is resized, or the ReDim
                    ' throws. This method fills rows 0 to 325 and leaves rows 326 to 400 alone.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Rows 0 to 3 of the column carry the key values of the JISY0933 row, so that
                    ' each result column can be traced back to its source row.
                    HJERRW(0, OUTCNT) = RS4("tb1_NENDO") '年度
                    ' Only TUKI is checked for NULL here; a NULL is stored as an empty string.
                    ' NENDO, TCD and HCD are assigned as read.
                    If IsDBNull(RS4("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = RS4("tb1_TUKI") '月
                    Else
                        HJERRW(1, OUTCNT) = "" '月
                    End If
                    HJERRW(2, OUTCNT) = RS4("tb1_TCD") '都道府県
                    HJERRW(3, OUTCNT) = RS4("tb1_HCD") '保険者

                    ' Rows 4 and 5 are identical for every column this method writes, which
                    ' distinguishes its output from other columns in the shared array.
                    HJERRW(4, OUTCNT) = 504
                    HJERRW(5, OUTCNT) = "様式第７－３（その４）"
                    ' Rows 6 to 85 hold check codes. For a code in row k, row k+80 holds the left
                    ' value, row k+160 the right value or target, and row k+240 the mark. EJ73401
                    ' therefore occupies rows 6, 86, 166 and 246.
                    HJERRW(6, OUTCNT) = "EJ73401"
                    ' This check is the only one shown with eight decimals. For example, 1234.5 is
                    ' displayed as "1,234.50000000".
                    HJERRW(86, OUTCNT) = Val(RS4("tb1_J0001") + 0).ToString("#,0.00000000")
                    HJERRW(166, OUTCNT) = Val(h_3_9_1_1).ToString("#,0.00000000")
                    ' ○ means the check passed. Equality checks use × on failure, while range and
                    ' ordering checks use △. The comparison uses the unformatted numbers, so a
                    ' difference smaller than the displayed precision still gives × next to
                    ' identical-looking text.
                    HJERRW(246, OUTCNT) = If(RS4("tb1_J0001") + 0 = h_3_9_1_1, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ73402"
                    ' The "#,0" format rounds to a whole number and adds group separators, so
                    ' 12345.6 is displayed as "12,346". The mark beside it is still computed from
                    ' the unrounded value.
                    HJERRW(87, OUTCNT) = Val(RS4("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(h_3_9_2_1).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(RS4("tb1_J0021") + 0 = h_3_9_2_1, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ73403"
                    HJERRW(88, OUTCNT) = Val(RS4("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(h_3_9_3_1).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(RS4("tb1_J0022") + 0 = h_3_9_3_1, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ73404"
                    HJERRW(89, OUTCNT) = Val(RS4("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(h_3_9_4_1).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(RS4("tb1_J0023") + 0 = h_3_9_4_1, "○", "×")
                    ' Row 10 is blanked in all four bands, so the codes go from EJ73404 straight
                    ' to EJ73406. Slot 4 of the tb2 values feeds EJ73406.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""
                    HJERRW(11, OUTCNT) = "EJ73406"
                    HJERRW(91, OUTCNT) = Val(RS4("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(h_3_9_5_1).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(RS4("tb1_J0025") + 0 = h_3_9_5_1, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ73407"
                    HJERRW(92, OUTCNT) = Val(RS4("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(h_3_9_6_1).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(RS4("tb1_J0026") + 0 = h_3_9_6_1, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ73408"
                    HJERRW(93, OUTCNT) = Val(RS4("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(h_3_9_7_1).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(RS4("tb1_J0027") + 0 = h_3_9_7_1, "○", "×")
                    HJERRW(14, OUTCNT) = "EJ73409"
                    HJERRW(94, OUTCNT) = Val(RS4("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(h_3_9_8_1).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(RS4("tb1_J0028") + 0 = h_3_9_8_1, "○", "×")
                    HJERRW(15, OUTCNT) = "EJ73410"
                    HJERRW(95, OUTCNT) = Val(RS4("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(h_3_9_9_1).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(RS4("tb1_J0029") + 0 = h_3_9_9_1, "○", "×")
                    ' From here on the JISY0933 side moves to the J004x group, while the
                    ' JISY08F32D side continues with slot 9 (J2501). A change to either column
                    ' list must keep these pairs aligned.
                    HJERRW(16, OUTCNT) = "EJ73411"
                    HJERRW(96, OUTCNT) = Val(RS4("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(h_3_9_10_1).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(RS4("tb1_J0041") + 0 = h_3_9_10_1, "○", "×")
                    HJERRW(17, OUTCNT) = "EJ73412"
                    HJERRW(97, OUTCNT) = Val(RS4("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(h_3_9_11_1).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(RS4("tb1_J0042") + 0 = h_3_9_11_1, "○", "×")
                    HJERRW(18, OUTCNT) = "EJ73413"
                    HJERRW(98, OUTCNT) = Val(RS4("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(h_3_9_12_1).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(RS4("tb1_J0043") + 0 = h_3_9_12_1, "○", "×")
                    ' Row 19 is blanked the same way, which skips EJ73414. The next check,
                    ' EJ73415, uses slot 13.
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""
                    HJERRW(20, OUTCNT) = "EJ73415"
                    HJERRW(100, OUTCNT) = Val(RS4("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(h_3_9_13_1).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(RS4("tb1_J0045") + 0 = h_3_9_13_1, "○", "×")
                    HJERRW(21, OUTCNT) = "EJ73416"
                    HJERRW(101, OUTCNT) = Val(RS4("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(h_3_9_14_1).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(RS4("tb1_J0046") + 0 = h_3_9_14_1, "○", "×")
                    HJERRW(22, OUTCNT) = "EJ73417"
                    HJERRW(102, OUTCNT) = Val(RS4("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(h_3_9_15_1).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(RS4("tb1_J0047") + 0 = h_3_9_15_1, "○", "×")
                    HJERRW(23, OUTCNT) = "EJ73418"
                    HJERRW(103, OUTCNT) = Val(RS4("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(h_3_9_16_1).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(RS4("tb1_J0048") + 0 = h_3_9_16_1, "○", "×")
                    HJERRW(24, OUTCNT) = "EJ73419"
                    HJERRW(104, OUTCNT) = Val(RS4("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(h_3_9_17_1).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(RS4("tb1_J0049") + 0 = h_3_9_17_1, "○", "×")
                    ' EJ73420 to EJ73424 only require the figure to be zero or more, and the
                    ' target band shows "0". For example, a J0013 value of −1 gives △.
                    HJERRW(25, OUTCNT) = "EJ73420"
                    HJERRW(105, OUTCNT) = Val(RS4("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(RS4("tb1_J0013") + 0 >= 0, "○", "△")
                    HJERRW(26, OUTCNT) = "EJ73421"
                    ' J0023 is also compared for equality in EJ73404, so one column can produce
                    ' both × and △ marks in the same result column.
                    HJERRW(106, OUTCNT) = Val(RS4("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(RS4("tb1_J0023") + 0 >= 0, "○", "△")
                    HJERRW(27, OUTCNT) = "EJ73422"
                    HJERRW(107, OUTCNT) = Val(RS4("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(RS4("tb1_J0033") + 0 >= 0, "○", "△")
                    HJERRW(28, OUTCNT) = "EJ73423"
                    HJERRW(108, OUTCNT) = Val(RS4("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(RS4("tb1_J0043") + 0 >= 0, "○", "△")
                    HJERRW(29, OUTCNT) = "EJ73424"
                    HJERRW(109, OUTCNT) = Val(RS4("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(RS4("tb1_J0053") + 0 >= 0, "○", "△")
                    ' EJ73425 to EJ73429 require each J00x1 value to be no smaller than its J00x7
                    ' partner. Equal values pass, so 100 against 100 gives ○.
                    HJERRW(30, OUTCNT) = "EJ73425"
                    HJERRW(110, OUTCNT) = Val(RS4("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(RS4("tb1_J0017") + 0).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(RS4("tb1_J0011") + 0 >= RS4("tb1_J0017") + 0, "○", "△")
                    HJERRW(31, OUTCNT) = "EJ73426"
                    HJERRW(111, OUTCNT) = Val(RS4("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(RS4("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(RS4("tb1_J0021") + 0 >= RS4("tb1_J0027") + 0, "○", "△")
                    HJERRW(32, OUTCNT) = "EJ73427"
                    HJERRW(112, OUTCNT) = Val(RS4("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(RS4("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(RS4("tb1_J0031") + 0 >= RS4("tb1_J0037") + 0, "○", "△")
                    HJERRW(33, OUTCNT) = "EJ73428"
                    HJERRW(113, OUTCNT) = Val(RS4("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(RS4("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(RS4("tb1_J0041") + 0 >= RS4("tb1_J0047") + 0, "○", "△")
                    HJERRW(34, OUTCNT) = "EJ73429"
                    HJERRW(114, OUTCNT) = Val(RS4("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(RS4("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(RS4("tb1_J0051") + 0 >= RS4("tb1_J0057") + 0, "○", "△")
                    ' EJ73430 to EJ73443 compare the J008x and J010x columns with slots 17 to 30
                    ' (the J35xx and J45xx groups): J0081 with J3501 through J0089 with J3509,
                    ' then J0101 with J4501 through J0109 with J4509.
                    HJERRW(35, OUTCNT) = "EJ73430"
                    HJERRW(115, OUTCNT) = Val(RS4("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(h_3_9_18_1).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(RS4("tb1_J0081") + 0 = h_3_9_18_1, "○", "×")
                    HJERRW(36, OUTCNT) = "EJ73431"
                    HJERRW(116, OUTCNT) = Val(RS4("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(h_3_9_19_1).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(RS4("tb1_J0082") + 0 = h_3_9_19_1, "○", "×")
                    HJERRW(37, OUTCNT) = "EJ73432"
                    HJERRW(117, OUTCNT) = Val(RS4("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(h_3_9_20_1).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(RS4("tb1_J0083") + 0 = h_3_9_20_1, "○", "×")
                    HJERRW(38, OUTCNT) = "EJ73433"
                    HJERRW(118, OUTCNT) = Val(RS4("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(h_3_9_21_1).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(RS4("tb1_J0085") + 0 = h_3_9_21_1, "○", "×")
                    HJERRW(39, OUTCNT) = "EJ73434"
                    HJERRW(119, OUTCNT) = Val(RS4("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(h_3_9_22_1).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(RS4("tb1_J0086") + 0 = h_3_9_22_1, "○", "×")
                    HJERRW(40, OUTCNT) = "EJ73435"
                    HJERRW(120, OUTCNT) = Val(RS4("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(h_3_9_23_1).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(RS4("tb1_J0088") + 0 = h_3_9_23_1, "○", "×")
                    HJERRW(41, OUTCNT) = "EJ73436"
                    HJERRW(121, OUTCNT) = Val(RS4("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(h_3_9_24_1).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(RS4("tb1_J0089") + 0 = h_3_9_24_1, "○", "×")
                    HJERRW(42, OUTCNT) = "EJ73437"
                    HJERRW(122, OUTCNT) = Val(RS4("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(h_3_9_25_1).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(RS4("tb1_J0101") + 0 = h_3_9_25_1, "○", "×")
                    HJERRW(43, OUTCNT) = "EJ73438"
                    HJERRW(123, OUTCNT) = Val(RS4("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(h_3_9_26_1).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(RS4("tb1_J0102") + 0 = h_3_9_26_1, "○", "×")
                    HJERRW(44, OUTCNT) = "EJ73439"
                    HJERRW(124, OUTCNT) = Val(RS4("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(h_3_9_27_1).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(RS4("tb1_J0103") + 0 = h_3_9_27_1, "○", "×")
                    HJERRW(45, OUTCNT) = "EJ73440"
                    HJERRW(125, OUTCNT) = Val(RS4("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(h_3_9_28_1).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(RS4("tb1_J0105") + 0 = h_3_9_28_1, "○", "×")
                    HJERRW(46, OUTCNT) = "EJ73441"
                    HJERRW(126, OUTCNT) = Val(RS4("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(h_3_9_29_1).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(RS4("tb1_J0106") + 0 = h_3_9_29_1, "○", "×")
                    HJERRW(47, OUTCNT) = "EJ73442"
                    HJERRW(127, OUTCNT) = Val(RS4("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(h_3_9_30_1).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(RS4("tb1_J0108") + 0 = h_3_9_30_1, "○", "×")
                    HJERRW(48, OUTCNT) = "EJ73443"
                    HJERRW(128, OUTCNT) = Val(RS4("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(h_3_9_31_1).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(RS4("tb1_J0109") + 0 = h_3_9_31_1, "○", "×")
                    ' The code is filled in only when both values are non-zero, but the values and
                    ' the mark are written every time. The test is strictly greater: J0071 = 5 and
                    ' J0072 = 5 give △. J0071 = 0 and J0072 = 5 give an empty code with a △ mark.
                    HJERRW(49, OUTCNT) = If((RS4("tb1_J0071") + 0 <> 0 And RS4("tb1_J0072") + 0 <> 0), "EJ73444", "")
                    HJERRW(129, OUTCNT) = Val(RS4("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(RS4("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If(RS4("tb1_J0071") + 0 > RS4("tb1_J0072") + 0, "○", "△")
                    HJERRW(50, OUTCNT) = If((RS4("tb1_J0081") + 0 <> 0 And RS4("tb1_J0082") + 0 <> 0), "EJ73445", "")
                    HJERRW(130, OUTCNT) = Val(RS4("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(RS4("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(RS4("tb1_J0081") + 0 > RS4("tb1_J0082") + 0, "○", "△")
                    HJERRW(51, OUTCNT) = If((RS4("tb1_J0091") + 0 <> 0 And RS4("tb1_J0092") + 0 <> 0), "EJ73446", "")
                    HJERRW(131, OUTCNT) = Val(RS4("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(RS4("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(RS4("tb1_J0091") + 0 > RS4("tb1_J0092") + 0, "○", "△")
                    HJERRW(52, OUTCNT) = If((RS4("tb1_J0101") + 0 <> 0 And RS4("tb1_J0102") + 0 <> 0), "EJ73447", "")
                    HJERRW(132, OUTCNT) = Val(RS4("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(RS4("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(RS4("tb1_J0101") + 0 > RS4("tb1_J0102") + 0, "○", "△")
                    HJERRW(53, OUTCNT) = If((RS4("tb1_J0111") + 0 <> 0 And RS4("tb1_J0112") + 0 <> 0), "EJ73448", "")
                    HJERRW(133, OUTCNT) = Val(RS4("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(RS4("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(RS4("tb1_J0111") + 0 > RS4("tb1_J0112") + 0, "○", "△")
                    ' EJ73449 and EJ73450 check that a total equals the sum of four part columns.
                    HJERRW(54, OUTCNT) = "EJ73449"
                    HJERRW(134, OUTCNT) = Val(RS4("tb1_J0191") + 0).ToString("#,0")
                    ' The target band shows the sum itself. For example, parts of 10, 20, 30 and
                    ' 40 are shown as "100", and J0191 must then be exactly 100 to get ○.
                    HJERRW(214, OUTCNT) = Val(RS4("tb1_J0061") + RS4("tb1_J0121") + RS4("tb1_J0151") + RS4("tb1_J0181") + 0).ToString("#,0")
                    ' All four parts are added before the comparison. A NULL in any of them
                    ' therefore affects the whole sum, not just one term.
                    HJERRW(294, OUTCNT) = If(RS4("tb1_J0191") + 0 = RS4("tb1_J0061") + RS4("tb1_J0121") + RS4("tb1_J0151") + RS4("tb1_J0181") + 0, "○", "×")
                    HJERRW(55, OUTCNT) = "EJ73450"
                    HJERRW(135, OUTCNT) = Val(RS4("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(RS4("tb1_J0062") + RS4("tb1_J0122") + RS4("tb1_J0152") + RS4("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(RS4("tb1_J0192") + 0 = RS4("tb1_J0062") + RS4("tb1_J0122") + RS4("tb1_J0152") + RS4("tb1_J0182") + 0, "○", "×")
                    ' EJ73451 to EJ73454 apply the same non-negative rule as EJ73420–EJ73424, here
                    ' to the J013x, J014x, J016x and J017x groups.
                    HJERRW(56, OUTCNT) = "EJ73451"
                    HJERRW(136, OUTCNT) = Val(RS4("tb1_J0133") + 0).ToString("#,0") '０以上
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0") '０以上
                    HJERRW(296, OUTCNT) = If(RS4("tb1_J0133") + 0 >= 0, "○", "△")
                    HJERRW(57, OUTCNT) = "EJ73452"
                    HJERRW(137, OUTCNT) = Val(RS4("tb1_J0143") + 0).ToString("#,0") '０以上
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0") '０以上
                    HJERRW(297, OUTCNT) = If(RS4("tb1_J0143") + 0 >= 0, "○", "△")
                    HJERRW(58, OUTCNT) = "EJ73453"
                    HJERRW(138, OUTCNT) = Val(RS4("tb1_J0163") + 0).ToString("#,0") '０以上
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0") '０以上
                    HJERRW(298, OUTCNT) = If(RS4("tb1_J0163") + 0 >= 0, "○", "△")
                    HJERRW(59, OUTCNT) = "EJ73454"
                    HJERRW(139, OUTCNT) = Val(RS4("tb1_J0173") + 0).ToString("#,0") '０以上
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0") '０以上
                    HJERRW(299, OUTCNT) = If(RS4("tb1_J0173") + 0 >= 0, "○", "△")
                    ' EJ73455 to EJ73458 repeat the not-below rule of EJ73425–EJ73429 for the
                    ' later groups, comparing each J01x1 value with its J01x7 partner.
                    HJERRW(60, OUTCNT) = "EJ73455"
                    HJERRW(140, OUTCNT) = Val(RS4("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(RS4("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(RS4("tb1_J0131") + 0 >= RS4("tb1_J0137") + 0, "○", "△")
                    HJERRW(61, OUTCNT) = "EJ73456"
                    HJERRW(141, OUTCNT) = Val(RS4("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(RS4("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(RS4("tb1_J0141") + 0 >= RS4("tb1_J0147") + 0, "○", "△")
                    HJERRW(62, OUTCNT) = "EJ73457"
                    HJERRW(142, OUTCNT) = Val(RS4("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(RS4("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(RS4("tb1_J0161") + 0 >= RS4("tb1_J0167") + 0, "○", "△")
                    HJERRW(63, OUTCNT) = "EJ73458"
                    HJERRW(143, OUTCNT) = Val(RS4("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(RS4("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(RS4("tb1_J0171") + 0 >= RS4("tb1_J0177") + 0, "○", "△")
                    ' Ratio checks get a code only when the denominator is non-zero. When it is
                    ' zero the ratio is 0, which still writes "0.00" and a △ mark under an empty
                    ' code.
                    HJERRW(72, OUTCNT) = If(RS4("tb1_J0011") <> 0, "EJ73467", "")
                    ' This shows the two-place value already rounded in h_3_7_1_a, so the
                    ' displayed number is exactly the one the mark tests.
                    HJERRW(152, OUTCNT) = Val(h_3_7_1_a + 0).ToString("#,0.00")
                    ' The target reads up to 0.89 because the ratio has two decimals and must be
                    ' below 0.90. A ratio of 0.9 (9/10) gives △, 0.7 (7/10) gives ○, and 0.875
                    ' rounded to 0.88 gives ○.
                    HJERRW(232, OUTCNT) = "0.70 ～ 0.89"
                    ' Both bounds are tested with And, which evaluates both sides. Only the
                    ' resulting Boolean matters here, so no side effect depends on the order.
                    HJERRW(312, OUTCNT) = If(((h_3_7_1_a + 0) >= 0.7 And (h_3_7_1_a + 0) < 0.9), "○", "△")
                    HJERRW(73, OUTCNT) = If(RS4("tb1_J0021") <> 0, "EJ73468", "")
                    HJERRW(153, OUTCNT) = Val(h_3_7_2_a + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(313, OUTCNT) = If(((h_3_7_2_a + 0) >= 0.7 And (h_3_7_2_a + 0) < 0.9), "○", "△")
                    HJERRW(74, OUTCNT) = If(RS4("tb1_J0031") <> 0, "EJ73469", "")
                    HJERRW(154, OUTCNT) = Val(h_3_7_3_a + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(314, OUTCNT) = If(((h_3_7_3_a + 0) >= 0.7 And (h_3_7_3_a + 0) < 0.9), "○", "△")
                    HJERRW(75, OUTCNT) = If(RS4("tb1_J0041") <> 0, "EJ73470", "")
                    HJERRW(155, OUTCNT) = Val(h_3_7_4_a + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(315, OUTCNT) = If(((h_3_7_4_a + 0) >= 0.7 And (h_3_7_4_a + 0) < 0.9), "○", "△")
                    HJERRW(76, OUTCNT) = If(RS4("tb1_J0051") <> 0, "EJ73471", "")
                    HJERRW(156, OUTCNT) = Val(h_3_7_5_a + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(316, OUTCNT) = If(((h_3_7_5_a + 0) >= 0.7 And (h_3_7_5_a + 0) < 0.9), "○", "△")
                    ' Rows 77 to 81 are cleared in all four bands, so the codes jump from EJ73471
                    ' to EJ73477. Rows 64 to 71 and their partner bands are not written by this
                    ' method at all.
                    HJERRW(77, OUTCNT) = ""
                    HJERRW(157, OUTCNT) = ""
                    HJERRW(237, OUTCNT) = ""
                    HJERRW(317, OUTCNT) = ""
                    HJERRW(78, OUTCNT) = ""
                    HJERRW(158, OUTCNT) = ""
                    HJERRW(238, OUTCNT) = ""
                    HJERRW(318, OUTCNT) = ""
                    HJERRW(79, OUTCNT) = ""
                    HJERRW(159, OUTCNT) = ""
                    HJERRW(239, OUTCNT) = ""
                    HJERRW(319, OUTCNT) = ""
                    HJERRW(80, OUTCNT) = ""
                    HJERRW(160, OUTCNT) = ""
                    HJERRW(240, OUTCNT) = ""
                    HJERRW(320, OUTCNT) = ""
                    HJERRW(81, OUTCNT) = ""
                    HJERRW(161, OUTCNT) = ""
                    HJERRW(241, OUTCNT) = ""
                    HJERRW(321, OUTCNT) = ""
                    ' The second ratio group uses the same code-if-non-zero and 0.70-to-0.89 rule
                    ' as EJ73467–EJ73471, applied to the J013x, J014x, J016x and J017x pairs.
                    HJERRW(82, OUTCNT) = If(RS4("tb1_J0131") <> 0, "EJ73477", "")
                    HJERRW(162, OUTCNT) = Val(h_3_8_1_a + 0).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(322, OUTCNT) = If(((h_3_8_1_a + 0) >= 0.7 And (h_3_8_1_a + 0) < 0.9), "○", "△")
                    HJERRW(83, OUTCNT) = If(RS4("tb1_J0141") <> 0, "EJ73478", "")
                    HJERRW(163, OUTCNT) = Val(h_3_8_2_a + 0).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(323, OUTCNT) = If(((h_3_8_2_a + 0) >= 0.7 And (h_3_8_2_a + 0) < 0.9), "○", "△")
                    HJERRW(84, OUTCNT) = If(RS4("tb1_J0161") <> 0, "EJ73479", "")
                    HJERRW(164, OUTCNT) = Val(h_3_8_4_a + 0).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(324, OUTCNT) = If(((h_3_8_4_a + 0) >= 0.7 And (h_3_8_4_a + 0) < 0.9), "○", "△")
                    HJERRW(85, OUTCNT) = If(RS4("tb1_J0171") <> 0, "EJ73480", "")
                    HJERRW(165, OUTCNT) = Val(h_3_8_5_a + 0).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(325, OUTCNT) = If(((h_3_8_5_a + 0) >= 0.7 And (h_3_8_5_a + 0) < 0.9), "○", "△")


                End While
            End If
        Catch ex As Exception
            ' The rethrown exception carries the method name in front of the original message and
            ' keeps the original as its inner exception. A failure partway through a row leaves
            ' OUTCNT already advanced and that column only partly filled.
            Throw New Exception("J07034CHK " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is disposed on every path before the
            ' exception reaches the caller.
            If RS4 IsNot Nothing Then RS4.Dispose()
            RS4 = Nothing
        End Try
        ' Reached only when the Try block finished without throwing, including when no rows
        ' matched.
        J07034CHK = True
    End Function

End Class
