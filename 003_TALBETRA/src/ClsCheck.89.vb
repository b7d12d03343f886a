' Cross-checks one year of JISY0914 figures against the matching rows of JISY09F42 and JISKT224,
' and writes a check sheet for each record into the shared HJERRW array. J0804CHK builds a single
' joined query and reads the result row by row. For each row it turns the joined values into
' Decimal comparison figures, grows HJERRW by one column by bumping OUTCNT, and fills that column
' with check codes, reported values, comparison values and verdict marks. The slot layout is
' fixed: indexes 0 to 5 hold the record keys and constant labels. A check code sits at index k,
' its reported value at k+80, the value it is compared against at k+160 and the verdict at k+240.
' This method only grows OUTCNT and HJERRW and never resets them, so columns from earlier calls
' stay in place and new ones follow them.
Imports TALBETRA.clsCmn
Imports TALBETRA.clsCmn.MSG_ID
Imports System.Math

Partial Public Class ClsCheck

    ''' <summary>
    ''' Returns True once every row has been written. It never returns False: the False set before
    ''' the Try is overwritten on normal completion, and any failure leaves as an exception instead.
    ''' g選択 = 0 checks only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and g選択 = 1 checks every HCD whose 保険者マスタ row
    ''' has SEL = 1. Any other value makes the WHERE clause match nothing, so no columns are added
    ''' and the result is still True.
    ''' </summary>
    Function J0804CHK(g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader is still held and needs
        ' disposing.
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim SQLSTRING, buf As String
        SQLSTRING = ""


        ' Every selected column gets a table prefix in its alias (tb1_, tb2_, tb3_) because tb1
        ' and tb2 both carry a J0151 column. The prefixes keep the two apart when the reader looks
        ' values up by name further down.
        SQLSTRING = "SELECT "
        SQLSTRING &= " tb1.NENDO As tb1_NENDO"
        SQLSTRING &= ", tb1.TUKI As tb1_TUKI"
        SQLSTRING &= ", tb1.TCD As tb1_TCD"
        SQLSTRING &= ", tb1.HCD As tb1_HCD"

        ' The tb1 figures are the values under test. The xx1/xx2 pairs (J0011/J0012 through
        ' J0171/J0172) feed the nine ratio checks, and the xx7 columns (J0017, J0027, J0037,
        ' J0047, J0057, J0137, J0147, J0167, J0177) are the lower bounds in the greater-or-equal
        ' checks and the EJ84060 sum.
        SQLSTRING &= ", tb1.J0001 As tb1_J0001"
        SQLSTRING &= ", tb1.J0011 As tb1_J0011"
        SQLSTRING &= ", tb1.J0012 As tb1_J0012"
        SQLSTRING &= ", tb1.J0013 As tb1_J0013"
        SQLSTRING &= ", tb1.J0017 As tb1_J0017"
        SQLSTRING &= ", tb1.J0021 As tb1_J0021"
        SQLSTRING &= ", tb1.J0022 As tb1_J0022"
        SQLSTRING &= ", tb1.J0023 As tb1_J0023"
        SQLSTRING &= ", tb1.J0025 As tb1_J0025"
        SQLSTRING &= ", tb1.J0026 As tb1_J0026"
        SQLSTRING &= ", tb1.J0027 As tb1_J0027"
        SQLSTRING &= ", tb1.J0028 As tb1_J0028"
        SQLSTRING &= ", tb1.J0029 As tb1_J0029"
        SQLSTRING &= ", tb1.J0031 As tb1_J0031"
        SQLSTRING &= ", tb1.J0032 As tb1_J0032"
        SQLSTRING &= ", tb1.J0033 As tb1_J0033"
        SQLSTRING &= ", tb1.J0037 As tb1_J0037"
        SQLSTRING &= ", tb1.J0041 As tb1_J0041"
        SQLSTRING &= ", tb1.J0042 As tb1_J0042"
        SQLSTRING &= ", tb1.J0043 As tb1_J0043"
        SQLSTRING &= ", tb1.J0045 As tb1_J0045"
        SQLSTRING &= ", tb1.J0046 As tb1_J0046"
        SQLSTRING &= ", tb1.J0047 As tb1_J0047"
        SQLSTRING &= ", tb1.J0048 As tb1_J0048"
        SQLSTRING &= ", tb1.J0049 As tb1_J0049"
        SQLSTRING &= ", tb1.J0051 As tb1_J0051"
        SQLSTRING &= ", tb1.J0052 As tb1_J0052"
        SQLSTRING &= ", tb1.J0053 As tb1_J0053"
        SQLSTRING &= ", tb1.J0057 As tb1_J0057"
        SQLSTRING &= ", tb1.J0061 As tb1_J0061"
        SQLSTRING &= ", tb1.J0062 As tb1_J0062"
        SQLSTRING &= ", tb1.J0071 As tb1_J0071"
        SQLSTRING &= ", tb1.J0072 As tb1_J0072"
        SQLSTRING &= ", tb1.J0081 As tb1_J0081"
        SQLSTRING &= ", tb1.J0082 As tb1_J0082"
        SQLSTRING &= ", tb1.J0083 As tb1_J0083"
        SQLSTRING &= ", tb1.J0085 As tb1_J0085"
        SQLSTRING &= ", tb1.J0086 As tb1_J0086"
        SQLSTRING &= ", tb1.J0088 As tb1_J0088"
        SQLSTRING &= ", tb1.J0089 As tb1_J0089"
        SQLSTRING &= ", tb1.J0091 As tb1_J0091"
        SQLSTRING &= ", tb1.J0092 As tb1_J0092"
        SQLSTRING &= ", tb1.J0101 As tb1_J0101"
        SQLSTRING &= ", tb1.J0102 As tb1_J0102"
        SQLSTRING &= ", tb1.J0103 As tb1_J0103"
        SQLSTRING &= ", tb1.J0105 As tb1_J0105"
        SQLSTRING &= ", tb1.J0106 As tb1_J0106"
        SQLSTRING &= ", tb1.J0108 As tb1_J0108"
        SQLSTRING &= ", tb1.J0109 As tb1_J0109"
        SQLSTRING &= ", tb1.J0111 As tb1_J0111"
        SQLSTRING &= ", tb1.J0112 As tb1_J0112"
        SQLSTRING &= ", tb1.J0121 As tb1_J0121"
        SQLSTRING &= ", tb1.J0122 As tb1_J0122"
        SQLSTRING &= ", tb1.J0131 As tb1_J0131"
        SQLSTRING &= ", tb1.J0132 As tb1_J0132"
        SQLSTRING &= ", tb1.J0133 As tb1_J0133"
        SQLSTRING &= ", tb1.J0137 As tb1_J0137"
        SQLSTRING &= ", tb1.J0141 As tb1_J0141"
        SQLSTRING &= ", tb1.J0142 As tb1_J0142"
        SQLSTRING &= ", tb1.J0143 As tb1_J0143"
        SQLSTRING &= ", tb1.J0147 As tb1_J0147"
        SQLSTRING &= ", tb1.J0151 As tb1_J0151"
        SQLSTRING &= ", tb1.J0152 As tb1_J0152"
        SQLSTRING &= ", tb1.J0161 As tb1_J0161"
        SQLSTRING &= ", tb1.J0162 As tb1_J0162"
        SQLSTRING &= ", tb1.J0163 As tb1_J0163"
        SQLSTRING &= ", tb1.J0167 As tb1_J0167"
        SQLSTRING &= ", tb1.J0171 As tb1_J0171"
        SQLSTRING &= ", tb1.J0172 As tb1_J0172"
        SQLSTRING &= ", tb1.J0173 As tb1_J0173"
        SQLSTRING &= ", tb1.J0177 As tb1_J0177"
        SQLSTRING &= ", tb1.J0181 As tb1_J0181"
        SQLSTRING &= ", tb1.J0182 As tb1_J0182"
        SQLSTRING &= ", tb1.J0191 As tb1_J0191"
        SQLSTRING &= ", tb1.J0192 As tb1_J0192"

        ' Each tb2 column lands in one Txt slot by name below: tb2_J0151 goes to Txt(0), tb2_J1501
        ' to Txt(1), and so on up to tb2_J4509 in Txt(30). Each Txt slot n then becomes
        ' Ritsu(n+10). Adding or removing a column here therefore means shifting both mappings and
        ' every check that reads the affected Ritsu variables.
        SQLSTRING &= ", tb2.J0151 As tb2_J0151"
        SQLSTRING &= ", tb2.J1501 As tb2_J1501"
        SQLSTRING &= ", tb2.J1502 As tb2_J1502"
        SQLSTRING &= ", tb2.J1503 As tb2_J1503"
        SQLSTRING &= ", tb2.J1504 As tb2_J1504"
        SQLSTRING &= ", tb2.J1505 As tb2_J1505"
        SQLSTRING &= ", tb2.J1506 As tb2_J1506"
        SQLSTRING &= ", tb2.J1508 As tb2_J1508"
        SQLSTRING &= ", tb2.J1509 As tb2_J1509"
        SQLSTRING &= ", tb2.J2501 As tb2_J2501"
        SQLSTRING &= ", tb2.J2502 As tb2_J2502"
        SQLSTRING &= ", tb2.J2503 As tb2_J2503"
        SQLSTRING &= ", tb2.J2504 As tb2_J2504"
        SQLSTRING &= ", tb2.J2505 As tb2_J2505"
        SQLSTRING &= ", tb2.J2506 As tb2_J2506"
        SQLSTRING &= ", tb2.J2508 As tb2_J2508"
        SQLSTRING &= ", tb2.J2509 As tb2_J2509"
        SQLSTRING &= ", tb2.J3501 As tb2_J3501"
        SQLSTRING &= ", tb2.J3502 As tb2_J3502"
        SQLSTRING &= ", tb2.J3503 As tb2_J3503"
        SQLSTRING &= ", tb2.J3504 As tb2_J3504"
        SQLSTRING &= ", tb2.J3505 As tb2_J3505"
        SQLSTRING &= ", tb2.J3508 As tb2_J3508"
        SQLSTRING &= ", tb2.J3509 As tb2_J3509"
        SQLSTRING &= ", tb2.J4501 As tb2_J4501"
        SQLSTRING &= ", tb2.J4502 As tb2_J4502"
        SQLSTRING &= ", tb2.J4503 As tb2_J4503"
        SQLSTRING &= ", tb2.J4504 As tb2_J4504"
        SQLSTRING &= ", tb2.J4505 As tb2_J4505"
        SQLSTRING &= ", tb2.J4508 As tb2_J4508"
        SQLSTRING &= ", tb2.J4509 As tb2_J4509"

        ' The database computes these tb3 values before they reach the reader: J0493W = J0493 −
        ' J0503, J0503W = J0503 + J0513, J0543W = J0543 + J0563, and J0759 is passed through
        ' unchanged. For example, J0493 = 500 and J0503 = 120 give 380. In standard SQL a NULL
        ' operand makes the whole expression NULL, so the matching Txt slot then keeps its "0"
        ' default.
        SQLSTRING &= ", tb3.J0493-tb3.J0503 As tb3_J0493W"
        SQLSTRING &= ", tb3.J0503+tb3.J0513 As tb3_J0503W"
        SQLSTRING &= ", tb3.J0543+tb3.J0563 As tb3_J0543W"
        SQLSTRING &= ", tb3.J0759 As tb3_J0759"

        ' The LEFT JOINs keep every selected tb1 row even when no tb2 or tb3 row shares its NENDO,
        ' TCD and HCD. Such rows come back with NULL tb2/tb3 columns, so their comparison values
        ' read as 0. If more than one joined row matches, the tb1 row is returned once per match
        ' and each copy adds its own HJERRW column.
        SQLSTRING &= " FROM JISY0914 As tb1 "
        SQLSTRING &= " LEFT JOIN JISY09F42 As tb2"
        SQLSTRING &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        SQLSTRING &= " LEFT JOIN JISKT224 As tb3"
        SQLSTRING &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"

        ' gﾈﾝﾄﾞ is embedded as a quoted literal with any single quote doubled, while the TCD, HCD
        ' and g選択 values go in unquoted. AND binds tighter than OR, so the inner group reads (HCD
        ' = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND g選択=0) OR (SEL = 1 AND g選択=1). The literal g選択 makes one branch
        ' constant-true and the other constant-false. For example, g選択 = 0 with 350 yields just
        ' HCD 350. The inclusive range 300 to 887 applies to both branches, so HCD 299 or 888 is
        ' never returned. The scalar subquery needs at most one 保険者マスタ row per TCD and HCD.
        SQLSTRING &= " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 "

        J0804CHK = False

        Try

            ' The query runs through dbj.ExecuteSql2, and the returned open reader is walked by
            ' the loop below. If anything after this point throws, the Finally block disposes the
            ' reader.
            dbReader = dbj.ExecuteSql2(SQLSTRING)

            ' When nothing matches, OUTCNT and HJERRW are left unchanged and the method still
            ' completes and returns True.
            If dbReader.HasRows Then

                While dbReader.Read

                    Dim _NENDO As Date = dbReader("tb1_NENDO")
                    ' Txt holds 35 strings (indexes 0 to 34). All are preset to "0" so that a NULL
                    ' coming from an unmatched LEFT JOIN row converts to zero in the Val calls
                    ' below instead of being skipped.
                    Dim Txt As String() = New String(34) {}
                    Dim Ritsu1, Ritsu2, Ritsu3, Ritsu4, Ritsu5, Ritsu6, Ritsu7, Ritsu8, Ritsu9, Ritsu10 As Decimal
                    Dim Ritsu11, Ritsu12, Ritsu13, Ritsu14, Ritsu15, Ritsu16, Ritsu17, Ritsu18, Ritsu19, Ritsu20 As Decimal
                    Dim Ritsu21, Ritsu22, Ritsu23, Ritsu24, Ritsu25, Ritsu26, Ritsu27, Ritsu28, Ritsu29, Ritsu30 As Decimal
                    Dim Ritsu31, Ritsu32, Ritsu33, Ritsu34, Ritsu35 As Decimal

                    For i As Integer = 0 To 34
                        Txt(i) = "0"
                    Next

                    If dbReader.HasRows Then
                        If Not IsDBNull(dbReader("tb2_J0151")) Then Txt(0) = dbReader("tb2_J0151")
                        If Not IsDBNull(dbReader("tb2_J1501")) Then Txt(1) = dbReader("tb2_J1501")
                        If Not IsDBNull(dbReader("tb2_J1502")) Then Txt(2) = dbReader("tb2_J1502")
                        If Not IsDBNull(dbReader("tb2_J1503")) Then Txt(3) = dbReader("tb2_J1503")
                        If Not IsDBNull(dbReader("tb2_J1504")) Then Txt(4) = dbReader("tb2_J1504")
                        If Not IsDBNull(dbReader("tb2_J1505")) Then Txt(5) = dbReader("tb2_J1505")
                        If Not IsDBNull(dbReader("tb2_J1506")) Then Txt(6) = dbReader("tb2_J1506")
                        If Not IsDBNull(dbReader("tb2_J1508")) Then Txt(7) = dbReader("tb2_J1508")
                        If Not IsDBNull(dbReader("tb2_J1509")) Then Txt(8) = dbReader("tb2_J1509")
                        If Not IsDBNull(dbReader("tb2_J2501")) Then Txt(9) = dbReader("tb2_J2501")
                        If Not IsDBNull(dbReader("tb2_J2502")) Then Txt(10) = dbReader("tb2_J2502")
                        If Not IsDBNull(dbReader("tb2_J2503")) Then Txt(11) = dbReader("tb2_J2503")
                        If Not IsDBNull(dbReader("tb2_J2504")) Then Txt(12) = dbReader("tb2_J2504")
                        If Not IsDBNull(dbReader("tb2_J2505")) Then Txt(13) = dbReader("tb2_J2505")
                        If Not IsDBNull(dbReader("tb2_J2506")) Then Txt(14) = dbReader("tb2_J2506")
                        If Not IsDBNull(dbReader("tb2_J2508")) Then Txt(15) = dbReader("tb2_J2508")
                        If Not IsDBNull(dbReader("tb2_J2509")) Then Txt(16) = dbReader("tb2_J2509")
                        If Not IsDBNull(dbReader("tb2_J3501")) Then Txt(17) = dbReader("tb2_J3501")
                        If Not IsDBNull(dbReader("tb2_J3502")) Then Txt(18) = dbReader("tb2_J3502")
                        If Not IsDBNull(dbReader("tb2_J3503")) Then Txt(19) = dbReader("tb2_J3503")
                        If Not IsDBNull(dbReader("tb2_J3504")) Then Txt(20) = dbReader("tb2_J3504")
                        If Not IsDBNull(dbReader("tb2_J3505")) Then Txt(21) = dbReader("tb2_J3505")
                        If Not IsDBNull(dbReader("tb2_J3508")) Then Txt(22) = dbReader("tb2_J3508")
                        If Not IsDBNull(dbReader("tb2_J3509")) Then Txt(23) = dbReader("tb2_J3509")
                        If Not IsDBNull(dbReader("tb2_J4501")) Then Txt(24) = dbReader("tb2_J4501")
                        If Not IsDBNull(dbReader("tb2_J4502")) Then Txt(25) = dbReader("tb2_J4502")
                        If Not IsDBNull(dbReader("tb2_J4503")) Then Txt(26) = dbReader("tb2_J4503")
                        If Not IsDBNull(dbReader("tb2_J4504")) Then Txt(27) = dbReader("tb2_J4504")
                        If Not IsDBNull(dbReader("tb2_J4505")) Then Txt(28) = dbReader("tb2_J4505")
                        If Not IsDBNull(dbReader("tb2_J4508")) Then Txt(29) = dbReader("tb2_J4508")
                        If Not IsDBNull(dbReader("tb2_J4509")) Then Txt(30) = dbReader("tb2_J4509")

                        ' The tb3 values are stored in a different order from the SELECT list:
                        ' J0493W, J0759, J0503W, J0543W. Through the slot+10 rule they become
                        ' Ritsu41 to Ritsu44, which the sum checks EJ84059 to EJ84062 compare
                        ' against.
                        If Not IsDBNull(dbReader("tb3_J0493W")) Then Txt(31) = dbReader("tb3_J0493W")
                        If Not IsDBNull(dbReader("tb3_J0759")) Then Txt(32) = dbReader("tb3_J0759")
                        If Not IsDBNull(dbReader("tb3_J0503W")) Then Txt(33) = dbReader("tb3_J0503W")
                        If Not IsDBNull(dbReader("tb3_J0543W")) Then Txt(34) = dbReader("tb3_J0543W")

                    End If

                    ' Each ratio is a numerator column divided by its denominator and rounded to
                    ' two decimals with midpoint mode 0 (to even). A zero denominator yields 0
                    ' instead of a division. For example, J0012 = 850 and J0011 = 1000 give Ritsu1
                    ' = 0.85. Ritsu1 to Ritsu5 come from the 01x to 05x pairs, and they feed the
                    ' range checks EJ84063 onward.
                    Ritsu1 = If(dbReader("tb1_J0011") <> 0, Round(dbReader("tb1_J0012") / dbReader("tb1_J0011"), 2, 0), 0)
                    Ritsu2 = If(dbReader("tb1_J0021") <> 0, Round(dbReader("tb1_J0022") / dbReader("tb1_J0021"), 2, 0), 0)
                    Ritsu3 = If(dbReader("tb1_J0031") <> 0, Round(dbReader("tb1_J0032") / dbReader("tb1_J0031"), 2, 0), 0)
                    Ritsu4 = If(dbReader("tb1_J0041") <> 0, Round(dbReader("tb1_J0042") / dbReader("tb1_J0041"), 2, 0), 0)
                    Ritsu5 = If(dbReader("tb1_J0051") <> 0, Round(dbReader("tb1_J0052") / dbReader("tb1_J0051"), 2, 0), 0)

                    ' Ritsu6 and Ritsu7 use the 13x and 14x pairs, and Ritsu8 and Ritsu9 the 16x
                    ' and 17x pairs. The 15x pair gets no ratio; J0151 and J0152 appear only in
                    ' the totals at EJ84049 and EJ84050.
                    Ritsu6 = If(dbReader("tb1_J0131") <> 0, Round(dbReader("tb1_J0132") / dbReader("tb1_J0131"), 2, 0), 0)
                    Ritsu7 = If(dbReader("tb1_J0141") <> 0, Round(dbReader("tb1_J0142") / dbReader("tb1_J0141"), 2, 0), 0)

                    Ritsu8 = If(dbReader("tb1_J0161") <> 0, Round(dbReader("tb1_J0162") / dbReader("tb1_J0161"), 2, 0), 0)
                    Ritsu9 = If(dbReader("tb1_J0171") <> 0, Round(dbReader("tb1_J0172") / dbReader("tb1_J0171"), 2, 0), 0)

                    ' Val parses the leading numeric text of each slot and the result is stored as
                    ' Decimal, so an untouched "0" slot gives 0. Ritsu10 to Ritsu44 map one to one
                    ' onto Txt(0) to Txt(34).
                    Ritsu10 = Val(Txt(0))
                    Ritsu11 = Val(Txt(1))
                    Ritsu12 = Val(Txt(2))
                    Ritsu13 = Val(Txt(3))
                    Ritsu14 = Val(Txt(4))
                    Ritsu15 = Val(Txt(5))
                    Ritsu16 = Val(Txt(6))
                    Ritsu17 = Val(Txt(7))
                    Ritsu18 = Val(Txt(8))
                    Ritsu19 = Val(Txt(9))
                    Ritsu20 = Val(Txt(10))
                    Ritsu21 = Val(Txt(11))
                    Ritsu22 = Val(Txt(12))
                    Ritsu23 = Val(Txt(13))
                    Ritsu24 = Val(Txt(14))
                    Ritsu25 = Val(Txt(15))
                    Ritsu26 = Val(Txt(16))
                    Ritsu27 = Val(Txt(17))
                    Ritsu28 = Val(Txt(18))
                    Ritsu29 = Val(Txt(19))
                    Ritsu30 = Val(Txt(20))
                    Ritsu31 = Val(Txt(21))
                    Ritsu32 = Val(Txt(22))
                    Ritsu33 = Val(Txt(23))
                    Ritsu34 = Val(Txt(24))
                    Ritsu35 = Val(Txt(25))

                    ' Ritsu36 to Ritsu44 are declared inline here but follow the same rule:
                    ' Txt(26) becomes Ritsu36, and so on up to Txt(34) becoming Ritsu44.
                    Dim Ritsu36 As Decimal = Val(Txt(26))
                    Dim Ritsu37 As Decimal = Val(Txt(27))
                    Dim Ritsu38 As Decimal = Val(Txt(28))
                    Dim Ritsu39 As Decimal = Val(Txt(29))
                    Dim Ritsu40 As Decimal = Val(Txt(30))
                    Dim Ritsu41 As Decimal = Val(Txt(31))
                    Dim Ritsu42 As Decimal = Val(Txt(32))
                    Dim Ritsu43 As Decimal = Val(Txt(33))
                    Dim Ritsu44 As Decimal = Val(Txt(34))

                    '被保険者数　年度平均
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, which is why each record
                    ' is a column indexed by OUTCNT and its 401 slots (0 to 400) sit in the first
                    ' dimension. OUTCNT is raised before the resize, so the new column's index
                    ' equals the new count. For example, OUTCNT = 5 before this row puts the
                    ' record in column 6.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Slots 0 to 3 carry the record keys. TUKI is the only key checked for NULL,
                    ' and it becomes an empty string when NULL.
                    HJERRW(0, OUTCNT) = dbReader("tb1_NENDO")
                    If Not IsDBNull(dbReader("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = dbReader("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dbReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = dbReader("tb1_HCD")

                    ' Slot 4 (663) and slot 5 (the form label) hold the same constants for every
                    ' record this method writes.
                    HJERRW(4, OUTCNT) = 663

                    HJERRW(5, OUTCNT) = "様式第８－４"

                    ' This is the first check. The code goes at k = 6, the tb1 value at 86, the
                    ' comparison value at 166 and the verdict at 246. It compares tb1.J0001 with
                    ' Ritsu10 (tb2.J0151), shows both with eight decimals, and marks ○ on exact
                    ' equality and × otherwise.
                    HJERRW(6, OUTCNT) = "EJ84001"

                    HJERRW(86, OUTCNT) = Val(dbReader("tb1_J0001") + 0).ToString("#,0.00000000") '被保険者数　年度平均
                    HJERRW(166, OUTCNT) = Val(Ritsu10).ToString("#,0.00000000") '被保険者数　年度平均
                    HJERRW(246, OUTCNT) = If((dbReader("tb1_J0001") + 0) = Ritsu10, "○", "×") '被保険者数　年度平均　一致チェック

                    ' EJ84002 to EJ84019 repeat the pattern of the first check with "#,0"
                    ' formatting, which shows 1234567 as "1,234,567". EJ84002 to EJ84010 compare
                    ' against tb2 J1501 to J1509 (Ritsu11 to Ritsu18), and EJ84011 to EJ84019
                    ' against J2501 to J2509 (Ritsu19 to Ritsu26). Equality is tested on the raw
                    ' values, not the formatted text, so 1000.4 against 1000 shows "1,000" twice
                    ' yet gets ×.
                    HJERRW(7, OUTCNT) = "EJ84002"
                    HJERRW(87, OUTCNT) = Val(dbReader("tb1_J0021") + 0).ToString("#,0") '束数　計
                    HJERRW(167, OUTCNT) = Val(Ritsu11).ToString("#,0") '束数　計
                    HJERRW(247, OUTCNT) = If((dbReader("tb1_J0021") + 0) = Ritsu11, "○", "×") '束数　計　一致チェック

                    HJERRW(8, OUTCNT) = "EJ84003"
                    HJERRW(88, OUTCNT) = Val(dbReader("tb1_J0022") + 0).ToString("#,0") '調定・決定金額　被用者保険における一般被保険者に係るもの
                    HJERRW(168, OUTCNT) = Val(Ritsu12).ToString("#,0") '調定・決定金額　被用者保険における一般被保険者に係るもの
                    HJERRW(248, OUTCNT) = If((dbReader("tb1_J0022") + 0) = Ritsu12, "○", "×") '調定・決定金額　被用者保険における一般被保険者に係るもの　一致チェック

                    HJERRW(9, OUTCNT) = "EJ84004"
                    HJERRW(89, OUTCNT) = Val(dbReader("tb1_J0023") + 0).ToString("#,0") '調定・決定金額　被用者保険における退職被保険者等に係るもの
                    HJERRW(169, OUTCNT) = Val(Ritsu13).ToString("#,0") '調定・決定金額　被用者保険における退職被保険者等に係るもの
                    HJERRW(249, OUTCNT) = If((dbReader("tb1_J0023") + 0) = Ritsu13, "○", "×") '調定・決定金額　被用者保険における退職被保険者等に係るもの　一致チェック

                    ' Slot 10 and its offsets 90, 170 and 250 are written as empty strings, so no
                    ' EJ84005 code appears. Ritsu14 carries straight on to EJ84006, so no tb2
                    ' value is skipped.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""

                    HJERRW(11, OUTCNT) = "EJ84006"
                    HJERRW(91, OUTCNT) = Val(dbReader("tb1_J0025") + 0).ToString("#,0") '軽減調定・決定額　計　滞納繰越分
                    HJERRW(171, OUTCNT) = Val(Ritsu14).ToString("#,0") '軽減調定・決定額　計　滞納繰越分
                    HJERRW(251, OUTCNT) = If((dbReader("tb1_J0025") + 0) = Ritsu14, "○", "×") '軽減調定・決定額　計　滞納繰越分　一致チェック

                    HJERRW(12, OUTCNT) = "EJ84007"
                    HJERRW(92, OUTCNT) = Val(dbReader("tb1_J0026") + 0).ToString("#,0") '軽減調定・決定額　保険税(料)　滞納繰越分
                    HJERRW(172, OUTCNT) = Val(Ritsu15).ToString("#,0") '軽減調定・決定額　保険税(料)　滞納繰越分
                    HJERRW(252, OUTCNT) = If((dbReader("tb1_J0026") + 0) = Ritsu15, "○", "×") '軽減調定・決定額　保険税(料)　滞納繰越分　一致チェック

                    HJERRW(13, OUTCNT) = "EJ84008"
                    HJERRW(93, OUTCNT) = Val(dbReader("tb1_J0027") + 0).ToString("#,0") '軽減調定・決定額　延滞金　滞納繰越分
                    HJERRW(173, OUTCNT) = Val(Ritsu16).ToString("#,0") '軽減調定・決定額　延滞金　滞納繰越分
                    HJERRW(253, OUTCNT) = If((dbReader("tb1_J0027") + 0) = Ritsu16, "○", "×") '軽減調定・決定額　延滞金　滞納繰越分　一致チェック

                    HJERRW(14, OUTCNT) = "EJ84009"
                    HJERRW(94, OUTCNT) = Val(dbReader("tb1_J0028") + 0).ToString("#,0") '軽減調定・決定額　被扶養者　滞納繰越分
                    HJERRW(174, OUTCNT) = Val(Ritsu17).ToString("#,0") '軽減調定・決定額　被扶養者　滞納繰越分
                    HJERRW(254, OUTCNT) = If((dbReader("tb1_J0028") + 0) = Ritsu17, "○", "×") '軽減調定・決定額　被扶養者　滞納繰越分　一致チェック

                    HJERRW(15, OUTCNT) = "EJ84010"
                    HJERRW(95, OUTCNT) = Val(dbReader("tb1_J0029") + 0).ToString("#,0") '軽減調定・決定額　介護納付金分　滞納繰越分
                    HJERRW(175, OUTCNT) = Val(Ritsu18).ToString("#,0") '軽減調定・決定額　介護納付金分　滞納繰越分
                    HJERRW(255, OUTCNT) = If((dbReader("tb1_J0029") + 0) = Ritsu18, "○", "×") '軽減調定・決定額　介護納付金分　滞納繰越分　一致チェック

                    HJERRW(16, OUTCNT) = "EJ84011"
                    HJERRW(96, OUTCNT) = Val(dbReader("tb1_J0041") + 0).ToString("#,0") '軽減収入済額　計　滞納繰越分
                    HJERRW(176, OUTCNT) = Val(Ritsu19).ToString("#,0") '軽減収入済額　計　滞納繰越分
                    HJERRW(256, OUTCNT) = If((dbReader("tb1_J0041") + 0) = Ritsu19, "○", "×") '軽減収入済額　計　滞納繰越分　一致チェック

                    HJERRW(17, OUTCNT) = "EJ84012"
                    HJERRW(97, OUTCNT) = Val(dbReader("tb1_J0042") + 0).ToString("#,0") '軽減収入済額　保険税(料)　滞納繰越分
                    HJERRW(177, OUTCNT) = Val(Ritsu20).ToString("#,0") '軽減収入済額　保険税(料)　滞納繰越分
                    HJERRW(257, OUTCNT) = If((dbReader("tb1_J0042") + 0) = Ritsu20, "○", "×") '軽減収入済額　保険税(料)　滞納繰越分　一致チェック

                    HJERRW(18, OUTCNT) = "EJ84013"
                    HJERRW(98, OUTCNT) = Val(dbReader("tb1_J0043") + 0).ToString("#,0") '軽減収入済額　延滞金　滞納繰越分
                    HJERRW(178, OUTCNT) = Val(Ritsu21).ToString("#,0") '軽減収入済額　延滞金　滞納繰越分
                    HJERRW(258, OUTCNT) = If((dbReader("tb1_J0043") + 0) = Ritsu21, "○", "×") '軽減収入済額　延滞金　滞納繰越分　一致チェック

                    ' Slot 19 is blanked the same way as slot 10, so the codes jump from EJ84013
                    ' to EJ84015 while Ritsu22 moves on to EJ84015.
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""

                    HJERRW(20, OUTCNT) = "EJ84015"
                    HJERRW(100, OUTCNT) = Val(dbReader("tb1_J0045") + 0).ToString("#,0") '軽減収入済額　被扶養者　滞納繰越分
                    HJERRW(180, OUTCNT) = Val(Ritsu22).ToString("#,0") '軽減収入済額　被扶養者　滞納繰越分
                    HJERRW(260, OUTCNT) = If((dbReader("tb1_J0045") + 0) = Ritsu22, "○", "×") '軽減収入済額　被扶養者　滞納繰越分　一致チェック

                    HJERRW(21, OUTCNT) = "EJ84016"
                    HJERRW(101, OUTCNT) = Val(dbReader("tb1_J0046") + 0).ToString("#,0") '軽減収入済額　介護納付金分　滞納繰越分
                    HJERRW(181, OUTCNT) = Val(Ritsu23).ToString("#,0") '軽減収入済額　介護納付金分　滞納繰越分
                    HJERRW(261, OUTCNT) = If((dbReader("tb1_J0046") + 0) = Ritsu23, "○", "×") '軽減収入済額　介護納付金分　滞納繰越分　一致チェック

                    HJERRW(22, OUTCNT) = "EJ84017"
                    HJERRW(102, OUTCNT) = Val(dbReader("tb1_J0047") + 0).ToString("#,0") '軽減未収額　計　滞納繰越分
                    HJERRW(182, OUTCNT) = Val(Ritsu24).ToString("#,0") '軽減未収額　計　滞納繰越分
                    HJERRW(262, OUTCNT) = If((dbReader("tb1_J0047") + 0) = Ritsu24, "○", "×") '軽減未収額　計　滞納繰越分　一致チェック

                    HJERRW(23, OUTCNT) = "EJ84018"
                    HJERRW(103, OUTCNT) = Val(dbReader("tb1_J0048") + 0).ToString("#,0") '軽減未収額　保険税(料)　滞納繰越分
                    HJERRW(183, OUTCNT) = Val(Ritsu25).ToString("#,0") '軽減未収額　保険税(料)　滞納繰越分
                    HJERRW(263, OUTCNT) = If((dbReader("tb1_J0048") + 0) = Ritsu25, "○", "×") '軽減未収額　保険税(料)　滞納繰越分　一致チェック

                    HJERRW(24, OUTCNT) = "EJ84019"
                    HJERRW(104, OUTCNT) = Val(dbReader("tb1_J0049") + 0).ToString("#,0") '軽減未収額　延滞金　滞納繰越分
                    HJERRW(184, OUTCNT) = Val(Ritsu26).ToString("#,0") '軽減未収額　延滞金　滞納繰越分
                    HJERRW(264, OUTCNT) = If((dbReader("tb1_J0049") + 0) = Ritsu26, "○", "×") '軽減未収額　延滞金　滞納繰越分　一致チェック

                    ' EJ84020 to EJ84024 are sign checks. The comparison slot always shows "0",
                    ' and the verdict is ○ when the tb1 value is zero or more and △ when it is
                    ' negative. For example, J0013 = −500 gives "-500", "0" and △. △ rather than ×
                    ' marks these as magnitude checks, not equality checks.
                    HJERRW(25, OUTCNT) = "EJ84020"
                    HJERRW(105, OUTCNT) = Val(dbReader("tb1_J0013") + 0).ToString("#,0") '一般調定額　計
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If((dbReader("tb1_J0013") + 0) >= 0, "○", "△") '一般調定額　計　大小チェック

                    HJERRW(26, OUTCNT) = "EJ84021"
                    HJERRW(106, OUTCNT) = Val(dbReader("tb1_J0023") + 0).ToString("#,0") '一般調定額　保険税(料)　計
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If((dbReader("tb1_J0023") + 0) >= 0, "○", "△") '一般調定額　保険税(料)　計　大小チェック

                    HJERRW(27, OUTCNT) = "EJ84022"
                    HJERRW(107, OUTCNT) = Val(dbReader("tb1_J0033") + 0).ToString("#,0") '一般調定額　延滞金　計
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If((dbReader("tb1_J0033") + 0) >= 0, "○", "△") '一般調定額　延滞金　計　大小チェック

                    HJERRW(28, OUTCNT) = "EJ84023"
                    HJERRW(108, OUTCNT) = Val(dbReader("tb1_J0043") + 0).ToString("#,0") '一般調定額　被扶養者　計
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If((dbReader("tb1_J0043") + 0) >= 0, "○", "△") '一般調定額　被扶養者　計　大小チェック

                    HJERRW(29, OUTCNT) = "EJ84024"
                    HJERRW(109, OUTCNT) = Val(dbReader("tb1_J0053") + 0).ToString("#,0") '一般調定額　介護納付金分　計
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If((dbReader("tb1_J0053") + 0) >= 0, "○", "△") '一般調定額　介護納付金分　計　大小チェック

                    ' EJ84025 to EJ84029 show a total beside one of its parts and pass when the
                    ' total is at least the part. For example, J0011 = 300 with J0017 = 300 gives
                    ' ○, since equality is allowed, while J0017 = 301 gives △.
                    HJERRW(30, OUTCNT) = "EJ84025"
                    HJERRW(110, OUTCNT) = Val(dbReader("tb1_J0011") + 0).ToString("#,0") '一般収入済額　計
                    HJERRW(190, OUTCNT) = Val(dbReader("tb1_J0017") + 0).ToString("#,0") '一般収入済額　滞納繰越分　計
                    HJERRW(270, OUTCNT) = If((dbReader("tb1_J0011") + 0) >= (dbReader("tb1_J0017") + 0), "○", "△") '一般収入済額　計　大小チェック

                    HJERRW(31, OUTCNT) = "EJ84026"
                    HJERRW(111, OUTCNT) = Val(dbReader("tb1_J0021") + 0).ToString("#,0") '一般収入済額　被扶養者　計
                    HJERRW(191, OUTCNT) = Val(dbReader("tb1_J0027") + 0).ToString("#,0") '一般収入済額　被扶養者　滞納繰越分
                    HJERRW(271, OUTCNT) = If((dbReader("tb1_J0021") + 0) >= (dbReader("tb1_J0027") + 0), "○", "△") '一般収入済額　被扶養者　計　大小チェック

                    HJERRW(32, OUTCNT) = "EJ84027"
                    HJERRW(112, OUTCNT) = Val(dbReader("tb1_J0031") + 0).ToString("#,0") '一般収入済額　介護納付金分　計
                    HJERRW(192, OUTCNT) = Val(dbReader("tb1_J0037") + 0).ToString("#,0") '一般収入済額　介護納付金分　滞納繰越分
                    HJERRW(272, OUTCNT) = If((dbReader("tb1_J0031") + 0) >= (dbReader("tb1_J0037") + 0), "○", "△") '一般収入済額　介護納付金分　計　大小チェック

                    HJERRW(33, OUTCNT) = "EJ84028"
                    HJERRW(113, OUTCNT) = Val(dbReader("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(dbReader("tb1_J0047") + 0).ToString("#,0") '一般未収額　計　滞納繰越分
                    HJERRW(273, OUTCNT) = If((dbReader("tb1_J0041") + 0) >= (dbReader("tb1_J0047") + 0), "○", "△")

                    HJERRW(34, OUTCNT) = "EJ84029"
                    HJERRW(114, OUTCNT) = Val(dbReader("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(dbReader("tb1_J0057") + 0).ToString("#,0") '一般未収額　介護納付金分　滞納繰越分
                    HJERRW(274, OUTCNT) = If((dbReader("tb1_J0051") + 0) >= (dbReader("tb1_J0057") + 0), "○", "△")

                    ' EJ84030 to EJ84036 compare tb1 values with tb2 J3501 to J3509 (Ritsu27 to
                    ' Ritsu33). EJ84037 to EJ84043 compare with J4501 to J4509 (Ritsu34 to
                    ' Ritsu40). All use exact equality and mark a mismatch with ×.
                    HJERRW(35, OUTCNT) = "EJ84030"
                    HJERRW(115, OUTCNT) = Val(dbReader("tb1_J0081") + 0).ToString("#,0") '退職収入　計　調定額
                    HJERRW(195, OUTCNT) = Val(Ritsu27).ToString("#,0") '退職収入　計　調定額
                    HJERRW(275, OUTCNT) = If((dbReader("tb1_J0081") + 0) = Ritsu27, "○", "×") '退職収入　計　調定額　一致チェック

                    HJERRW(36, OUTCNT) = "EJ84031"
                    HJERRW(116, OUTCNT) = Val(dbReader("tb1_J0082") + 0).ToString("#,0") '退職収入　保険税(料)分　計　調定額
                    HJERRW(196, OUTCNT) = Val(Ritsu28).ToString("#,0") '退職収入　保険税(料)分　計　調定額
                    HJERRW(276, OUTCNT) = If((dbReader("tb1_J0082") + 0) = Ritsu28, "○", "×") '退職収入　保険税(料)分　計　調定額　一致チェック

                    HJERRW(37, OUTCNT) = "EJ84032"
                    HJERRW(117, OUTCNT) = Val(dbReader("tb1_J0083") + 0).ToString("#,0") '退職収入　延滞金　計　調定額
                    HJERRW(197, OUTCNT) = Val(Ritsu29).ToString("#,0") '退職収入　延滞金　計　調定額
                    HJERRW(277, OUTCNT) = If((dbReader("tb1_J0083") + 0) = Ritsu29, "○", "×") '退職収入　延滞金　計　調定額　一致チェック

                    HJERRW(38, OUTCNT) = "EJ84033"
                    HJERRW(118, OUTCNT) = Val(dbReader("tb1_J0085") + 0).ToString("#,0") '退職収入　被扶養者　計　調定額
                    HJERRW(198, OUTCNT) = Val(Ritsu30).ToString("#,0") '退職収入　被扶養者　計　調定額
                    HJERRW(278, OUTCNT) = If((dbReader("tb1_J0085") + 0) = Ritsu30, "○", "×") '退職収入　被扶養者　計　調定額　一致チェック

                    HJERRW(39, OUTCNT) = "EJ84034"
                    HJERRW(119, OUTCNT) = Val(dbReader("tb1_J0086") + 0).ToString("#,0") '退職収入　介護納付金分　計　調定額
                    HJERRW(199, OUTCNT) = Val(Ritsu31).ToString("#,0") '退職収入　介護納付金分　計　調定額
                    HJERRW(279, OUTCNT) = If((dbReader("tb1_J0086") + 0) = Ritsu31, "○", "×") '退職収入　介護納付金分　計　調定額

                    HJERRW(40, OUTCNT) = "EJ84035"
                    HJERRW(120, OUTCNT) = Val(dbReader("tb1_J0088") + 0).ToString("#,0") '退職収入　計　収入済額
                    HJERRW(200, OUTCNT) = Val(Ritsu32).ToString("#,0") '退職収入　計　収入済額
                    HJERRW(280, OUTCNT) = If((dbReader("tb1_J0088") + 0) = Ritsu32, "○", "×") '退職収入　計　収入済額　一致チェック

                    HJERRW(41, OUTCNT) = "EJ84036"
                    HJERRW(121, OUTCNT) = Val(dbReader("tb1_J0089") + 0).ToString("#,0") '退職収入　保険税(料)分　計　収入済額
                    HJERRW(201, OUTCNT) = Val(Ritsu33).ToString("#,0") '退職収入　保険税(料)分　計　収入済額
                    HJERRW(281, OUTCNT) = If((dbReader("tb1_J0089") + 0) = Ritsu33, "○", "×") '退職収入　保険税(料)分　計　収入済額　一致チェック

                    HJERRW(42, OUTCNT) = "EJ84037"
                    HJERRW(122, OUTCNT) = Val(dbReader("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(Ritsu34).ToString("#,0")
                    HJERRW(282, OUTCNT) = If((dbReader("tb1_J0101") + 0) = Ritsu34, "○", "×")

                    HJERRW(43, OUTCNT) = "EJ84038"
                    HJERRW(123, OUTCNT) = Val(dbReader("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(Ritsu35).ToString("#,0")
                    HJERRW(283, OUTCNT) = If((dbReader("tb1_J0102") + 0) = Ritsu35, "○", "×")

                    HJERRW(44, OUTCNT) = "EJ84039"
                    HJERRW(124, OUTCNT) = Val(dbReader("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(Ritsu36).ToString("#,0")
                    HJERRW(284, OUTCNT) = If((dbReader("tb1_J0103") + 0) = Ritsu36, "○", "×")

                    HJERRW(45, OUTCNT) = "EJ84040"
                    HJERRW(125, OUTCNT) = Val(dbReader("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(Ritsu37).ToString("#,0")
                    HJERRW(285, OUTCNT) = If((dbReader("tb1_J0105") + 0) = Ritsu37, "○", "×")

                    HJERRW(46, OUTCNT) = "EJ84041"
                    HJERRW(126, OUTCNT) = Val(dbReader("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(Ritsu38).ToString("#,0")
                    HJERRW(286, OUTCNT) = If((dbReader("tb1_J0106") + 0) = Ritsu38, "○", "×")

                    HJERRW(47, OUTCNT) = "EJ84042"
                    HJERRW(127, OUTCNT) = Val(dbReader("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(Ritsu39).ToString("#,0")
                    HJERRW(287, OUTCNT) = If((dbReader("tb1_J0108") + 0) = Ritsu39, "○", "×")

                    HJERRW(48, OUTCNT) = "EJ84043"
                    HJERRW(128, OUTCNT) = Val(dbReader("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(Ritsu40).ToString("#,0")
                    HJERRW(288, OUTCNT) = If((dbReader("tb1_J0109") + 0) = Ritsu40, "○", "×")

                    ' EJ84044 to EJ84048 write their code only when both values are nonzero, and
                    ' otherwise leave the code slot empty. Values and verdict are written either
                    ' way. And does not short-circuit, so both reads always run. The verdict needs
                    ' the first value to be strictly greater than the second, so J0071 = 500 with
                    ' J0072 = 500 gives △.
                    HJERRW(49, OUTCNT) = If((dbReader("tb1_J0071") + 0) <> 0 And (dbReader("tb1_J0072") + 0) <> 0, "EJ84044", "")
                    HJERRW(129, OUTCNT) = Val(dbReader("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(dbReader("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If((dbReader("tb1_J0071") + 0) > (dbReader("tb1_J0072") + 0), "○", "△")

                    HJERRW(50, OUTCNT) = If((dbReader("tb1_J0081") + 0) <> 0 And (dbReader("tb1_J0082") + 0) <> 0, "EJ84045", "")
                    HJERRW(130, OUTCNT) = Val(dbReader("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(dbReader("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If((dbReader("tb1_J0081") + 0) > (dbReader("tb1_J0082") + 0), "○", "△")

                    HJERRW(51, OUTCNT) = If((dbReader("tb1_J0091") + 0) <> 0 And (dbReader("tb1_J0092") + 0) <> 0, "EJ84046", "")
                    HJERRW(131, OUTCNT) = Val(dbReader("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(dbReader("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If((dbReader("tb1_J0091") + 0) > (dbReader("tb1_J0092") + 0), "○", "△")

                    HJERRW(52, OUTCNT) = If((dbReader("tb1_J0101") + 0) <> 0 And (dbReader("tb1_J0102") + 0) <> 0, "EJ84047", "")
                    HJERRW(132, OUTCNT) = Val(dbReader("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(dbReader("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If((dbReader("tb1_J0101") + 0) > (dbReader("tb1_J0102") + 0), "○", "△")

                    HJERRW(53, OUTCNT) = If((dbReader("tb1_J0111") + 0) <> 0 And (dbReader("tb1_J0112") + 0) <> 0, "EJ84048", "")
                    HJERRW(133, OUTCNT) = Val(dbReader("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(dbReader("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If((dbReader("tb1_J0111") + 0) > (dbReader("tb1_J0112") + 0), "○", "△")

                    ' The total column is checked against the sum of its four components, and that
                    ' sum is computed twice: once for display and once for the comparison. For
                    ' example, J0061 = 100, J0121 = 20, J0151 = 5 and J0181 = 0 sum to 125, so
                    ' J0191 = 125 gives ○. EJ84050 does the same for the xx2 columns.
                    HJERRW(54, OUTCNT) = "EJ84049"
                    HJERRW(134, OUTCNT) = Val(dbReader("tb1_J0191") + 0).ToString("#,0") '総額　計　収入済額
                    HJERRW(214, OUTCNT) = Val(dbReader("tb1_J0061") + dbReader("tb1_J0121") + dbReader("tb1_J0151") + dbReader("tb1_J0181") + 0).ToString("#,0") '総額　計　収入済額
                    HJERRW(294, OUTCNT) = If((dbReader("tb1_J0191") + 0) = (dbReader("tb1_J0061") + dbReader("tb1_J0121") + dbReader("tb1_J0151") + dbReader("tb1_J0181") + 0), "○", "×") '総額　計　収入済額　一致チェック

                    HJERRW(55, OUTCNT) = "EJ84050"
                    HJERRW(135, OUTCNT) = Val(dbReader("tb1_J0192") + 0).ToString("#,0") '総額　計　未収額
                    HJERRW(215, OUTCNT) = Val(dbReader("tb1_J0062") + dbReader("tb1_J0122") + dbReader("tb1_J0152") + dbReader("tb1_J0182") + 0).ToString("#,0") '総額　計　未収額
                    HJERRW(295, OUTCNT) = If((dbReader("tb1_J0192") + 0) = (dbReader("tb1_J0062") + dbReader("tb1_J0122") + dbReader("tb1_J0152") + dbReader("tb1_J0182") + 0), "○", "×") '総額　計　未収額　一致チェック

                    ' EJ84051 to EJ84054 are sign checks in the same form as EJ84020: the
                    ' comparison slot shows "0", zero or more gives ○, and a negative value gives
                    ' △.
                    HJERRW(56, OUTCNT) = "EJ84051"
                    HJERRW(136, OUTCNT) = Val(dbReader("tb1_J0133") + 0).ToString("#,0") '軽減割合７割　計　未収額
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0") '軽減割合７割　計　未収額
                    HJERRW(296, OUTCNT) = If((dbReader("tb1_J0133") + 0) >= 0, "○", "△") '軽減割合７割　計　未収額

                    HJERRW(57, OUTCNT) = "EJ84052"
                    HJERRW(137, OUTCNT) = Val(dbReader("tb1_J0143") + 0).ToString("#,0") '軽減割合５割　計　未収額
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0") '軽減割合５割　計　未収額
                    HJERRW(297, OUTCNT) = If((dbReader("tb1_J0143") + 0) >= 0, "○", "△") '軽減割合５割　計　未収額

                    HJERRW(58, OUTCNT) = "EJ84053"
                    HJERRW(138, OUTCNT) = Val(dbReader("tb1_J0163") + 0).ToString("#,0") '軽減割合２割　計　未収額
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0") '軽減割合２割　計　未収額
                    HJERRW(298, OUTCNT) = If((dbReader("tb1_J0163") + 0) >= 0, "○", "△") '軽減割合２割　計　未収額

                    HJERRW(59, OUTCNT) = "EJ84054"
                    HJERRW(139, OUTCNT) = Val(dbReader("tb1_J0173") + 0).ToString("#,0") '軽減割合２割特例　計　未収額
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0") '軽減割合２割特例　計　未収額
                    HJERRW(299, OUTCNT) = If((dbReader("tb1_J0173") + 0) >= 0, "○", "△") '軽減割合２割特例　計　未収額

                    ' EJ84055 to EJ84058 follow the EJ84025 pattern: each xx1 column must be at
                    ' least its xx7 column, with equality passing and a shortfall marked △.
                    HJERRW(60, OUTCNT) = "EJ84055"
                    HJERRW(140, OUTCNT) = Val(dbReader("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(dbReader("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If((dbReader("tb1_J0131") + 0) >= (dbReader("tb1_J0137") + 0), "○", "△")

                    HJERRW(61, OUTCNT) = "EJ84056"
                    HJERRW(141, OUTCNT) = Val(dbReader("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(dbReader("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If((dbReader("tb1_J0141") + 0) >= (dbReader("tb1_J0147") + 0), "○", "△")

                    HJERRW(62, OUTCNT) = "EJ84057"
                    HJERRW(142, OUTCNT) = Val(dbReader("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(dbReader("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If((dbReader("tb1_J0161") + 0) >= (dbReader("tb1_J0167") + 0), "○", "△")

                    HJERRW(63, OUTCNT) = "EJ84058"
                    HJERRW(143, OUTCNT) = Val(dbReader("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(dbReader("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If((dbReader("tb1_J0171") + 0) >= (dbReader("tb1_J0177") + 0), "○", "△")

                    ' EJ84059 sums seven tb1 numerators (J0012, J0022, J0032, J0042, J0052, J0162,
                    ' J0172) and requires exact equality with Ritsu41, which is tb3 J0493 − J0503.
                    ' J0132 and J0142 are left out here because EJ84062 sums them separately
                    ' against Ritsu44.
                    HJERRW(64, OUTCNT) = "EJ84059"
                    HJERRW(144, OUTCNT) = Val(
                        dbReader("tb1_J0012") +
                        dbReader("tb1_J0022") +
                        dbReader("tb1_J0032") +
                        dbReader("tb1_J0042") +
                        dbReader("tb1_J0052") +
                        dbReader("tb1_J0162") +
                        dbReader("tb1_J0172") +
                        0).ToString("#,0")
                    HJERRW(224, OUTCNT) = Val(Ritsu41 + 0).ToString("#,0")
                    HJERRW(304, OUTCNT) = If((
                        dbReader("tb1_J0012") +
                        dbReader("tb1_J0022") +
                        dbReader("tb1_J0032") +
                        dbReader("tb1_J0042") +
                        dbReader("tb1_J0052") +
                        dbReader("tb1_J0162") +
                        dbReader("tb1_J0172") +
                        0) = (Ritsu41 + 0), "○", "×")

                    ' EJ84060 sums the nine xx7 columns and passes when the sum is at least
                    ' Ritsu42 (tb3 J0759). A shortfall is marked ×, unlike the other
                    ' greater-or-equal checks, which use △.
                    HJERRW(65, OUTCNT) = "EJ84060"
                    HJERRW(145, OUTCNT) = Val(
                        dbReader("tb1_J0017") +
                        dbReader("tb1_J0027") +
                        dbReader("tb1_J0037") +
                        dbReader("tb1_J0047") +
                        dbReader("tb1_J0057") +
                        dbReader("tb1_J0137") +
                        dbReader("tb1_J0147") +
                        dbReader("tb1_J0167") +
                        dbReader("tb1_J0177") +
                        0).ToString("#,0") '滞納繰越分　計
                    HJERRW(225, OUTCNT) = Val(Ritsu42 + 0).ToString("#,0")
                    HJERRW(305, OUTCNT) = If((
                        dbReader("tb1_J0017") +
                        dbReader("tb1_J0027") +
                        dbReader("tb1_J0037") +
                        dbReader("tb1_J0047") +
                        dbReader("tb1_J0057") +
                        dbReader("tb1_J0137") +
                        dbReader("tb1_J0147") +
                        dbReader("tb1_J0167") +
                        dbReader("tb1_J0177") +
                        0) >= (Ritsu42 + 0), "○", "×")

                    ' Slots 66 to 68 and their offsets are not assigned by this method, so the
                    ' codes go from EJ84060 at slot 65 to EJ84061 at slot 69. EJ84061 sums the
                    ' J0072 to J0112 column group and requires exact equality with Ritsu43 (tb3
                    ' J0503 + J0513).
                    HJERRW(69, OUTCNT) = "EJ84061"
                    HJERRW(149, OUTCNT) = Val(
                        dbReader("tb1_J0072") +
                        dbReader("tb1_J0082") +
                        dbReader("tb1_J0092") +
                        dbReader("tb1_J0102") +
                        dbReader("tb1_J0112") +
                        0).ToString("#,0")
                    HJERRW(229, OUTCNT) = Val(Ritsu43 + 0).ToString("#,0")
                    HJERRW(309, OUTCNT) = If((
                        dbReader("tb1_J0072") +
                        dbReader("tb1_J0082") +
                        dbReader("tb1_J0092") +
                        dbReader("tb1_J0102") +
                        dbReader("tb1_J0112") +
                        0) = (Ritsu43 + 0), "○", "×")

                    ' EJ84062 adds J0132 and J0142 and requires exact equality with Ritsu44 (tb3
                    ' J0543 + J0563).
                    HJERRW(70, OUTCNT) = "EJ84062"
                    HJERRW(150, OUTCNT) = Val(dbReader("tb1_J0132") + dbReader("tb1_J0142") + 0).ToString("#,0")
                    HJERRW(230, OUTCNT) = Val(Ritsu44 + 0).ToString("#,0")
                    HJERRW(310, OUTCNT) = If((dbReader("tb1_J0132") + dbReader("tb1_J0142") + 0) = (Ritsu44 + 0), "○", "×")

                    ' EJ84063 to EJ84071 are range checks on Ritsu1 to Ritsu9. Each writes its
                    ' code only when the ratio's denominator is nonzero, shows the ratio as
                    ' "#,0.00", and passes when 0.7 ≤ ratio < 0.9. Because the ratio is already
                    ' rounded, a raw 0.6951 becomes 0.70 and passes, and a raw 0.8951 becomes 0.90
                    ' and fails. A zero denominator gives ratio 0 and △ but leaves the code slot
                    ' empty.
                    HJERRW(71, OUTCNT) = If(dbReader("tb1_J0011") <> 0, "EJ84063", "")
                    HJERRW(151, OUTCNT) = Val(Ritsu1 + 0).ToString("#,0.00")
                    HJERRW(231, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(311, OUTCNT) = If((Ritsu1 + 0) >= 0.7 And (Ritsu1 + 0) < 0.9, "○", "△")

                    HJERRW(72, OUTCNT) = If(dbReader("tb1_J0021") <> 0, "EJ84064", "")
                    HJERRW(152, OUTCNT) = Val(Ritsu2 + 0).ToString("#,0.00")
                    HJERRW(232, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(312, OUTCNT) = If((Ritsu2 + 0) >= 0.7 And (Ritsu2 + 0) < 0.9, "○", "△")

                    HJERRW(73, OUTCNT) = If(dbReader("tb1_J0031") <> 0, "EJ84065", "")
                    HJERRW(153, OUTCNT) = Val(Ritsu3 + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(313, OUTCNT) = If((Ritsu3 + 0) >= 0.7 And (Ritsu3 + 0) < 0.9, "○", "△")

                    HJERRW(74, OUTCNT) = If(dbReader("tb1_J0041") <> 0, "EJ84066", "")
                    HJERRW(154, OUTCNT) = Val(Ritsu4 + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(314, OUTCNT) = If((Ritsu4 + 0) >= 0.7 And (Ritsu4 + 0) < 0.9, "○", "△")

                    HJERRW(75, OUTCNT) = If(dbReader("tb1_J0051") <> 0, "EJ84067", "")
                    HJERRW(155, OUTCNT) = Val(Ritsu5 + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(315, OUTCNT) = If((Ritsu5 + 0) >= 0.7 And (Ritsu5 + 0) < 0.9, "○", "△")

                    HJERRW(76, OUTCNT) = If(dbReader("tb1_J0131") <> 0, "EJ84068", "")
                    HJERRW(156, OUTCNT) = Val(Ritsu6 + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(316, OUTCNT) = If((Ritsu6 + 0) >= 0.7 And (Ritsu6 + 0) < 0.9, "○", "△")

                    HJERRW(77, OUTCNT) = If(dbReader("tb1_J0141") <> 0, "EJ84069", "")
                    HJERRW(157, OUTCNT) = Val(Ritsu7 + 0).ToString("#,0.00")
                    HJERRW(237, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(317, OUTCNT) = If((Ritsu7 + 0) >= 0.7 And (Ritsu7 + 0) < 0.9, "○", "△")

                    HJERRW(78, OUTCNT) = If(dbReader("tb1_J0161") <> 0, "EJ84070", "")
                    HJERRW(158, OUTCNT) = Val(Ritsu8 + 0).ToString("#,0.00")
                    HJERRW(238, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(318, OUTCNT) = If((Ritsu8 + 0) >= 0.7 And (Ritsu8 + 0) < 0.9, "○", "△")

                    HJERRW(79, OUTCNT) = If(dbReader("tb1_J0171") <> 0, "EJ84071", "")
                    HJERRW(159, OUTCNT) = Val(Ritsu9 + 0).ToString("#,0.00")
                    HJERRW(239, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(319, OUTCNT) = If((Ritsu9 + 0) >= 0.7 And (Ritsu9 + 0) < 0.9, "○", "△")

                End While

            End If

            ' This disposes the reader on the normal path. Setting it to Nothing stops the Finally
            ' block from disposing it a second time.
            dbReader.Dispose()
            dbReader = Nothing

        Catch ex As Exception
            ' The message is prefixed with the method name and the original error is kept as the
            ' inner exception. Columns already appended before the failure stay in HJERRW, and
            ' OUTCNT stays advanced.
            Throw New Exception("J0804CHK " & ex.Message, ex)
        Finally
            ' The Finally block runs on every path, but it disposes only a reader that is still
            ' held, which in practice means the exception path.
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

        ' This line is reached only when no exception escaped the Try, which is why the result is
        ' always True whenever the method returns.
        J0804CHK = True
        Exit Function

    End Function

End Class
