' Cross-checks one year's rows of form 8-2 (part 2) for a prefecture against the related tables
' and appends one result row per record to the shared HJERRW grid. The single function builds one
' SQL statement that joins the main table to three others by year, prefecture code and insurer
' code, then reads each row in turn. Joined values pass through a string buffer so that a missing
' join gives zero, and nine ratios are worked out first. Each check then writes a code, this
' form's value, the value it is compared with and a pass or fail mark into fixed slots of the new
' row. OUTCNT, HJERRW, dbj and the selection globals must be set up by the caller before this
' runs.
Imports System.Drawing.Color
Imports System.Math
Imports System.Data.Odbc
Imports System.Web

Partial Public Class ClsCheck

    ''' <summary>
    ''' J08022CHK 様式第８－２（その２）
    ''' </summary>
    Public Function J08022CHK(ByVal g選択 As Integer) As Boolean
        ' The reader stays Nothing until the query runs, so the Finally block can tell whether
        ' there is anything to dispose.
        Dim dr As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        ' Each tb1 column gets a "tb1_" alias, and the reads below use that alias, so a renamed
        ' alias must be changed in both places.
        SQLSTR = "SELECT "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ", tb1.TUKI As tb1_TUKI"
        SQLSTR += ", tb1.TCD As tb1_TCD"
        SQLSTR += ", tb1.HCD As tb1_HCD"
        SQLSTR += ", tb1.J0001 As tb1_J0001"
        SQLSTR += ", tb1.J0011 As tb1_J0011"
        SQLSTR += ", tb1.J0012 As tb1_J0012"
        SQLSTR += ", tb1.J0013 As tb1_J0013"
        SQLSTR += ", tb1.J0017 As tb1_J0017"
        SQLSTR += ", tb1.J0021 As tb1_J0021"
        SQLSTR += ", tb1.J0022 As tb1_J0022"
        SQLSTR += ", tb1.J0023 As tb1_J0023"
        SQLSTR += ", tb1.J0025 As tb1_J0025"
        SQLSTR += ", tb1.J0026 As tb1_J0026"
        SQLSTR += ", tb1.J0027 As tb1_J0027"
        SQLSTR += ", tb1.J0028 As tb1_J0028"
        SQLSTR += ", tb1.J0029 As tb1_J0029"
        SQLSTR += ", tb1.J0031 As tb1_J0031"
        SQLSTR += ", tb1.J0032 As tb1_J0032"
        SQLSTR += ", tb1.J0033 As tb1_J0033"
        SQLSTR += ", tb1.J0037 As tb1_J0037"
        SQLSTR += ", tb1.J0041 As tb1_J0041"
        SQLSTR += ", tb1.J0042 As tb1_J0042"
        SQLSTR += ", tb1.J0043 As tb1_J0043"
        SQLSTR += ", tb1.J0045 As tb1_J0045"
        SQLSTR += ", tb1.J0046 As tb1_J0046"
        SQLSTR += ", tb1.J0047 As tb1_J0047"
        SQLSTR += ", tb1.J0048 As tb1_J0048"
        SQLSTR += ", tb1.J0049 As tb1_J0049"
        SQLSTR += ", tb1.J0051 As tb1_J0051"
        SQLSTR += ", tb1.J0052 As tb1_J0052"
        SQLSTR += ", tb1.J0053 As tb1_J0053"
        SQLSTR += ", tb1.J0057 As tb1_J0057"
        SQLSTR += ", tb1.J0061 As tb1_J0061"
        SQLSTR += ", tb1.J0062 As tb1_J0062"
        SQLSTR += ", tb1.J0071 As tb1_J0071"
        SQLSTR += ", tb1.J0072 As tb1_J0072"
        SQLSTR += ", tb1.J0081 As tb1_J0081"
        SQLSTR += ", tb1.J0082 As tb1_J0082"
        SQLSTR += ", tb1.J0083 As tb1_J0083"
        SQLSTR += ", tb1.J0085 As tb1_J0085"
        SQLSTR += ", tb1.J0086 As tb1_J0086"
        SQLSTR += ", tb1.J0088 As tb1_J0088"
        SQLSTR += ", tb1.J0089 As tb1_J0089"
        SQLSTR += ", tb1.J0091 As tb1_J0091"
        SQLSTR += ", tb1.J0092 As tb1_J0092"
        SQLSTR += ", tb1.J0101 As tb1_J0101"
        SQLSTR += ", tb1.J0102 As tb1_J0102"
        SQLSTR += ", tb1.J0103 As tb1_J0103"
        SQLSTR += ", tb1.J0105 As tb1_J0105"
        SQLSTR += ", tb1.J0106 As tb1_J0106"
        SQLSTR += ", tb1.J0108 As tb1_J0108"
        SQLSTR += ", tb1.J0109 As tb1_J0109"
        SQLSTR += ", tb1.J0111 As tb1_J0111"
        SQLSTR += ", tb1.J0112 As tb1_J0112"
        SQLSTR += ", tb1.J0121 As tb1_J0121"
        SQLSTR += ", tb1.J0122 As tb1_J0122"
        SQLSTR += ", tb1.J0131 As tb1_J0131"
        SQLSTR += ", tb1.J0132 As tb1_J0132"
        SQLSTR += ", tb1.J0133 As tb1_J0133"
        SQLSTR += ", tb1.J0137 As tb1_J0137"
        SQLSTR += ", tb1.J0141 As tb1_J0141"
        SQLSTR += ", tb1.J0142 As tb1_J0142"
        SQLSTR += ", tb1.J0143 As tb1_J0143"
        SQLSTR += ", tb1.J0147 As tb1_J0147"
        SQLSTR += ", tb1.J0151 As tb1_J0151"
        SQLSTR += ", tb1.J0152 As tb1_J0152"
        SQLSTR += ", tb1.J0161 As tb1_J0161"
        SQLSTR += ", tb1.J0162 As tb1_J0162"
        SQLSTR += ", tb1.J0163 As tb1_J0163"
        SQLSTR += ", tb1.J0167 As tb1_J0167"
        SQLSTR += ", tb1.J0171 As tb1_J0171"
        SQLSTR += ", tb1.J0172 As tb1_J0172"
        SQLSTR += ", tb1.J0173 As tb1_J0173"
        SQLSTR += ", tb1.J0177 As tb1_J0177"
        SQLSTR += ", tb1.J0181 As tb1_J0181"
        SQLSTR += ", tb1.J0182 As tb1_J0182"
        SQLSTR += ", tb1.J0191 As tb1_J0191"
        SQLSTR += ", tb1.J0192 As tb1_J0192"
        ' tb2 columns supply the figures that the equality checks compare against. They are
        ' grouped as J15xx, J25xx, J35xx and J45xx, in the same order as the tb1 blocks J002x,
        ' J004x, J008x and J010x.
        SQLSTR += ", tb2.J0151 As tb2_J0151"
        SQLSTR += ", tb2.J1501 As tb2_J1501"
        SQLSTR += ", tb2.J1502 As tb2_J1502"
        SQLSTR += ", tb2.J1503 As tb2_J1503"
        SQLSTR += ", tb2.J1504 As tb2_J1504"
        SQLSTR += ", tb2.J1505 As tb2_J1505"
        SQLSTR += ", tb2.J1506 As tb2_J1506"
        SQLSTR += ", tb2.J1508 As tb2_J1508"
        SQLSTR += ", tb2.J1509 As tb2_J1509"
        SQLSTR += ", tb2.J2501 As tb2_J2501"
        SQLSTR += ", tb2.J2502 As tb2_J2502"
        SQLSTR += ", tb2.J2503 As tb2_J2503"
        SQLSTR += ", tb2.J2504 As tb2_J2504"
        SQLSTR += ", tb2.J2505 As tb2_J2505"
        SQLSTR += ", tb2.J2506 As tb2_J2506"
        SQLSTR += ", tb2.J2508 As tb2_J2508"
        SQLSTR += ", tb2.J2509 As tb2_J2509"
        SQLSTR += ", tb2.J3501 As tb2_J3501"
        SQLSTR += ", tb2.J3502 As tb2_J3502"
        SQLSTR += ", tb2.J3503 As tb2_J3503"
        SQLSTR += ", tb2.J3504 As tb2_J3504"
        SQLSTR += ", tb2.J3505 As tb2_J3505"
        SQLSTR += ", tb2.J3508 As tb2_J3508"
        SQLSTR += ", tb2.J3509 As tb2_J3509"
        SQLSTR += ", tb2.J4501 As tb2_J4501"
        SQLSTR += ", tb2.J4502 As tb2_J4502"
        SQLSTR += ", tb2.J4503 As tb2_J4503"
        SQLSTR += ", tb2.J4504 As tb2_J4504"
        SQLSTR += ", tb2.J4505 As tb2_J4505"
        SQLSTR += ", tb2.J4508 As tb2_J4508"
        SQLSTR += ", tb2.J4509 As tb2_J4509"
        ' The database works out these tb3 values as sums or differences before they are returned.
        ' If any operand is NULL the whole expression is NULL, and it then becomes 0 through the
        ' TEMP defaults below.
        SQLSTR += ", tb3.J3003-tb3.J3013 As tb3_J3003W"
        SQLSTR += ", tb3.J3013+tb3.J3023 As tb3_J3013W"
        SQLSTR += ", tb3.J3053+tb3.J3073 As tb3_J3053W"
        SQLSTR += ", tb3.J0699 As tb3_J0699"
        ' Adds up the same nine tb1 columns (J0017 to J0177) taken from the JISY0912 row for the
        ' same key. The result is added to this form's own sum in check EJ82260.
        SQLSTR += ", tb4.J0017+tb4.J0027+tb4.J0037+tb4.J0047+tb4.J0057+tb4.J0137+tb4.J0147+tb4.J0167+tb4.J0177 As tb4_J0017W"
        ' tb1 drives the query. Every tb1 row that passes the filter gives exactly one output row,
        ' even when a joined table has no match.
        SQLSTR += " FROM JISY0912A As tb1 "
        ' Each LEFT JOIN matches on NENDO, TCD and HCD. If a joined table holds more than one row
        ' for a key, the tb1 row repeats and gets checked more than once.
        SQLSTR += " LEFT JOIN JISY09F22A As tb2"
        SQLSTR += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        SQLSTR += " LEFT JOIN JISKT222 As tb3"
        SQLSTR += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        SQLSTR += " LEFT JOIN JISY0912 As tb4"
        SQLSTR += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        ' Because AND binds tighter than OR, the filter reads (HCD equals the chosen insurer AND
        ' g選択 = 0) OR (the master SEL flag is 1 AND g選択 = 1). HCD is then limited to 300 through
        ' 887 in both cases. The year goes in as a quoted literal, while the codes and g選択 are put
        ' straight into the text as numbers.
        SQLSTR += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
                    " AND " & g選択 & "=0 OR " &
                    "(select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 "
        ' The result is set to True only after the Try block finishes without an exception.
        J08022CHK = False
        Try
            ' ExecuteSql2 on the shared dbj object returns an open reader. That reader is disposed
            ' on the normal path and again guarded in Finally.
            dr = dbj.ExecuteSql2(SQLSTR)
            If dr.HasRows = True Then
                ' One pass handles one tb1 row: it buffers the joined values, computes the ratios,
                ' adds a new HJERRW row and fills its check slots.
                Do Until dr.Read() = False
                    Dim tb1_NENDO As Date = dr("tb1_NENDO")

                    'エラーテーブル用
                    Dim TEMP(35) As String
                    For I = 0 To 35
                        TEMP(I) = "0"
                    Next
                    'テーブルセット
                    If dr.HasRows Then
                        ' TEMP 0 to 30 take the 31 tb2 columns in select order. The WV variables
                        ' below read from these same indexes, so the order here must stay in step
                        ' with them.
                        If Not IsDBNull(dr("tb2_J0151")) Then TEMP(0) = dr("tb2_J0151")
                        If Not IsDBNull(dr("tb2_J1501")) Then TEMP(1) = dr("tb2_J1501")
                        If Not IsDBNull(dr("tb2_J1502")) Then TEMP(2) = dr("tb2_J1502")
                        If Not IsDBNull(dr("tb2_J1503")) Then TEMP(3) = dr("tb2_J1503")
                        If Not IsDBNull(dr("tb2_J1504")) Then TEMP(4) = dr("tb2_J1504")
                        If Not IsDBNull(dr("tb2_J1505")) Then TEMP(5) = dr("tb2_J1505")
                        If Not IsDBNull(dr("tb2_J1506")) Then TEMP(6) = dr("tb2_J1506")
                        If Not IsDBNull(dr("tb2_J1508")) Then TEMP(7) = dr("tb2_J1508")
                        If Not IsDBNull(dr("tb2_J1509")) Then TEMP(8) = dr("tb2_J1509")
                        If Not IsDBNull(dr("tb2_J2501")) Then TEMP(9) = dr("tb2_J2501")
                        If Not IsDBNull(dr("tb2_J2502")) Then TEMP(10) = dr("tb2_J2502")
                        If Not IsDBNull(dr("tb2_J2503")) Then TEMP(11) = dr("tb2_J2503")
                        If Not IsDBNull(dr("tb2_J2504")) Then TEMP(12) = dr("tb2_J2504")
                        If Not IsDBNull(dr("tb2_J2505")) Then TEMP(13) = dr("tb2_J2505")
                        If Not IsDBNull(dr("tb2_J2506")) Then TEMP(14) = dr("tb2_J2506")
                        If Not IsDBNull(dr("tb2_J2508")) Then TEMP(15) = dr("tb2_J2508")
                        If Not IsDBNull(dr("tb2_J2509")) Then TEMP(16) = dr("tb2_J2509")
                        If Not IsDBNull(dr("tb2_J3501")) Then TEMP(17) = dr("tb2_J3501")
                        If Not IsDBNull(dr("tb2_J3502")) Then TEMP(18) = dr("tb2_J3502")
                        If Not IsDBNull(dr("tb2_J3503")) Then TEMP(19) = dr("tb2_J3503")
                        If Not IsDBNull(dr("tb2_J3504")) Then TEMP(20) = dr("tb2_J3504")
                        If Not IsDBNull(dr("tb2_J3505")) Then TEMP(21) = dr("tb2_J3505")
                        If Not IsDBNull(dr("tb2_J3508")) Then TEMP(22) = dr("tb2_J3508")
                        If Not IsDBNull(dr("tb2_J3509")) Then TEMP(23) = dr("tb2_J3509")
                        If Not IsDBNull(dr("tb2_J4501")) Then TEMP(24) = dr("tb2_J4501")
                        If Not IsDBNull(dr("tb2_J4502")) Then TEMP(25) = dr("tb2_J4502")
                        If Not IsDBNull(dr("tb2_J4503")) Then TEMP(26) = dr("tb2_J4503")
                        If Not IsDBNull(dr("tb2_J4504")) Then TEMP(27) = dr("tb2_J4504")
                        If Not IsDBNull(dr("tb2_J4505")) Then TEMP(28) = dr("tb2_J4505")
                        If Not IsDBNull(dr("tb2_J4508")) Then TEMP(29) = dr("tb2_J4508")
                        If Not IsDBNull(dr("tb2_J4509")) Then TEMP(30) = dr("tb2_J4509")
                        ' TEMP 31 to 35 hold the tb3 and tb4 derived values. Index 33 (the tb4
                        ' sum) never goes through Val and is only used inside the EJ82260 sum.
                        ' Indexes 34 and 35 come after it even though they are read from tb3.
                        If Not IsDBNull(dr("tb3_J3003W")) Then TEMP(31) = dr("tb3_J3003W")
                        If Not IsDBNull(dr("tb3_J0699")) Then TEMP(32) = dr("tb3_J0699")
                        If Not IsDBNull(dr("tb4_J0017W")) Then TEMP(33) = dr("tb4_J0017W")
                        If Not IsDBNull(dr("tb3_J3013W")) Then TEMP(34) = dr("tb3_J3013W")
                        If Not IsDBNull(dr("tb3_J3053W")) Then TEMP(35) = dr("tb3_J3053W")
                    End If

                    ' Each W value is column 2 divided by column 1 of a group, rounded to two
                    ' places with banker's rounding. When the divisor is zero, Nothing gives a
                    ' Decimal of 0. For example, J0012 = 857 and J0011 = 1000 gives 0.857, which
                    ' becomes 0.86.
                    Dim W10 As Decimal = If(dr("tb1_J0011") <> 0, Math.Round(CDec(dr("tb1_J0012") / dr("tb1_J0011")), 2, MidpointRounding.ToEven), Nothing)
                    Dim W20 As Decimal = If(dr("tb1_J0021") <> 0, Math.Round(CDec(dr("tb1_J0022") / dr("tb1_J0021")), 2, MidpointRounding.ToEven), Nothing)
                    Dim W30 As Decimal = If(dr("tb1_J0031") <> 0, Math.Round(CDec(dr("tb1_J0032") / dr("tb1_J0031")), 2, MidpointRounding.ToEven), Nothing)
                    Dim W40 As Decimal = If(dr("tb1_J0041") <> 0, Math.Round(CDec(dr("tb1_J0042") / dr("tb1_J0041")), 2, MidpointRounding.ToEven), Nothing)
                    Dim W50 As Decimal = If(dr("tb1_J0051") <> 0, Math.Round(CDec(dr("tb1_J0052") / dr("tb1_J0051")), 2, MidpointRounding.ToEven), Nothing)
                    Dim W90 As Decimal = If(dr("tb1_J0131") <> 0, Math.Round(CDec(dr("tb1_J0132") / dr("tb1_J0131")), 2, MidpointRounding.ToEven), Nothing)
                    Dim W100 As Decimal = If(dr("tb1_J0141") <> 0, Math.Round(CDec(dr("tb1_J0142") / dr("tb1_J0141")), 2, MidpointRounding.ToEven), Nothing)
                    Dim W120 As Decimal = If(dr("tb1_J0161") <> 0, Math.Round(CDec(dr("tb1_J0162") / dr("tb1_J0161")), 2, MidpointRounding.ToEven), Nothing)
                    Dim W130 As Decimal = If(dr("tb1_J0171") <> 0, Math.Round(CDec(dr("tb1_J0172") / dr("tb1_J0171")), 2, MidpointRounding.ToEven), Nothing)
                    ' Val turns each buffered string into a number, so a "0" default gives 0. The
                    ' WV names go up in steps of two and line up with TEMP indexes 0 to 32, then
                    ' 34 and 35.
                    Dim WV2 As Decimal = Val(TEMP(0))
                    Dim WV4 As Decimal = Val(TEMP(1))
                    Dim WV6 As Decimal = Val(TEMP(2))
                    Dim WV8 As Decimal = Val(TEMP(3))
                    Dim WV10 As Decimal = Val(TEMP(4))
                    Dim WV12 As Decimal = Val(TEMP(5))
                    Dim WV14 As Decimal = Val(TEMP(6))
                    Dim WV16 As Decimal = Val(TEMP(7))
                    Dim WV18 As Decimal = Val(TEMP(8))
                    Dim WV20 As Decimal = Val(TEMP(9))
                    Dim WV22 As Decimal = Val(TEMP(10))
                    Dim WV24 As Decimal = Val(TEMP(11))
                    Dim WV26 As Decimal = Val(TEMP(12))
                    Dim WV28 As Decimal = Val(TEMP(13))
                    Dim WV30 As Decimal = Val(TEMP(14))
                    Dim WV32 As Decimal = Val(TEMP(15))
                    Dim WV34 As Decimal = Val(TEMP(16))
                    Dim WV36 As Decimal = Val(TEMP(17))
                    Dim WV38 As Decimal = Val(TEMP(18))
                    Dim WV40 As Decimal = Val(TEMP(19))
                    Dim WV42 As Decimal = Val(TEMP(20))
                    Dim WV44 As Decimal = Val(TEMP(21))
                    Dim WV46 As Decimal = Val(TEMP(22))
                    Dim WV48 As Decimal = Val(TEMP(23))
                    Dim WV50 As Decimal = Val(TEMP(24))
                    Dim WV52 As Decimal = Val(TEMP(25))
                    Dim WV54 As Decimal = Val(TEMP(26))
                    Dim WV56 As Decimal = Val(TEMP(27))
                    Dim WV58 As Decimal = Val(TEMP(28))
                    Dim WV60 As Decimal = Val(TEMP(29))
                    Dim WV62 As Decimal = Val(TEMP(30))
                    Dim WV70 As Decimal = Val(TEMP(31))
                    Dim WV72 As Decimal = Val(TEMP(32))
                    Dim WV76 As Decimal = Val(TEMP(34))
                    Dim WV78 As Decimal = Val(TEMP(35))


                    ' Each checked row takes the next column index of the shared grid. Whatever
                    ' OUTCNT held before the call decides where this form's rows start.
                    OUTCNT += 1
                    ' ReDim Preserve may only grow the last dimension. That is why HJERRW is laid
                    ' out as (slot, row): the 401 slots stay fixed and only the row count grows.
                    ' Earlier rows are kept.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Slots 0 to 3 hold the record key: year, month, prefecture code and insurer
                    ' code. A NULL month is written as an empty string.
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO") 'OK
                    If Not IsDBNull(dr("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI") 'OK
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr("tb1_TCD") 'OK
                    HJERRW(3, OUTCNT) = dr("tb1_HCD") 'OK
                    ' Slot 4 always holds 657 for this form, and slot 5 holds the form's display
                    ' name.
                    HJERRW(4, OUTCNT) = 657
                    HJERRW(5, OUTCNT) = "様式第８－２（その２）"
                    HJERRW(6, OUTCNT) = "EJ82201"
                    ' Slots follow a fixed pattern. A check code in slot n puts this form's value
                    ' in n+80, the value it is compared with in n+160, and the mark in n+240. For
                    ' example, EJ82201 uses slots 6, 86, 166 and 246. Only this first check shows
                    ' eight decimal places; the others show whole numbers.
                    HJERRW(86, OUTCNT) = Val(dr("tb1_J0001") + 0).ToString("#,0.00000000") 'OK
                    HJERRW(166, OUTCNT) = Val(WV2).ToString("#,0.00000000") 'OK
                    ' An equality check marks "○" when the values match and "×" when they differ.
                    ' A value of 0 matches a missing tb2 row, because TEMP defaults to "0".
                    HJERRW(246, OUTCNT) = If(dr("tb1_J0001") + 0 = WV2, "○", "×") 'OK

                    HJERRW(7, OUTCNT) = "EJ82202"
                    ' EJ82202 to EJ82210 compare tb1 J0021 to J0029 (skipping J0024) against tb2
                    ' J1501 to J1509 (skipping J1507), pairing them in order.
                    HJERRW(87, OUTCNT) = Val(dr("tb1_J0021") + 0).ToString("#,0") 'OK
                    HJERRW(167, OUTCNT) = Val(WV4).ToString("#,0") 'OK
                    HJERRW(247, OUTCNT) = If(dr("tb1_J0021") + 0 = WV4, "○", "×") 'OK

                    HJERRW(8, OUTCNT) = "EJ82203"
                    HJERRW(88, OUTCNT) = Val(dr("tb1_J0022") + 0).ToString("#,0") 'OK
                    HJERRW(168, OUTCNT) = Val(WV6).ToString("#,0") 'OK
                    HJERRW(248, OUTCNT) = If(dr("tb1_J0022") + 0 = WV6, "○", "×") 'OK

                    HJERRW(9, OUTCNT) = "EJ82204"
                    HJERRW(89, OUTCNT) = Val(dr("tb1_J0023") + 0).ToString("#,0") 'OK
                    HJERRW(169, OUTCNT) = Val(WV8).ToString("#,0") 'OK
                    HJERRW(249, OUTCNT) = If(dr("tb1_J0023") + 0 = WV8, "○", "×") 'OK

                    ' Slot 10 and its three partner slots are set to empty, so this grid position
                    ' shows no check. The code numbers still skip EJ82205.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""
                    HJERRW(11, OUTCNT) = "EJ82206"
                    HJERRW(91, OUTCNT) = Val(dr("tb1_J0025") + 0).ToString("#,0") 'OK
                    HJERRW(171, OUTCNT) = Val(WV10).ToString("#,0") 'OK
                    HJERRW(251, OUTCNT) = If(dr("tb1_J0025") + 0 = WV10, "○", "×") 'OK

                    HJERRW(12, OUTCNT) = "EJ82207"
                    HJERRW(92, OUTCNT) = Val(dr("tb1_J0026") + 0).ToString("#,0") 'OK
                    HJERRW(172, OUTCNT) = Val(WV12).ToString("#,0") 'OK
                    HJERRW(252, OUTCNT) = If(dr("tb1_J0026") + 0 = WV12, "○", "×") 'OK

                    HJERRW(13, OUTCNT) = "EJ82208"
                    HJERRW(93, OUTCNT) = Val(dr("tb1_J0027") + 0).ToString("#,0") 'OK
                    HJERRW(173, OUTCNT) = Val(WV14).ToString("#,0") 'OK
                    HJERRW(253, OUTCNT) = If(dr("tb1_J0027") + 0 = WV14, "○", "×") 'OK

                    HJERRW(14, OUTCNT) = "EJ82209"
                    HJERRW(94, OUTCNT) = Val(dr("tb1_J0028") + 0).ToString("#,0") 'OK
                    HJERRW(174, OUTCNT) = Val(WV16).ToString("#,0") 'OK
                    HJERRW(254, OUTCNT) = If(dr("tb1_J0028") + 0 = WV16, "○", "×") 'OK

                    HJERRW(15, OUTCNT) = "EJ82210"
                    HJERRW(95, OUTCNT) = Val(dr("tb1_J0029") + 0).ToString("#,0") 'OK
                    HJERRW(175, OUTCNT) = Val(WV18).ToString("#,0") 'OK
                    HJERRW(255, OUTCNT) = If(dr("tb1_J0029") + 0 = WV18, "○", "×") 'OK

                    ' EJ82211 to EJ82219 compare tb1 J0041 to J0049 against tb2 J2501 to J2509.
                    ' Slot 19 is left empty in the same way, with no EJ82214.
                    HJERRW(16, OUTCNT) = "EJ82211"
                    HJERRW(96, OUTCNT) = Val(dr("tb1_J0041") + 0).ToString("#,0") 'OK
                    HJERRW(176, OUTCNT) = Val(WV20).ToString("#,0") 'OK
                    HJERRW(256, OUTCNT) = If(dr("tb1_J0041") + 0 = WV20, "○", "×") 'OK

                    HJERRW(17, OUTCNT) = "EJ82212"
                    HJERRW(97, OUTCNT) = Val(dr("tb1_J0042") + 0).ToString("#,0") 'OK
                    HJERRW(177, OUTCNT) = Val(WV22).ToString("#,0") 'OK
                    HJERRW(257, OUTCNT) = If(dr("tb1_J0042") + 0 = WV22, "○", "×") 'OK

                    HJERRW(18, OUTCNT) = "EJ82213"
                    HJERRW(98, OUTCNT) = Val(dr("tb1_J0043") + 0).ToString("#,0") 'OK
                    HJERRW(178, OUTCNT) = Val(WV24).ToString("#,0") 'OK
                    HJERRW(258, OUTCNT) = If(dr("tb1_J0043") + 0 = WV24, "○", "×") 'OK

                    ' This blank slot keeps the J004x checks at the same slot offsets as the J002x
                    ' block above.
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""
                    HJERRW(20, OUTCNT) = "EJ82215"
                    HJERRW(100, OUTCNT) = Val(dr("tb1_J0045") + 0).ToString("#,0") 'OK
                    HJERRW(180, OUTCNT) = Val(WV26).ToString("#,0") 'OK
                    HJERRW(260, OUTCNT) = If(dr("tb1_J0045") + 0 = WV26, "○", "×") 'OK

                    HJERRW(21, OUTCNT) = "EJ82216"
                    HJERRW(101, OUTCNT) = Val(dr("tb1_J0046") + 0).ToString("#,0") 'OK
                    HJERRW(181, OUTCNT) = Val(WV28).ToString("#,0") 'OK
                    HJERRW(261, OUTCNT) = If(dr("tb1_J0046") + 0 = WV28, "○", "×") 'OK

                    HJERRW(22, OUTCNT) = "EJ82217"
                    HJERRW(102, OUTCNT) = Val(dr("tb1_J0047") + 0).ToString("#,0") 'OK
                    HJERRW(182, OUTCNT) = Val(WV30).ToString("#,0") 'OK
                    HJERRW(262, OUTCNT) = If(dr("tb1_J0047") + 0 = WV30, "○", "×") 'OK

                    HJERRW(23, OUTCNT) = "EJ82218"
                    HJERRW(103, OUTCNT) = Val(dr("tb1_J0048") + 0).ToString("#,0") 'OK
                    HJERRW(183, OUTCNT) = Val(WV32).ToString("#,0") 'OK
                    HJERRW(263, OUTCNT) = If(dr("tb1_J0048") + 0 = WV32, "○", "×") 'OK

                    HJERRW(24, OUTCNT) = "EJ82219"
                    HJERRW(104, OUTCNT) = Val(dr("tb1_J0049") + 0).ToString("#,0") 'OK
                    HJERRW(184, OUTCNT) = Val(WV34).ToString("#,0") 'OK
                    HJERRW(264, OUTCNT) = If(dr("tb1_J0049") + 0 = WV34, "○", "×") 'OK

                    ' EJ82220 to EJ82224 are sign checks on J0013, J0023, J0033, J0043 and J0053.
                    ' The compare column always shows 0.
                    HJERRW(25, OUTCNT) = "EJ82220"
                    HJERRW(105, OUTCNT) = Val(dr("tb1_J0013") + 0).ToString("#,0") 'OK
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0") 'OK
                    ' A range or sign check marks a failure with "△", where an equality check uses
                    ' "×". A value of zero or more passes here.
                    HJERRW(265, OUTCNT) = If(dr("tb1_J0013") + 0 >= 0, "○", "△") 'OK

                    HJERRW(26, OUTCNT) = "EJ82221"
                    HJERRW(106, OUTCNT) = Val(dr("tb1_J0023") + 0).ToString("#,0") 'OK
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0") 'OK
                    HJERRW(266, OUTCNT) = If(dr("tb1_J0023") + 0 >= 0, "○", "△") 'OK

                    HJERRW(27, OUTCNT) = "EJ82222"
                    HJERRW(107, OUTCNT) = Val(dr("tb1_J0033") + 0).ToString("#,0") 'OK
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0") 'OK
                    HJERRW(267, OUTCNT) = If(dr("tb1_J0033") + 0 >= 0, "○", "△") 'OK

                    HJERRW(28, OUTCNT) = "EJ82223"
                    HJERRW(108, OUTCNT) = Val(dr("tb1_J0043") + 0).ToString("#,0") 'OK
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0") 'OK
                    HJERRW(268, OUTCNT) = If(dr("tb1_J0043") + 0 >= 0, "○", "△") 'OK

                    HJERRW(29, OUTCNT) = "EJ82224"
                    HJERRW(109, OUTCNT) = Val(dr("tb1_J0053") + 0).ToString("#,0") 'OK
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0") 'OK
                    HJERRW(269, OUTCNT) = If(dr("tb1_J0053") + 0 >= 0, "○", "△") 'OK

                    ' EJ82225 to EJ82229 require each group's J00x1 to be at least its J00x7.
                    ' Equal values pass, for example 50 and 50.
                    HJERRW(30, OUTCNT) = "EJ82225"
                    HJERRW(110, OUTCNT) = Val(dr("tb1_J0011") + 0).ToString("#,0") 'OK
                    HJERRW(190, OUTCNT) = Val(dr("tb1_J0017") + 0).ToString("#,0") 'OK
                    HJERRW(270, OUTCNT) = If(dr("tb1_J0011") + 0 >= dr("tb1_J0017") + 0, "○", "△") 'OK

                    HJERRW(31, OUTCNT) = "EJ82226"
                    HJERRW(111, OUTCNT) = Val(dr("tb1_J0021") + 0).ToString("#,0") 'OK
                    HJERRW(191, OUTCNT) = Val(dr("tb1_J0027") + 0).ToString("#,0") 'OK
                    HJERRW(271, OUTCNT) = If(dr("tb1_J0021") + 0 >= dr("tb1_J0027") + 0, "○", "△") 'OK

                    HJERRW(32, OUTCNT) = "EJ82227"
                    HJERRW(112, OUTCNT) = Val(dr("tb1_J0031") + 0).ToString("#,0") 'OK
                    HJERRW(192, OUTCNT) = Val(dr("tb1_J0037") + 0).ToString("#,0") 'OK
                    HJERRW(272, OUTCNT) = If(dr("tb1_J0031") + 0 >= dr("tb1_J0037") + 0, "○", "△") 'OK

                    HJERRW(33, OUTCNT) = "EJ82228"
                    HJERRW(113, OUTCNT) = Val(dr("tb1_J0041") + 0).ToString("#,0") 'OK
                    HJERRW(193, OUTCNT) = Val(dr("tb1_J0047") + 0).ToString("#,0") 'OK
                    HJERRW(273, OUTCNT) = If(dr("tb1_J0041") + 0 >= dr("tb1_J0047") + 0, "○", "△") 'OK

                    HJERRW(34, OUTCNT) = "EJ82229"
                    HJERRW(114, OUTCNT) = Val(dr("tb1_J0051") + 0).ToString("#,0") 'OK
                    HJERRW(194, OUTCNT) = Val(dr("tb1_J0057") + 0).ToString("#,0") 'OK
                    HJERRW(274, OUTCNT) = If(dr("tb1_J0051") + 0 >= dr("tb1_J0057") + 0, "○", "△") 'OK

                    ' EJ82230 to EJ82236 compare J0081 to J0089 (skipping J0084 and J0087) against
                    ' tb2 J3501 to J3509 (skipping J3506 and J3507).
                    HJERRW(35, OUTCNT) = "EJ82230"
                    HJERRW(115, OUTCNT) = Val(dr("tb1_J0081") + 0).ToString("#,0") 'OK
                    HJERRW(195, OUTCNT) = Val(WV36).ToString("#,0") 'OK
                    HJERRW(275, OUTCNT) = If(dr("tb1_J0081") + 0 = WV36, "○", "×") 'OK

                    HJERRW(36, OUTCNT) = "EJ82231"
                    HJERRW(116, OUTCNT) = Val(dr("tb1_J0082") + 0).ToString("#,0") 'OK
                    HJERRW(196, OUTCNT) = Val(WV38).ToString("#,0") 'OK
                    HJERRW(276, OUTCNT) = If(dr("tb1_J0082") + 0 = WV38, "○", "×") 'OK

                    HJERRW(37, OUTCNT) = "EJ82232"
                    HJERRW(117, OUTCNT) = Val(dr("tb1_J0083") + 0).ToString("#,0") 'OK
                    HJERRW(197, OUTCNT) = Val(WV40).ToString("#,0") 'OK
                    HJERRW(277, OUTCNT) = If(dr("tb1_J0083") + 0 = WV40, "○", "×") 'OK

                    HJERRW(38, OUTCNT) = "EJ82233"
                    HJERRW(118, OUTCNT) = Val(dr("tb1_J0085") + 0).ToString("#,0") 'OK
                    HJERRW(198, OUTCNT) = Val(WV42).ToString("#,0") 'OK
                    HJERRW(278, OUTCNT) = If(dr("tb1_J0085") + 0 = WV42, "○", "×") 'OK

                    HJERRW(39, OUTCNT) = "EJ82234"
                    HJERRW(119, OUTCNT) = Val(dr("tb1_J0086") + 0).ToString("#,0") 'OK
                    HJERRW(199, OUTCNT) = Val(WV44).ToString("#,0") 'OK
                    HJERRW(279, OUTCNT) = If(dr("tb1_J0086") + 0 = WV44, "○", "×") 'OK

                    HJERRW(40, OUTCNT) = "EJ82235"
                    HJERRW(120, OUTCNT) = Val(dr("tb1_J0088") + 0).ToString("#,0") 'OK
                    HJERRW(200, OUTCNT) = Val(WV46).ToString("#,0") 'OK
                    HJERRW(280, OUTCNT) = If(dr("tb1_J0088") + 0 = WV46, "○", "×") 'OK

                    HJERRW(41, OUTCNT) = "EJ82236"
                    HJERRW(121, OUTCNT) = Val(dr("tb1_J0089") + 0).ToString("#,0") 'OK
                    HJERRW(201, OUTCNT) = Val(WV48).ToString("#,0") 'OK
                    HJERRW(281, OUTCNT) = If(dr("tb1_J0089") + 0 = WV48, "○", "×") 'OK

                    ' EJ82237 to EJ82243 pair J0101 to J0109 with tb2 J4501 to J4509, skipping the
                    ' same positions as the J008x block.
                    HJERRW(42, OUTCNT) = "EJ82237"
                    HJERRW(122, OUTCNT) = Val(dr("tb1_J0101") + 0).ToString("#,0") 'OK
                    HJERRW(202, OUTCNT) = Val(WV50).ToString("#,0") 'OK
                    HJERRW(282, OUTCNT) = If(dr("tb1_J0101") + 0 = WV50, "○", "×") 'OK

                    HJERRW(43, OUTCNT) = "EJ82238"
                    HJERRW(123, OUTCNT) = Val(dr("tb1_J0102") + 0).ToString("#,0") 'OK
                    HJERRW(203, OUTCNT) = Val(WV52).ToString("#,0") 'OK
                    HJERRW(283, OUTCNT) = If(dr("tb1_J0102") + 0 = WV52, "○", "×") 'OK

                    HJERRW(44, OUTCNT) = "EJ82239"
                    HJERRW(124, OUTCNT) = Val(dr("tb1_J0103") + 0).ToString("#,0") 'OK
                    HJERRW(204, OUTCNT) = Val(WV54).ToString("#,0") 'OK
                    HJERRW(284, OUTCNT) = If(dr("tb1_J0103") + 0 = WV54, "○", "×") 'OK

                    HJERRW(45, OUTCNT) = "EJ82240"
                    HJERRW(125, OUTCNT) = Val(dr("tb1_J0105") + 0).ToString("#,0") 'OK
                    HJERRW(205, OUTCNT) = Val(WV56).ToString("#,0") 'OK
                    HJERRW(285, OUTCNT) = If(dr("tb1_J0105") + 0 = WV56, "○", "×") 'OK

                    HJERRW(46, OUTCNT) = "EJ82241"
                    HJERRW(126, OUTCNT) = Val(dr("tb1_J0106") + 0).ToString("#,0") 'OK
                    HJERRW(206, OUTCNT) = Val(WV58).ToString("#,0") 'OK
                    HJERRW(286, OUTCNT) = If(dr("tb1_J0106") + 0 = WV58, "○", "×") 'OK

                    HJERRW(47, OUTCNT) = "EJ82242"
                    HJERRW(127, OUTCNT) = Val(dr("tb1_J0108") + 0).ToString("#,0") 'OK
                    HJERRW(207, OUTCNT) = Val(WV60).ToString("#,0") 'OK
                    HJERRW(287, OUTCNT) = If(dr("tb1_J0108") + 0 = WV60, "○", "×") 'OK

                    HJERRW(48, OUTCNT) = "EJ82243"
                    HJERRW(128, OUTCNT) = Val(dr("tb1_J0109") + 0).ToString("#,0") 'OK
                    HJERRW(208, OUTCNT) = Val(WV62).ToString("#,0") 'OK
                    HJERRW(288, OUTCNT) = If(dr("tb1_J0109") + 0 = WV62, "○", "×") 'OK

                    ' For EJ82244 to EJ82248 the code is written only when both values are
                    ' nonzero, but the values and the mark are always filled. The test is strictly
                    ' greater, so 5 against 5 gives "△".
                    HJERRW(49, OUTCNT) = If(dr("tb1_J0071") + 0 <> 0 And dr("tb1_J0072") + 0 <> 0, "EJ82244", "") 'OK
                    HJERRW(129, OUTCNT) = Val(dr("tb1_J0071") + 0).ToString("#,0") 'OK
                    HJERRW(209, OUTCNT) = Val(dr("tb1_J0072") + 0).ToString("#,0") 'OK
                    ' When either value is zero the code slot is empty, yet a mark is still
                    ' stored. For example, 0 against 3 leaves slot 49 blank and stores "△" in slot
                    ' 289.
                    HJERRW(289, OUTCNT) = If(dr("tb1_J0071") + 0 > dr("tb1_J0072") + 0, "○", "△") 'OK

                    HJERRW(50, OUTCNT) = If(dr("tb1_J0081") + 0 <> 0 And dr("tb1_J0082") + 0 <> 0, "EJ82245", "") 'OK
                    HJERRW(130, OUTCNT) = Val(dr("tb1_J0081") + 0).ToString("#,0") 'OK
                    HJERRW(210, OUTCNT) = Val(dr("tb1_J0082") + 0).ToString("#,0") 'OK
                    HJERRW(290, OUTCNT) = If(dr("tb1_J0081") + 0 > dr("tb1_J0082") + 0, "○", "△") 'OK

                    HJERRW(51, OUTCNT) = If(dr("tb1_J0091") + 0 <> 0 And dr("tb1_J0092") + 0 <> 0, "EJ82246", "") 'OK
                    HJERRW(131, OUTCNT) = Val(dr("tb1_J0091") + 0).ToString("#,0") 'OK
                    HJERRW(211, OUTCNT) = Val(dr("tb1_J0092") + 0).ToString("#,0") 'OK
                    HJERRW(291, OUTCNT) = If(dr("tb1_J0091") + 0 > dr("tb1_J0092") + 0, "○", "△") 'OK

                    HJERRW(52, OUTCNT) = If(dr("tb1_J0101") + 0 <> 0 And dr("tb1_J0102") + 0 <> 0, "EJ82247", "") 'OK
                    HJERRW(132, OUTCNT) = Val(dr("tb1_J0101") + 0).ToString("#,0") 'OK
                    HJERRW(212, OUTCNT) = Val(dr("tb1_J0102") + 0).ToString("#,0") 'OK
                    HJERRW(292, OUTCNT) = If(dr("tb1_J0101") + 0 > dr("tb1_J0102") + 0, "○", "△") 'OK

                    HJERRW(53, OUTCNT) = If(dr("tb1_J0111") + 0 <> 0 And dr("tb1_J0112") + 0 <> 0, "EJ82248", "") 'OK
                    HJERRW(133, OUTCNT) = Val(dr("tb1_J0111") + 0).ToString("#,0") 'OK
                    HJERRW(213, OUTCNT) = Val(dr("tb1_J0112") + 0).ToString("#,0") 'OK
                    HJERRW(293, OUTCNT) = If(dr("tb1_J0111") + 0 > dr("tb1_J0112") + 0, "○", "△") 'OK

                    ' EJ82249 and EJ82250 require the J019x total to equal the sum of the matching
                    ' columns from groups J006x, J012x, J015x and J018x. For example, 10 + 20 + 0
                    ' + 5 must give J0191 = 35.
                    HJERRW(54, OUTCNT) = "EJ82249"
                    HJERRW(134, OUTCNT) = Val(dr("tb1_J0191") + 0).ToString("#,0") 'OK
                    HJERRW(214, OUTCNT) = Val(dr("tb1_J0061") + dr("tb1_J0121") + dr("tb1_J0151") + dr("tb1_J0181") + 0).ToString("#,0") 'OK
                    HJERRW(294, OUTCNT) = If(dr("tb1_J0191") + 0 = (dr("tb1_J0061") + dr("tb1_J0121") + dr("tb1_J0151") + dr("tb1_J0181") + 0), "○", "×") 'OK

                    HJERRW(55, OUTCNT) = "EJ82250"
                    HJERRW(135, OUTCNT) = Val(dr("tb1_J0192") + 0).ToString("#,0") 'OK
                    HJERRW(215, OUTCNT) = Val(dr("tb1_J0062") + dr("tb1_J0122") + dr("tb1_J0152") + dr("tb1_J0182") + 0).ToString("#,0") 'OK
                    HJERRW(295, OUTCNT) = If(dr("tb1_J0192") + 0 = (dr("tb1_J0062") + dr("tb1_J0122") + dr("tb1_J0152") + dr("tb1_J0182") + 0), "○", "×") 'OK

                    ' EJ82251 to EJ82254 repeat the sign check for J0133, J0143, J0163 and J0173.
                    HJERRW(56, OUTCNT) = "EJ82251"
                    HJERRW(136, OUTCNT) = Val(dr("tb1_J0133") + 0).ToString("#,0") 'OK
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0") 'OK
                    HJERRW(296, OUTCNT) = If(dr("tb1_J0133") + 0 >= 0, "○", "△") 'OK

                    HJERRW(57, OUTCNT) = "EJ82252"
                    HJERRW(137, OUTCNT) = Val(dr("tb1_J0143") + 0).ToString("#,0") 'OK
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0") 'OK
                    HJERRW(297, OUTCNT) = If(dr("tb1_J0143") + 0 >= 0, "○", "△") 'OK

                    HJERRW(58, OUTCNT) = "EJ82253"
                    HJERRW(138, OUTCNT) = Val(dr("tb1_J0163") + 0).ToString("#,0") 'OK
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0") 'OK
                    HJERRW(298, OUTCNT) = If(dr("tb1_J0163") + 0 >= 0, "○", "△") 'OK

                    HJERRW(59, OUTCNT) = "EJ82254"
                    HJERRW(139, OUTCNT) = Val(dr("tb1_J0173") + 0).ToString("#,0") 'OK
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0") 'OK
                    HJERRW(299, OUTCNT) = If(dr("tb1_J0173") + 0 >= 0, "○", "△") 'OK

                    ' EJ82255 to EJ82258 repeat the J00x1 at least J00x7 rule for groups 13, 14,
                    ' 16 and 17.
                    HJERRW(60, OUTCNT) = "EJ82255"
                    HJERRW(140, OUTCNT) = Val(dr("tb1_J0131") + 0).ToString("#,0") 'OK
                    HJERRW(220, OUTCNT) = Val(dr("tb1_J0137") + 0).ToString("#,0") 'OK
                    HJERRW(300, OUTCNT) = If(dr("tb1_J0131") + 0 >= dr("tb1_J0137") + 0, "○", "△") 'OK

                    HJERRW(61, OUTCNT) = "EJ82256"
                    HJERRW(141, OUTCNT) = Val(dr("tb1_J0141") + 0).ToString("#,0") 'OK
                    HJERRW(221, OUTCNT) = Val(dr("tb1_J0147") + 0).ToString("#,0") 'OK
                    HJERRW(301, OUTCNT) = If(dr("tb1_J0141") + 0 >= dr("tb1_J0147") + 0, "○", "△") 'OK

                    HJERRW(62, OUTCNT) = "EJ82257"
                    HJERRW(142, OUTCNT) = Val(dr("tb1_J0161") + 0).ToString("#,0") 'OK
                    HJERRW(222, OUTCNT) = Val(dr("tb1_J0167") + 0).ToString("#,0") 'OK
                    HJERRW(302, OUTCNT) = If(dr("tb1_J0161") + 0 >= dr("tb1_J0167") + 0, "○", "△") 'OK

                    HJERRW(63, OUTCNT) = "EJ82258"
                    HJERRW(143, OUTCNT) = Val(dr("tb1_J0171") + 0).ToString("#,0") 'OK
                    HJERRW(223, OUTCNT) = Val(dr("tb1_J0177") + 0).ToString("#,0") 'OK
                    HJERRW(303, OUTCNT) = If(dr("tb1_J0171") + 0 >= dr("tb1_J0177") + 0, "○", "△") 'OK

                    HJERRW(64, OUTCNT) = "EJ82259"
                    ' Adds the J00x2 column of seven groups and needs the total to equal the tb3
                    ' figure J3003 minus J3013. A missing tb3 row counts as 0.
                    HJERRW(144, OUTCNT) = Val(dr("tb1_J0012") + dr("tb1_J0022") + dr("tb1_J0032") + dr("tb1_J0042") + dr("tb1_J0052") + dr("tb1_J0162") + dr("tb1_J0172") + 0).ToString("#,0") 'OK
                    HJERRW(224, OUTCNT) = Val(WV70 + 0).ToString("#,0") 'OK
                    HJERRW(304, OUTCNT) = If(dr("tb1_J0012") + dr("tb1_J0022") + dr("tb1_J0032") + dr("tb1_J0042") + dr("tb1_J0052") + dr("tb1_J0162") + dr("tb1_J0172") + 0 = WV70 + 0, "○", "×") 'OK

                    HJERRW(65, OUTCNT) = "EJ82260"
                    ' The nine J00x7 columns plus the buffered tb4 total must be at least tb3
                    ' J0699. This check alone compares with greater-or-equal but still marks a
                    ' failure "×". Because the comparison and the display repeat the same
                    ' expression, any change must be made in both.
                    HJERRW(145, OUTCNT) = Val(dr("tb1_J0017") + dr("tb1_J0027") + dr("tb1_J0037") + dr("tb1_J0047") + dr("tb1_J0057") + dr("tb1_J0137") + dr("tb1_J0147") + dr("tb1_J0167") + dr("tb1_J0177") + TEMP(33) + 0).ToString("#,0") 'OK
                    HJERRW(225, OUTCNT) = Val(WV72 + 0).ToString("#,0") 'OK
                    HJERRW(305, OUTCNT) = If(dr("tb1_J0017") + dr("tb1_J0027") + dr("tb1_J0037") + dr("tb1_J0047") + dr("tb1_J0057") + dr("tb1_J0137") + dr("tb1_J0147") + dr("tb1_J0167") + dr("tb1_J0177") + TEMP(33) + 0 >= WV72 + 0, "○", "×") 'OK

                    ' Slots 66 to 68 and their partner slots are not written by this method, so
                    ' those grid positions stay as they were. EJ82261 needs J0072 + J0082 + J0092
                    ' + J0102 + J0112 to equal tb3 J3013 + J3023.
                    HJERRW(69, OUTCNT) = "EJ82261"
                    HJERRW(149, OUTCNT) = Val(dr("tb1_J0072") + dr("tb1_J0082") + dr("tb1_J0092") + dr("tb1_J0102") + dr("tb1_J0112") + 0).ToString("#,0") 'OK
                    HJERRW(229, OUTCNT) = Val(WV76 + 0).ToString("#,0") 'OK
                    HJERRW(309, OUTCNT) = If(dr("tb1_J0072") + dr("tb1_J0082") + dr("tb1_J0092") + dr("tb1_J0102") + dr("tb1_J0112") + 0 = WV76 + 0, "○", "×") 'OK

                    ' EJ82262 needs J0132 + J0142 to equal tb3 J3053 + J3073.
                    HJERRW(70, OUTCNT) = "EJ82262"
                    HJERRW(150, OUTCNT) = Val(dr("tb1_J0132") + dr("tb1_J0142") + 0).ToString("#,0") 'OK
                    HJERRW(230, OUTCNT) = Val(WV78 + 0).ToString("#,0") 'OK
                    HJERRW(310, OUTCNT) = If(dr("tb1_J0132") + dr("tb1_J0142") + 0 = WV78 + 0, "○", "×") 'OK

                    ' EJ82263 to EJ82271 check the rounded W ratios. The code appears only when
                    ' the divisor is nonzero. With a zero divisor W is 0, so the slot still gets
                    ' "△" but no code.
                    HJERRW(71, OUTCNT) = If(dr("tb1_J0011") <> 0, "EJ82263", "") 'OK
                    HJERRW(151, OUTCNT) = Val(W10 + 0).ToString("#,0.00") 'OK
                    HJERRW(231, OUTCNT) = "0.80 ～ 0.99" 'OK
                    ' The ratio passes when 0.80 <= W < 1. For example, 4/5 = 0.80 passes, 79/100
                    ' = 0.79 fails, 99/100 = 0.99 passes, and 100/100 = 1.00 fails. This matches
                    ' the "0.80 ～ 0.99" shown, because W is already rounded to two places.
                    HJERRW(311, OUTCNT) = If(W10 + 0 >= 0.8 And W10 + 0 < 1, "○", "△") 'OK

                    HJERRW(72, OUTCNT) = If(dr("tb1_J0021") <> 0, "EJ82264", "") 'OK
                    HJERRW(152, OUTCNT) = Val(W20 + 0).ToString("#,0.00") 'OK
                    HJERRW(232, OUTCNT) = "0.80 ～ 0.99" 'OK
                    HJERRW(312, OUTCNT) = If(W20 + 0 >= 0.8 And W20 + 0 < 1, "○", "△") 'OK

                    HJERRW(73, OUTCNT) = If(dr("tb1_J0031") <> 0, "EJ82265", "") 'OK
                    HJERRW(153, OUTCNT) = Val(W30 + 0).ToString("#,0.00") 'OK
                    HJERRW(233, OUTCNT) = "0.80 ～ 0.99" 'OK
                    HJERRW(313, OUTCNT) = If(W30 + 0 >= 0.8 And W30 + 0 < 1, "○", "△") 'OK

                    HJERRW(74, OUTCNT) = If(dr("tb1_J0041") <> 0, "EJ82266", "") 'OK
                    HJERRW(154, OUTCNT) = Val(W40 + 0).ToString("#,0.00") 'OK
                    HJERRW(234, OUTCNT) = "0.80 ～ 0.99" 'OK
                    HJERRW(314, OUTCNT) = If(W40 + 0 >= 0.8 And W40 + 0 < 1, "○", "△") 'OK

                    HJERRW(75, OUTCNT) = If(dr("tb1_J0051") <> 0, "EJ82267", "") 'OK
                    HJERRW(155, OUTCNT) = Val(W50 + 0).ToString("#,0.00") 'OK
                    HJERRW(235, OUTCNT) = "0.80 ～ 0.99" 'OK
                    HJERRW(315, OUTCNT) = If(W50 + 0 >= 0.8 And W50 + 0 < 1, "○", "△") 'OK

                    HJERRW(76, OUTCNT) = If(dr("tb1_J0131") <> 0, "EJ82268", "") 'OK
                    HJERRW(156, OUTCNT) = Val(W90 + 0).ToString("#,0.00") 'OK
                    HJERRW(236, OUTCNT) = "0.80 ～ 0.99" 'OK
                    HJERRW(316, OUTCNT) = If(W90 + 0 >= 0.8 And W90 + 0 < 1, "○", "△") 'OK

                    HJERRW(77, OUTCNT) = If(dr("tb1_J0141") <> 0, "EJ82269", "") 'OK
                    HJERRW(157, OUTCNT) = Val(W100 + 0).ToString("#,0.00") 'OK
                    HJERRW(237, OUTCNT) = "0.80 ～ 0.99" 'OK
                    HJERRW(317, OUTCNT) = If(W100 + 0 >= 0.8 And W100 + 0 < 1, "○", "△") 'OK

                    HJERRW(78, OUTCNT) = If(dr("tb1_J0161") <> 0, "EJ82270", "") 'OK
                    HJERRW(158, OUTCNT) = Val(W120 + 0).ToString("#,0.00") 'OK
                    HJERRW(238, OUTCNT) = "0.80 ～ 0.99" 'OK
                    HJERRW(318, OUTCNT) = If(W120 + 0 >= 0.8 And W120 + 0 < 1, "○", "△") 'OK

                    HJERRW(79, OUTCNT) = If(dr("tb1_J0171") <> 0, "EJ82271", "") 'OK
                    HJERRW(159, OUTCNT) = Val(W130 + 0).ToString("#,0.00") 'OK
                    HJERRW(239, OUTCNT) = "0.80 ～ 0.99" 'OK
                    HJERRW(319, OUTCNT) = If(W130 + 0 >= 0.8 And W130 + 0 < 1, "○", "△") 'OK

                Loop
            End If

            ' Setting dr to Nothing after disposing stops the Finally block from disposing it a
            ' second time on the normal path.
            dr.Dispose() : dr = Nothing
        Catch ex As Exception
            ' The inner exception is kept and the message gets the function name as a prefix, so
            ' callers can see which form check failed.
            Throw New Exception("J08022CHK " & ex.Message, ex)
        Finally
            If Not dr Is Nothing Then dr.Dispose()
        End Try
        ' Reached only when no exception was thrown. Zero matching rows also return True, with
        ' HJERRW and OUTCNT left unchanged.
        J08022CHK = True
    End Function

End Class
