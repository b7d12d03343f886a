' Checks one form category by reading each matching JISY08K7 row together with the JISY08KF732 row
' that has the same key. Figures from the first table are compared either against figures from the
' second or against fixed ordering rules, and each row's results are appended as one new column of
' the shared HJERRW grid. Each column holds the row's key values and a form number and title
' chosen from g区分, followed by item codes; each item has a displayed value, a compared value and a
' mark. A mark is ○ when its rule holds, × when an equality fails and △ when an ordering rule
' fails. This method never resets OUTCNT or HJERRW, so the results of repeated calls pile up side
' by side.
Partial Public Class ClsCheck
    ''' <summary>
    ''' g選択 picks the insurer filter: 0 keeps only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every
    ''' insurer whose 保険者マスタ SEL is 1, and any other value matches no rows. g区分 is both the KBN
    ''' filter and the key that selects the form number and item-code prefix. The method returns
    ''' True after a complete run; any failure is rethrown instead, so a caller sees either True or
    ''' an exception.
    ''' </summary>
    Public Function J070321CHK(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened.
        Dim JSDR As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""

        ' Every column gets a tb1_ or tb2_ alias because both tables have a J0151 column. The
        ' alias keeps tb1.J0151 (part of the total in item 49) apart from tb2.J0151 (the reference
        ' figure for item 01).
        SQL = "SELECT "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ", tb1.TUKI As tb1_TUKI"
        SQL &= ", tb1.TCD As tb1_TCD"
        SQL &= ", tb1.HCD As tb1_HCD"
        SQL &= ", tb1.KBN As tb1_KBN"
        SQL &= ", tb1.J0001 As tb1_J0001"
        SQL &= ", tb1.J0021 As tb1_J0021"
        SQL &= ", tb1.J0022 As tb1_J0022"
        SQL &= ", tb1.J0023 As tb1_J0023"
        SQL &= ", tb1.J0025 As tb1_J0025"
        SQL &= ", tb1.J0026 As tb1_J0026"
        SQL &= ", tb1.J0027 As tb1_J0027"
        SQL &= ", tb1.J0028 As tb1_J0028"
        SQL &= ", tb1.J0029 As tb1_J0029"
        SQL &= ", tb1.J0041 As tb1_J0041"
        SQL &= ", tb1.J0042 As tb1_J0042"
        SQL &= ", tb1.J0043 As tb1_J0043"
        SQL &= ", tb1.J0045 As tb1_J0045"
        SQL &= ", tb1.J0046 As tb1_J0046"
        SQL &= ", tb1.J0047 As tb1_J0047"
        SQL &= ", tb1.J0048 As tb1_J0048"
        SQL &= ", tb1.J0049 As tb1_J0049"
        SQL &= ", tb1.J0013 As tb1_J0013"
        SQL &= ", tb1.J0033 As tb1_J0033"
        SQL &= ", tb1.J0053 As tb1_J0053"
        SQL &= ", tb1.J0011 As tb1_J0011"
        SQL &= ", tb1.J0017 As tb1_J0017"
        SQL &= ", tb1.J0031 As tb1_J0031"
        SQL &= ", tb1.J0037 As tb1_J0037"
        SQL &= ", tb1.J0051 As tb1_J0051"
        SQL &= ", tb1.J0057 As tb1_J0057"
        SQL &= ", tb1.J0081 As tb1_J0081"
        SQL &= ", tb1.J0082 As tb1_J0082"
        SQL &= ", tb1.J0083 As tb1_J0083"
        SQL &= ", tb1.J0085 As tb1_J0085"
        SQL &= ", tb1.J0086 As tb1_J0086"
        SQL &= ", tb1.J0088 As tb1_J0088"
        SQL &= ", tb1.J0089 As tb1_J0089"
        SQL &= ", tb1.J0101 As tb1_J0101"
        SQL &= ", tb1.J0102 As tb1_J0102"
        SQL &= ", tb1.J0103 As tb1_J0103"
        SQL &= ", tb1.J0105 As tb1_J0105"
        SQL &= ", tb1.J0106 As tb1_J0106"
        SQL &= ", tb1.J0108 As tb1_J0108"
        SQL &= ", tb1.J0109 As tb1_J0109"
        SQL &= ", tb1.J0071 As tb1_J0071"
        SQL &= ", tb1.J0072 As tb1_J0072"
        SQL &= ", tb1.J0091 As tb1_J0091"
        SQL &= ", tb1.J0092 As tb1_J0092"
        SQL &= ", tb1.J0111 As tb1_J0111"
        SQL &= ", tb1.J0112 As tb1_J0112"
        SQL &= ", tb1.J0191 As tb1_J0191"
        SQL &= ", tb1.J0061 As tb1_J0061"
        SQL &= ", tb1.J0121 As tb1_J0121"
        SQL &= ", tb1.J0151 As tb1_J0151"
        SQL &= ", tb1.J0181 As tb1_J0181"
        SQL &= ", tb1.J0192 As tb1_J0192"
        SQL &= ", tb1.J0062 As tb1_J0062"
        SQL &= ", tb1.J0122 As tb1_J0122"
        SQL &= ", tb1.J0152 As tb1_J0152"
        SQL &= ", tb1.J0182 As tb1_J0182"
        SQL &= ", tb1.J0133 As tb1_J0133"
        SQL &= ", tb1.J0143 As tb1_J0143"
        SQL &= ", tb1.J0163 As tb1_J0163"
        SQL &= ", tb1.J0173 As tb1_J0173"
        SQL &= ", tb1.J0131 As tb1_J0131"
        SQL &= ", tb1.J0137 As tb1_J0137"
        SQL &= ", tb1.J0141 As tb1_J0141"
        SQL &= ", tb1.J0147 As tb1_J0147"
        SQL &= ", tb1.J0161 As tb1_J0161"
        SQL &= ", tb1.J0167 As tb1_J0167"
        SQL &= ", tb1.J0171 As tb1_J0171"
        SQL &= ", tb1.J0177 As tb1_J0177"
        ' From here on the tb2 columns are the reference figures; each is read back by its alias
        ' into one WW_CheckData slot.
        SQL &= ", tb2.J0151 As tb2_J0151"
        SQL &= ", tb2.J1501 As tb2_J1501"
        SQL &= ", tb2.J1502 As tb2_J1502"
        SQL &= ", tb2.J1503 As tb2_J1503"
        SQL &= ", tb2.J1504 As tb2_J1504"
        SQL &= ", tb2.J1505 As tb2_J1505"
        SQL &= ", tb2.J1506 As tb2_J1506"
        SQL &= ", tb2.J1508 As tb2_J1508"
        SQL &= ", tb2.J1509 As tb2_J1509"
        SQL &= ", tb2.J2501 As tb2_J2501"
        SQL &= ", tb2.J2502 As tb2_J2502"
        SQL &= ", tb2.J2503 As tb2_J2503"
        SQL &= ", tb2.J2504 As tb2_J2504"
        SQL &= ", tb2.J2505 As tb2_J2505"
        SQL &= ", tb2.J2506 As tb2_J2506"
        SQL &= ", tb2.J2508 As tb2_J2508"
        SQL &= ", tb2.J2509 As tb2_J2509"
        SQL &= ", tb2.J3501 As tb2_J3501"
        SQL &= ", tb2.J3502 As tb2_J3502"
        SQL &= ", tb2.J3503 As tb2_J3503"
        SQL &= ", tb2.J3504 As tb2_J3504"
        SQL &= ", tb2.J3505 As tb2_J3505"
        SQL &= ", tb2.J3508 As tb2_J3508"
        SQL &= ", tb2.J3509 As tb2_J3509"
        SQL &= ", tb2.J4501 As tb2_J4501"
        SQL &= ", tb2.J4502 As tb2_J4502"
        SQL &= ", tb2.J4503 As tb2_J4503"
        SQL &= ", tb2.J4504 As tb2_J4504"
        SQL &= ", tb2.J4505 As tb2_J4505"
        SQL &= ", tb2.J4508 As tb2_J4508"
        SQL &= ", tb2.J4509 As tb2_J4509"
        SQL &= " FROM JISY08K7 As tb1 "
        ' The LEFT JOIN keeps tb1 rows that have no tb2 partner. Such rows get DBNull for every
        ' tb2 column, which the loop leaves as "0", so their equality items are compared against
        ' zero.
        SQL &= " LEFT JOIN JISY08KF732 As tb2"
        SQL &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.KBN=tb1.KBN)"
        ' Single quotes in the text values are doubled so those values stay inside their SQL
        ' literals. g選択 is pasted in as a bare number, so the database itself chooses the branch.
        ' For example, with g選択 = 1 the text reads "tb1.HCD=X AND 1=0 OR (select SEL ...)=1 AND
        ' 1=1", so only the 保険者マスタ branch can match and the single-insurer filter drops out. AND
        ' binds tighter than OR, so each branch keeps its own g選択 test. The scalar subquery must
        ' return at most one row for each TCD and HCD. The HCD range of 300 to 887 includes both
        ' ends.
        SQL &= " where tb1.NENDO='" & Replace(gﾈﾝﾄﾞ, "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' The result starts as False and is set to True only after the Try block finishes.
        J070321CHK = False
        Try
            ' The reader is read forward once, and each Read moves to the next joined row.
            JSDR = dbj.ExecuteSql2(SQL)

            ' When there are no rows, the loop is skipped and the method still returns True with
            ' HJERRW and OUTCNT unchanged.
            If JSDR.HasRows Then
                Do While JSDR.Read
                    Dim WW_DATE As Date = JSDR("tb1_NENDO")
                    ' The array has 32 slots, 0 to 31, all preset to "0", so any reference figure
                    ' that is absent parses as 0 in the Val calls below.
                    Dim WW_CheckData(31) As String
                    For i As Integer = 0 To 31
                        WW_CheckData(i) = "0"
                    Next
                    If JSDR.HasRows Then
                        ' A tb2 value is copied only when it is not DBNull. The slot number
                        ' decides which local receives the value: for example, slot 17 (tb2.J3501)
                        ' becomes J0942, and slot 0 (tb2.J0151) becomes J0900.
                        If Not IsDBNull(JSDR("tb2_J0151")) Then
                            WW_CheckData(0) = JSDR("tb2_J0151")
                        End If
                        If Not IsDBNull(JSDR("tb2_J1501")) Then
                            WW_CheckData(1) = JSDR("tb2_J1501")
                        End If
                        If Not IsDBNull(JSDR("tb2_J1502")) Then
                            WW_CheckData(2) = JSDR("tb2_J1502")
                        End If
                        If Not IsDBNull(JSDR("tb2_J1503")) Then
                            WW_CheckData(3) = JSDR("tb2_J1503")
                        End If
                        If Not IsDBNull(JSDR("tb2_J1504")) Then
                            WW_CheckData(4) = JSDR("tb2_J1504")
                        End If
                        If Not IsDBNull(JSDR("tb2_J1505")) Then
                            WW_CheckData(5) = JSDR("tb2_J1505")
                        End If
                        If Not IsDBNull(JSDR("tb2_J1506")) Then
                            WW_CheckData(6) = JSDR("tb2_J1506")
                        End If
                        If Not IsDBNull(JSDR("tb2_J1508")) Then
                            WW_CheckData(7) = JSDR("tb2_J1508")
                        End If
                        If Not IsDBNull(JSDR("tb2_J1509")) Then
                            WW_CheckData(8) = JSDR("tb2_J1509")
                        End If
                        If Not IsDBNull(JSDR("tb2_J2501")) Then
                            WW_CheckData(9) = JSDR("tb2_J2501")
                        End If
                        If Not IsDBNull(JSDR("tb2_J2502")) Then
                            WW_CheckData(10) = JSDR("tb2_J2502")
                        End If
                        If Not IsDBNull(JSDR("tb2_J2503")) Then
                            WW_CheckData(11) = JSDR("tb2_J2503")
                        End If
                        If Not IsDBNull(JSDR("tb2_J2504")) Then
                            WW_CheckData(12) = JSDR("tb2_J2504")
                        End If
                        If Not IsDBNull(JSDR("tb2_J2505")) Then
                            WW_CheckData(13) = JSDR("tb2_J2505")
                        End If
                        If Not IsDBNull(JSDR("tb2_J2506")) Then
                            WW_CheckData(14) = JSDR("tb2_J2506")
                        End If
                        If Not IsDBNull(JSDR("tb2_J2508")) Then
                            WW_CheckData(15) = JSDR("tb2_J2508")
                        End If
                        If Not IsDBNull(JSDR("tb2_J2509")) Then
                            WW_CheckData(16) = JSDR("tb2_J2509")
                        End If
                        If Not IsDBNull(JSDR("tb2_J3501")) Then
                            WW_CheckData(17) = JSDR("tb2_J3501")
                        End If
                        If Not IsDBNull(JSDR("tb2_J3502")) Then
                            WW_CheckData(18) = JSDR("tb2_J3502")
                        End If
                        If Not IsDBNull(JSDR("tb2_J3503")) Then
                            WW_CheckData(19) = JSDR("tb2_J3503")
                        End If
                        If Not IsDBNull(JSDR("tb2_J3504")) Then
                            WW_CheckData(20) = JSDR("tb2_J3504")
                        End If
                        If Not IsDBNull(JSDR("tb2_J3505")) Then
                            WW_CheckData(21) = JSDR("tb2_J3505")
                        End If
                        If Not IsDBNull(JSDR("tb2_J3508")) Then
                            WW_CheckData(22) = JSDR("tb2_J3508")
                        End If
                        If Not IsDBNull(JSDR("tb2_J3509")) Then
                            WW_CheckData(23) = JSDR("tb2_J3509")
                        End If
                        If Not IsDBNull(JSDR("tb2_J4501")) Then
                            WW_CheckData(24) = JSDR("tb2_J4501")
                        End If
                        If Not IsDBNull(JSDR("tb2_J4502")) Then
                            WW_CheckData(25) = JSDR("tb2_J4502")
                        End If
                        If Not IsDBNull(JSDR("tb2_J4503")) Then
                            WW_CheckData(26) = JSDR("tb2_J4503")
                        End If
                        If Not IsDBNull(JSDR("tb2_J4504")) Then
                            WW_CheckData(27) = JSDR("tb2_J4504")
                        End If
                        If Not IsDBNull(JSDR("tb2_J4505")) Then
                            WW_CheckData(28) = JSDR("tb2_J4505")
                        End If
                        If Not IsDBNull(JSDR("tb2_J4508")) Then
                            WW_CheckData(29) = JSDR("tb2_J4508")
                        End If
                        If Not IsDBNull(JSDR("tb2_J4509")) Then
                            WW_CheckData(30) = JSDR("tb2_J4509")
                        End If
                    End If
                    ' Val parses the leading numeric part of each string, and a slot still holding
                    ' "0" gives 0. The local names differ from the tb2 column names, so go by the
                    ' slot index when tracing which reference figure an item uses.
                    Dim J0900 As Decimal = Val(WW_CheckData(0))
                    Dim J0902 As Decimal = Val(WW_CheckData(1))
                    Dim J0903 As Decimal = Val(WW_CheckData(2))
                    Dim J0904 As Decimal = Val(WW_CheckData(3))
                    Dim J0906 As Decimal = Val(WW_CheckData(4))
                    Dim J0907 As Decimal = Val(WW_CheckData(5))
                    Dim J0908 As Decimal = Val(WW_CheckData(6))
                    Dim J0913 As Decimal = Val(WW_CheckData(7))
                    Dim J0919 As Decimal = Val(WW_CheckData(8))
                    Dim J0922 As Decimal = Val(WW_CheckData(9))
                    Dim J0923 As Decimal = Val(WW_CheckData(10))
                    Dim J0924 As Decimal = Val(WW_CheckData(11))
                    Dim J0926 As Decimal = Val(WW_CheckData(12))
                    Dim J0927 As Decimal = Val(WW_CheckData(13))
                    Dim J0928 As Decimal = Val(WW_CheckData(14))
                    Dim J0933 As Decimal = Val(WW_CheckData(15))
                    Dim J0939 As Decimal = Val(WW_CheckData(16))
                    Dim J0942 As Decimal = Val(WW_CheckData(17))
                    Dim J0943 As Decimal = Val(WW_CheckData(18))
                    Dim J0944 As Decimal = Val(WW_CheckData(19))
                    Dim J0946 As Decimal = Val(WW_CheckData(20))
                    Dim J0947 As Decimal = Val(WW_CheckData(21))
                    Dim J0948 As Decimal = Val(WW_CheckData(22))
                    Dim J0953 As Decimal = Val(WW_CheckData(23))
                    Dim J0959 As Decimal = Val(WW_CheckData(24))
                    Dim J0962 As Decimal = Val(WW_CheckData(25))
                    Dim J0963 As Decimal = Val(WW_CheckData(26))
                    Dim J0964 As Decimal = Val(WW_CheckData(27))
                    Dim J0966 As Decimal = Val(WW_CheckData(28))
                    Dim J0967 As Decimal = Val(WW_CheckData(29))
                    Dim J0968 As Decimal = Val(WW_CheckData(30))

                    ' The count is advanced before the resize, so the new column index equals the
                    ' updated count. For example, a row found when OUTCNT is 3 is written to
                    ' column 4.
                    OUTCNT += 1
                    ' ReDim Preserve can grow only the last dimension. That is why each result is
                    ' a column, and why the first bound must stay at the array's existing 400.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Layout of a column: indexes 0 to 5 hold the key and form information, and 6
                    ' to 63 hold item codes. The displayed tb1 value sits at the code index plus
                    ' 80, the compared value at plus 160 and the mark at plus 240. For example,
                    ' item 02 has its code at 7, its value at 87, its reference at 167 and its
                    ' mark at 247.
                    HJERRW(0, OUTCNT) = JSDR("tb1_NENDO")
                    ' TUKI may be null and is then stored as an empty string; NENDO, TCD and HCD
                    ' are copied with no null check.
                    If Not IsDBNull(JSDR("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = JSDR("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = JSDR("tb1_TCD")
                    HJERRW(3, OUTCNT) = JSDR("tb1_HCD")
                    ' The default prefix means an unlisted g区分 still gets item codes starting with
                    ' EJ73C, but with an empty form number and title.
                    Dim WW_KOMK As String = "EJ73C"

                    ' Form numbers rise by 2, from 454 for "7321" to 472 for "732A". The tenth
                    ' category is keyed "732A", while its title ends in １０.
                    Select Case g区分
                        Case "7321"
                            WW_KOMK = "EJ73C"
                            HJERRW(4, OUTCNT) = 454
                            HJERRW(5, OUTCNT) = "様式第７－３（その２－１）"
                        Case "7322"
                            WW_KOMK = "EJ73D"
                            HJERRW(4, OUTCNT) = 456
                            HJERRW(5, OUTCNT) = "様式第７－３（その２－２）"
                        Case "7323"
                            WW_KOMK = "EJ73H"
                            HJERRW(4, OUTCNT) = 458
                            HJERRW(5, OUTCNT) = "様式第７－３（その２－３）"
                        Case "7324"
                            WW_KOMK = "EJ73J"
                            HJERRW(4, OUTCNT) = 460
                            HJERRW(5, OUTCNT) = "様式第７－３（その２－４）"
                        Case "7325"
                            WW_KOMK = "EJ73L"
                            HJERRW(4, OUTCNT) = 462
                            HJERRW(5, OUTCNT) = "様式第７－３（その２－５）"
                        Case "7326"
                            WW_KOMK = "EJ73N"
                            HJERRW(4, OUTCNT) = 464
                            HJERRW(5, OUTCNT) = "様式第７－３（その２－６）"
                        Case "7327"
                            WW_KOMK = "EJ73P"
                            HJERRW(4, OUTCNT) = 466
                            HJERRW(5, OUTCNT) = "様式第７－３（その２－７）"
                        Case "7328"
                            WW_KOMK = "EJ73R"
                            HJERRW(4, OUTCNT) = 468
                            HJERRW(5, OUTCNT) = "様式第７－３（その２－８）"
                        Case "7329"
                            WW_KOMK = "EJ73T"
                            HJERRW(4, OUTCNT) = 470
                            HJERRW(5, OUTCNT) = "様式第７－３（その２－９）"
                        Case "732A"
                            WW_KOMK = "EJ73V"
                            HJERRW(4, OUTCNT) = 472
                            HJERRW(5, OUTCNT) = "様式第７－３（その２－１０）"
                        Case Else
                            HJERRW(4, OUTCNT) = ""
                            HJERRW(5, OUTCNT) = ""
                    End Select
                    ' Item 01 is the only item shown with eight decimals, so a value of 0.125
                    ' displays as "0.12500000". It is compared with J0900, which comes from slot
                    ' 0.
                    HJERRW(6, OUTCNT) = WW_KOMK & "01"
                    HJERRW(86, OUTCNT) = Val(JSDR("tb1_J0001") + 0).ToString("#,0.00000000")
                    HJERRW(166, OUTCNT) = Val(J0900).ToString("#,0.00000000")
                    HJERRW(246, OUTCNT) = If(((JSDR("tb1_J0001") + 0) = J0900), "○", "×")
                    HJERRW(7, OUTCNT) = WW_KOMK & "02"
                    ' "#,0" groups thousands and drops decimals, so 1234567 shows as "1,234,567".
                    ' The mark compares the full values, so two figures that differ only after the
                    ' decimal point can display alike yet get ×.
                    HJERRW(87, OUTCNT) = Val(JSDR("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(J0902).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(((JSDR("tb1_J0021") + 0) = J0902), "○", "×")
                    HJERRW(8, OUTCNT) = WW_KOMK & "03"
                    HJERRW(88, OUTCNT) = Val(JSDR("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(J0903).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(((JSDR("tb1_J0022") + 0) = J0903), "○", "×")
                    HJERRW(9, OUTCNT) = WW_KOMK & "04"
                    HJERRW(89, OUTCNT) = Val(JSDR("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(J0904).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(((JSDR("tb1_J0023") + 0) = J0904), "○", "×")
                    ' Slot 10 (code 05) is written empty in all four of its positions, so this
                    ' column has no item there.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""
                    HJERRW(11, OUTCNT) = WW_KOMK & "06"
                    HJERRW(91, OUTCNT) = Val(JSDR("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(J0906).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(((JSDR("tb1_J0025") + 0) = J0906), "○", "×")
                    HJERRW(12, OUTCNT) = WW_KOMK & "07"
                    HJERRW(92, OUTCNT) = Val(JSDR("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(J0907).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(((JSDR("tb1_J0026") + 0) = J0907), "○", "×")
                    HJERRW(13, OUTCNT) = WW_KOMK & "08"
                    HJERRW(93, OUTCNT) = Val(JSDR("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(J0908).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(((JSDR("tb1_J0027") + 0) = J0908), "○", "×")
                    HJERRW(14, OUTCNT) = WW_KOMK & "09"
                    HJERRW(94, OUTCNT) = Val(JSDR("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(J0913).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(((JSDR("tb1_J0028") + 0) = J0913), "○", "×")
                    HJERRW(15, OUTCNT) = WW_KOMK & "10"
                    HJERRW(95, OUTCNT) = Val(JSDR("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(J0919).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(((JSDR("tb1_J0029") + 0) = J0919), "○", "×")
                    HJERRW(16, OUTCNT) = WW_KOMK & "11"
                    HJERRW(96, OUTCNT) = Val(JSDR("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(J0922).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(((JSDR("tb1_J0041") + 0) = J0922), "○", "×")
                    HJERRW(17, OUTCNT) = WW_KOMK & "12"
                    HJERRW(97, OUTCNT) = Val(JSDR("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(J0923).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(((JSDR("tb1_J0042") + 0) = J0923), "○", "×")
                    HJERRW(18, OUTCNT) = WW_KOMK & "13"
                    HJERRW(98, OUTCNT) = Val(JSDR("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(J0924).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(((JSDR("tb1_J0043") + 0) = J0924), "○", "×")
                    ' Code 14 in slot 19 is left empty in the same way as code 05.
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""
                    HJERRW(20, OUTCNT) = WW_KOMK & "15"
                    HJERRW(100, OUTCNT) = Val(JSDR("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(J0926).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(((JSDR("tb1_J0045") + 0) = J0926), "○", "×")
                    HJERRW(21, OUTCNT) = WW_KOMK & "16"
                    HJERRW(101, OUTCNT) = Val(JSDR("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(J0927).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(((JSDR("tb1_J0046") + 0) = J0927), "○", "×")
                    HJERRW(22, OUTCNT) = WW_KOMK & "17"
                    HJERRW(102, OUTCNT) = Val(JSDR("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(J0928).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(((JSDR("tb1_J0047") + 0) = J0928), "○", "×")
                    HJERRW(23, OUTCNT) = WW_KOMK & "18"
                    HJERRW(103, OUTCNT) = Val(JSDR("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(J0933).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(((JSDR("tb1_J0048") + 0) = J0933), "○", "×")
                    HJERRW(24, OUTCNT) = WW_KOMK & "19"
                    HJERRW(104, OUTCNT) = Val(JSDR("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(J0939).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(((JSDR("tb1_J0049") + 0) = J0939), "○", "×")
                    ' Items 20 to 24 have no reference figure: the compared value is a fixed 0,
                    ' and the mark is ○ when the tb1 figure is zero or more. For example, -5 gives
                    ' △.
                    HJERRW(25, OUTCNT) = WW_KOMK & "20"
                    HJERRW(105, OUTCNT) = Val(JSDR("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(((JSDR("tb1_J0013") + 0) >= 0), "○", "△")
                    ' Item 21 reads tb1.J0023 again, the same figure item 04 checks against J0904.
                    ' Item 23 likewise reads J0043 again, which item 13 checks.
                    HJERRW(26, OUTCNT) = WW_KOMK & "21"
                    HJERRW(106, OUTCNT) = Val(JSDR("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(((JSDR("tb1_J0023") + 0) >= 0), "○", "△")
                    HJERRW(27, OUTCNT) = WW_KOMK & "22"
                    HJERRW(107, OUTCNT) = Val(JSDR("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(((JSDR("tb1_J0033") + 0) >= 0), "○", "△")
                    HJERRW(28, OUTCNT) = WW_KOMK & "23"
                    HJERRW(108, OUTCNT) = Val(JSDR("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(((JSDR("tb1_J0043") + 0) >= 0), "○", "△")
                    HJERRW(29, OUTCNT) = WW_KOMK & "24"
                    HJERRW(109, OUTCNT) = Val(JSDR("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(((JSDR("tb1_J0053") + 0) >= 0), "○", "△")
                    ' Items 25 to 29 compare two tb1 figures and give ○ when the first is at least
                    ' the second. For example, J0011 = 10 with J0017 = 12 gives △, while equal
                    ' values give ○.
                    HJERRW(30, OUTCNT) = WW_KOMK & "25"
                    HJERRW(110, OUTCNT) = Val(JSDR("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(JSDR("tb1_J0017") + 0).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(((JSDR("tb1_J0011") + 0) >= (JSDR("tb1_J0017") + 0)), "○", "△")
                    HJERRW(31, OUTCNT) = WW_KOMK & "26"
                    HJERRW(111, OUTCNT) = Val(JSDR("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(JSDR("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(((JSDR("tb1_J0021") + 0) >= (JSDR("tb1_J0027") + 0)), "○", "△")
                    HJERRW(32, OUTCNT) = WW_KOMK & "27"
                    HJERRW(112, OUTCNT) = Val(JSDR("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(JSDR("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(((JSDR("tb1_J0031") + 0) >= (JSDR("tb1_J0037") + 0)), "○", "△")
                    HJERRW(33, OUTCNT) = WW_KOMK & "28"
                    HJERRW(113, OUTCNT) = Val(JSDR("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(JSDR("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(((JSDR("tb1_J0041") + 0) >= (JSDR("tb1_J0047") + 0)), "○", "△")
                    HJERRW(34, OUTCNT) = WW_KOMK & "29"
                    HJERRW(114, OUTCNT) = Val(JSDR("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(JSDR("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(((JSDR("tb1_J0051") + 0) >= (JSDR("tb1_J0057") + 0)), "○", "△")
                    ' Items 30 to 43 return to equality with the reference row, now using slots 17
                    ' to 30 (tb2.J3501 through tb2.J4509) through the locals J0942 to J0968.
                    HJERRW(35, OUTCNT) = WW_KOMK & "30"
                    HJERRW(115, OUTCNT) = Val(JSDR("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(J0942).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(((JSDR("tb1_J0081") + 0) = J0942), "○", "×")
                    HJERRW(36, OUTCNT) = WW_KOMK & "31"
                    HJERRW(116, OUTCNT) = Val(JSDR("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(J0943).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(((JSDR("tb1_J0082") + 0) = J0943), "○", "×")
                    HJERRW(37, OUTCNT) = WW_KOMK & "32"
                    HJERRW(117, OUTCNT) = Val(JSDR("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(J0944).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(((JSDR("tb1_J0083") + 0) = J0944), "○", "×")
                    HJERRW(38, OUTCNT) = WW_KOMK & "33"
                    HJERRW(118, OUTCNT) = Val(JSDR("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(J0946).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(((JSDR("tb1_J0085") + 0) = J0946), "○", "×")
                    HJERRW(39, OUTCNT) = WW_KOMK & "34"
                    HJERRW(119, OUTCNT) = Val(JSDR("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(J0947).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(((JSDR("tb1_J0086") + 0) = J0947), "○", "×")
                    HJERRW(40, OUTCNT) = WW_KOMK & "35"
                    HJERRW(120, OUTCNT) = Val(JSDR("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(J0948).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(((JSDR("tb1_J0088") + 0) = J0948), "○", "×")
                    HJERRW(41, OUTCNT) = WW_KOMK & "36"
                    HJERRW(121, OUTCNT) = Val(JSDR("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(J0953).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(((JSDR("tb1_J0089") + 0) = J0953), "○", "×")
                    HJERRW(42, OUTCNT) = WW_KOMK & "37"
                    HJERRW(122, OUTCNT) = Val(JSDR("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(J0959).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(((JSDR("tb1_J0101") + 0) = J0959), "○", "×")
                    HJERRW(43, OUTCNT) = WW_KOMK & "38"
                    HJERRW(123, OUTCNT) = Val(JSDR("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(J0962).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(((JSDR("tb1_J0102") + 0) = J0962), "○", "×")
                    HJERRW(44, OUTCNT) = WW_KOMK & "39"
                    HJERRW(124, OUTCNT) = Val(JSDR("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(J0963).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(((JSDR("tb1_J0103") + 0) = J0963), "○", "×")
                    HJERRW(45, OUTCNT) = WW_KOMK & "40"
                    HJERRW(125, OUTCNT) = Val(JSDR("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(J0964).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(((JSDR("tb1_J0105") + 0) = J0964), "○", "×")
                    HJERRW(46, OUTCNT) = WW_KOMK & "41"
                    HJERRW(126, OUTCNT) = Val(JSDR("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(J0966).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(((JSDR("tb1_J0106") + 0) = J0966), "○", "×")
                    HJERRW(47, OUTCNT) = WW_KOMK & "42"
                    HJERRW(127, OUTCNT) = Val(JSDR("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(J0967).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(((JSDR("tb1_J0108") + 0) = J0967), "○", "×")
                    HJERRW(48, OUTCNT) = WW_KOMK & "43"
                    HJERRW(128, OUTCNT) = Val(JSDR("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(J0968).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(((JSDR("tb1_J0109") + 0) = J0968), "○", "×")
                    ' For items 44 to 48, the code is filled only when both figures are nonzero;
                    ' otherwise the code is "", but the value, compared value and mark are still
                    ' written. The mark needs strictly greater, so J0071 = 5 with J0072 = 5 gives
                    ' △, and J0071 = 0 with J0072 = 3 gives an empty code and △.
                    HJERRW(49, OUTCNT) = If(((JSDR("tb1_J0071") + 0) <> 0) And ((JSDR("tb1_J0072") + 0) <> 0), WW_KOMK & "44", "")
                    HJERRW(129, OUTCNT) = Val(JSDR("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(JSDR("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If(((JSDR("tb1_J0071") + 0) > (JSDR("tb1_J0072") + 0)), "○", "△")
                    ' Item 45 reuses J0081 and J0082, the same figures that items 30 and 31 check
                    ' for equality against the reference row.
                    HJERRW(50, OUTCNT) = If(((JSDR("tb1_J0081") + 0) <> 0) And ((JSDR("tb1_J0082") + 0) <> 0), WW_KOMK & "45", "")
                    HJERRW(130, OUTCNT) = Val(JSDR("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(JSDR("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(((JSDR("tb1_J0081") + 0) > (JSDR("tb1_J0082") + 0)), "○", "△")
                    HJERRW(51, OUTCNT) = If(((JSDR("tb1_J0091") + 0) <> 0) And ((JSDR("tb1_J0092") + 0) <> 0), WW_KOMK & "46", "")
                    HJERRW(131, OUTCNT) = Val(JSDR("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(JSDR("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(((JSDR("tb1_J0091") + 0) > (JSDR("tb1_J0092") + 0)), "○", "△")
                    HJERRW(52, OUTCNT) = If(((JSDR("tb1_J0101") + 0) <> 0) And ((JSDR("tb1_J0102") + 0) <> 0), WW_KOMK & "47", "")
                    HJERRW(132, OUTCNT) = Val(JSDR("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(JSDR("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(((JSDR("tb1_J0101") + 0) > (JSDR("tb1_J0102") + 0)), "○", "△")
                    HJERRW(53, OUTCNT) = If(((JSDR("tb1_J0111") + 0) <> 0) And ((JSDR("tb1_J0112") + 0) <> 0), WW_KOMK & "48", "")
                    HJERRW(133, OUTCNT) = Val(JSDR("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(JSDR("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(((JSDR("tb1_J0111") + 0) > (JSDR("tb1_J0112") + 0)), "○", "△")
                    ' Item 49 checks a total: ○ when J0191 equals J0061 + J0121 + J0151 + J0181,
                    ' all taken from tb1. For example, 100, 200, 300 and 400 require J0191 = 1000,
                    ' and any other value gives ×.
                    HJERRW(54, OUTCNT) = WW_KOMK & "49"
                    HJERRW(134, OUTCNT) = Val(JSDR("tb1_J0191") + 0).ToString("#,0")
                    HJERRW(214, OUTCNT) = Val(JSDR("tb1_J0061") + JSDR("tb1_J0121") + JSDR("tb1_J0151") + JSDR("tb1_J0181") + 0).ToString("#,0")
                    HJERRW(294, OUTCNT) = If(((JSDR("tb1_J0191") + 0) = JSDR("tb1_J0061") + JSDR("tb1_J0121") + JSDR("tb1_J0151") + JSDR("tb1_J0181") + 0), "○", "×")
                    ' Item 50 applies the same total rule to the J0192 group.
                    HJERRW(55, OUTCNT) = WW_KOMK & "50"
                    HJERRW(135, OUTCNT) = Val(JSDR("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(JSDR("tb1_J0062") + JSDR("tb1_J0122") + JSDR("tb1_J0152") + JSDR("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(((JSDR("tb1_J0192") + 0) = JSDR("tb1_J0062") + JSDR("tb1_J0122") + JSDR("tb1_J0152") + JSDR("tb1_J0182") + 0), "○", "×")
                    ' Items 51 to 54 use the same zero-or-more rule as items 20 to 24, with a
                    ' fixed compared value of 0.
                    HJERRW(56, OUTCNT) = WW_KOMK & "51"
                    HJERRW(136, OUTCNT) = Val(JSDR("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(296, OUTCNT) = If(((JSDR("tb1_J0133") + 0) >= 0), "○", "△")
                    HJERRW(57, OUTCNT) = WW_KOMK & "52"
                    HJERRW(137, OUTCNT) = Val(JSDR("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(((JSDR("tb1_J0143") + 0) >= 0), "○", "△")
                    HJERRW(58, OUTCNT) = WW_KOMK & "53"
                    HJERRW(138, OUTCNT) = Val(JSDR("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(((JSDR("tb1_J0163") + 0) >= 0), "○", "△")
                    HJERRW(59, OUTCNT) = WW_KOMK & "54"
                    HJERRW(139, OUTCNT) = Val(JSDR("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(((JSDR("tb1_J0173") + 0) >= 0), "○", "△")
                    ' Items 55 to 58 use the same at-least rule as items 25 to 29. Code 58 at
                    ' index 63 and its mark at 303 are the last positions written, so 64 to 85,
                    ' 144 to 165, 224 to 245 and 304 to 400 keep whatever they already held.
                    HJERRW(60, OUTCNT) = WW_KOMK & "55"
                    HJERRW(140, OUTCNT) = Val(JSDR("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(JSDR("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(((JSDR("tb1_J0131") + 0) >= (JSDR("tb1_J0137") + 0)), "○", "△")
                    HJERRW(61, OUTCNT) = WW_KOMK & "56"
                    HJERRW(141, OUTCNT) = Val(JSDR("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(JSDR("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(((JSDR("tb1_J0141") + 0) >= (JSDR("tb1_J0147") + 0)), "○", "△")
                    HJERRW(62, OUTCNT) = WW_KOMK & "57"
                    HJERRW(142, OUTCNT) = Val(JSDR("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(JSDR("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(((JSDR("tb1_J0161") + 0) >= (JSDR("tb1_J0167") + 0)), "○", "△")
                    HJERRW(63, OUTCNT) = WW_KOMK & "58"
                    HJERRW(143, OUTCNT) = Val(JSDR("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(JSDR("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(((JSDR("tb1_J0171") + 0) >= (JSDR("tb1_J0177") + 0)), "○", "△")
                Loop
            End If
            ' The reader is disposed and cleared inside Try, so Finally disposes it only when an
            ' exception left it open.
            JSDR.Dispose()
            JSDR = Nothing
        Catch ex As Exception
            ' The error is rethrown with the method name and g区分 prefixed to the message, as in
            ' "J070321CHK(7321) ", with the original kept as InnerException. Columns already
            ' appended for earlier rows stay in HJERRW and are still counted in OUTCNT.
            Throw New Exception("J070321CHK(" & g区分 & ") " & ex.Message, ex)
        Finally
            If JSDR IsNot Nothing Then JSDR.Dispose()
        End Try

        ' This is reached only when the Try block ran without an exception.
        J070321CHK = True
    End Function
End Class
