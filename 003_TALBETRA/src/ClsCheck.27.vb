' Checks the figures of one form table (JISY08K7) against a detail table (JISY08KF712) and against
' rules inside the form itself, and records each result in the shared grid HJERRW. J070111CHK
' builds one SELECT that left-joins the two tables on NENDO, TCD, HCD and KBN, filtered by gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and its two arguments, runs it through dbj.ExecuteSql2 and reads
' the rows in order. For each row it raises the shared counter OUTCNT, widens HJERRW to that
' column, and fills the key rows, 58 check codes, the two figures of each check and a mark. HJERRW
' and OUTCNT are not reset here, so columns from earlier calls stay in front of the new ones.
' Option Strict Off lets the reader's Object values be added, compared and assigned to String and
' Decimal without explicit casts.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ''' <summary>
    ''' 所見(様式第７－１（その１－１）)の内容チェックをおこないます
    ''' </summary>
    Public Function J070111CHK(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean
        ' Each tb1 row that matches adds one column to the shared HJERRW grid. The function always
        ' returns True when it returns, because any failure is rethrown as an exception.
        Dim rsdata As OdbcDataReader = Nothing
        ' Every column gets an alias with a tb1_ or tb2_ prefix, and the loop reads each value by
        ' that alias, so renaming an alias here means renaming the matching Item key below or the
        ' lookup fails at run time.
        Dim sql As String = ""
        sql = "SELECT "

        ' NENDO, TUKI, TCD and HCD are copied into grid rows 0 to 3 for each row; NENDO, TCD, HCD
        ' and KBN are also the join keys below.
        sql &= " tb1.NENDO As tb1_NENDO"
        sql &= ", tb1.TUKI As tb1_TUKI"
        sql &= ", tb1.TCD As tb1_TCD"
        sql &= ", tb1.HCD As tb1_HCD"
        sql &= ", tb1.KBN As tb1_KBN"
        ' J0001 feeds check 01, the only check compared against tb2_J0151 and the only one shown
        ' with eight decimal places.
        sql &= ", tb1.J0001 As tb1_J0001"
        ' J0021 to J0029 feed checks 02 to 10 in order; J0021, J0023 and J0027 are read again by
        ' checks 21 and 26.
        sql &= ", tb1.J0021 As tb1_J0021"
        sql &= ", tb1.J0022 As tb1_J0022"
        sql &= ", tb1.J0023 As tb1_J0023"
        sql &= ", tb1.J0024 As tb1_J0024"
        sql &= ", tb1.J0025 As tb1_J0025"
        sql &= ", tb1.J0026 As tb1_J0026"
        sql &= ", tb1.J0027 As tb1_J0027"
        sql &= ", tb1.J0028 As tb1_J0028"
        sql &= ", tb1.J0029 As tb1_J0029"
        ' J0041 to J0049 feed checks 11 to 19; J0041, J0043 and J0047 are read again by checks 23
        ' and 28.
        sql &= ", tb1.J0041 As tb1_J0041"
        sql &= ", tb1.J0042 As tb1_J0042"
        sql &= ", tb1.J0043 As tb1_J0043"
        sql &= ", tb1.J0044 As tb1_J0044"
        sql &= ", tb1.J0045 As tb1_J0045"
        sql &= ", tb1.J0046 As tb1_J0046"
        sql &= ", tb1.J0047 As tb1_J0047"
        sql &= ", tb1.J0048 As tb1_J0048"
        sql &= ", tb1.J0049 As tb1_J0049"
        ' J0013, J0033 and J0053 are used only by the sign checks 20, 22 and 24.
        sql &= ", tb1.J0013 As tb1_J0013"
        sql &= ", tb1.J0033 As tb1_J0033"
        sql &= ", tb1.J0053 As tb1_J0053"
        ' These six fields form the pairs J0011/J0017, J0031/J0037 and J0051/J0057 for checks 25,
        ' 27 and 29.
        sql &= ", tb1.J0011 As tb1_J0011"
        sql &= ", tb1.J0017 As tb1_J0017"
        sql &= ", tb1.J0031 As tb1_J0031"
        sql &= ", tb1.J0037 As tb1_J0037"
        sql &= ", tb1.J0051 As tb1_J0051"
        sql &= ", tb1.J0057 As tb1_J0057"
        ' J0081 to J0109 are matched one by one against the J3 and J4 detail fields in checks 30
        ' to 43; J0081, J0082, J0101 and J0102 are reused as pairs in checks 45 and 47.
        sql &= ", tb1.J0081 As tb1_J0081"
        sql &= ", tb1.J0082 As tb1_J0082"
        sql &= ", tb1.J0083 As tb1_J0083"
        sql &= ", tb1.J0085 As tb1_J0085"
        sql &= ", tb1.J0086 As tb1_J0086"
        sql &= ", tb1.J0088 As tb1_J0088"
        sql &= ", tb1.J0089 As tb1_J0089"
        sql &= ", tb1.J0101 As tb1_J0101"
        sql &= ", tb1.J0102 As tb1_J0102"
        sql &= ", tb1.J0103 As tb1_J0103"
        sql &= ", tb1.J0105 As tb1_J0105"
        sql &= ", tb1.J0106 As tb1_J0106"
        sql &= ", tb1.J0108 As tb1_J0108"
        sql &= ", tb1.J0109 As tb1_J0109"
        ' J0071/J0072, J0091/J0092 and J0111/J0112 are the remaining pairs, for checks 44, 46 and
        ' 48.
        sql &= ", tb1.J0071 As tb1_J0071"
        sql &= ", tb1.J0072 As tb1_J0072"
        sql &= ", tb1.J0091 As tb1_J0091"
        sql &= ", tb1.J0092 As tb1_J0092"
        sql &= ", tb1.J0111 As tb1_J0111"
        sql &= ", tb1.J0112 As tb1_J0112"
        ' J0191 is the total for check 49, set against J0061 + J0121 + J0151 + J0181; J0192 is the
        ' total for check 50, set against J0062 + J0122 + J0152 + J0182.
        sql &= ", tb1.J0191 As tb1_J0191"
        sql &= ", tb1.J0061 As tb1_J0061"
        sql &= ", tb1.J0121 As tb1_J0121"
        sql &= ", tb1.J0151 As tb1_J0151"
        sql &= ", tb1.J0181 As tb1_J0181"
        sql &= ", tb1.J0192 As tb1_J0192"
        sql &= ", tb1.J0062 As tb1_J0062"
        sql &= ", tb1.J0122 As tb1_J0122"
        sql &= ", tb1.J0152 As tb1_J0152"
        sql &= ", tb1.J0182 As tb1_J0182"
        ' J0133, J0143, J0163 and J0173 go only to the sign checks 51 to 54.
        sql &= ", tb1.J0133 As tb1_J0133"
        sql &= ", tb1.J0143 As tb1_J0143"
        sql &= ", tb1.J0163 As tb1_J0163"
        sql &= ", tb1.J0173 As tb1_J0173"
        ' These eight fields form the pairs for checks 55 to 58, each 1-suffixed field against its
        ' 7-suffixed partner.
        sql &= ", tb1.J0131 As tb1_J0131"
        sql &= ", tb1.J0137 As tb1_J0137"
        sql &= ", tb1.J0141 As tb1_J0141"
        sql &= ", tb1.J0147 As tb1_J0147"
        sql &= ", tb1.J0161 As tb1_J0161"
        sql &= ", tb1.J0167 As tb1_J0167"
        sql &= ", tb1.J0171 As tb1_J0171"
        sql &= ", tb1.J0177 As tb1_J0177"

        ' tb2 has a J0151 column just like tb1, so every field gets a tb1_ or tb2_ prefix to keep
        ' the reader keys apart.
        sql &= ", tb2.J0151 As tb2_J0151"
        ' The detail fields are copied by name into h(1) onward in this same order: J1501 to J1509
        ' into h(1) to h(9), J2501 to J2509 into h(10) to h(18), the J3 fields into h(19) to h(25)
        ' and the J4 fields into h(26) to h(32).
        sql &= ", tb2.J1501 As tb2_J1501"
        sql &= ", tb2.J1502 As tb2_J1502"
        sql &= ", tb2.J1503 As tb2_J1503"
        sql &= ", tb2.J1311 As tb2_J1311"
        sql &= ", tb2.J1504 As tb2_J1504"
        sql &= ", tb2.J1505 As tb2_J1505"
        sql &= ", tb2.J1506 As tb2_J1506"
        sql &= ", tb2.J1508 As tb2_J1508"
        sql &= ", tb2.J1509 As tb2_J1509"
        sql &= ", tb2.J2501 As tb2_J2501"
        sql &= ", tb2.J2502 As tb2_J2502"
        sql &= ", tb2.J2503 As tb2_J2503"
        sql &= ", tb2.J2311 As tb2_J2311"
        sql &= ", tb2.J2504 As tb2_J2504"
        sql &= ", tb2.J2505 As tb2_J2505"
        sql &= ", tb2.J2506 As tb2_J2506"
        sql &= ", tb2.J2508 As tb2_J2508"
        sql &= ", tb2.J2509 As tb2_J2509"
        ' The J3 and J4 groups have no 06 field, so they list seven fields each where the J1 and
        ' J2 groups list nine.
        sql &= ", tb2.J3501 As tb2_J3501"
        sql &= ", tb2.J3502 As tb2_J3502"
        sql &= ", tb2.J3503 As tb2_J3503"
        sql &= ", tb2.J3504 As tb2_J3504"
        sql &= ", tb2.J3505 As tb2_J3505"
        sql &= ", tb2.J3508 As tb2_J3508"
        sql &= ", tb2.J3509 As tb2_J3509"
        sql &= ", tb2.J4501 As tb2_J4501"
        sql &= ", tb2.J4502 As tb2_J4502"
        sql &= ", tb2.J4503 As tb2_J4503"
        sql &= ", tb2.J4504 As tb2_J4504"
        sql &= ", tb2.J4505 As tb2_J4505"
        sql &= ", tb2.J4508 As tb2_J4508"
        sql &= ", tb2.J4509 As tb2_J4509"

        ' tb1 drives the result: each grid column comes from one joined row, and the LEFT JOIN
        ' keeps tb1 rows that have no detail row.
        sql &= " FROM JISY08K7 As tb1 "
        sql &= " LEFT JOIN JISY08KF712 As tb2"
        ' The join does not use TUKI. If no tb2 row matches, every tb2 field is NULL. If several
        ' tb2 rows match one tb1 row, that tb1 row comes back once for each and adds one grid
        ' column for each.
        sql &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.KBN=tb1.KBN)"
        ' AND binds tighter than OR, so g選択 = 0 picks only the current insurer and g選択 = 1 picks
        ' the insurers whose SEL flag is 1. Any other value matches nothing. The HCD range 300 to
        ' 887 applies in both modes. Only g区分 has its quotes doubled; the other values go into the
        ' text unchanged.
        sql &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' This stays False only until the loop finishes. The Catch rethrows, so False never
        ' reaches the caller.
        J070111CHK = False

        ' One row that throws stops the loop, so the rows after it are not read.
        Try
            ' The whole query text goes to dbj.ExecuteSql2, and the returned reader is read
            ' forward once; a failure here or in the loop goes to the Catch below.
            rsdata = dbj.ExecuteSql2(sql)
            ' With no matching rows the loop is skipped, no grid column is added, OUTCNT is
            ' unchanged and the function still returns True.
            If rsdata.HasRows Then

                ' Read moves to the next joined row and returns False after the last one, which
                ' ends the loop.
                Do While rsdata.Read()
                    Dim ﾈﾝﾄﾞ As Date = rsdata.Item("tb1_NENDO")
                    ' h(33) declares an upper bound of 33, so the array has 34 slots, and the fill
                    ' loop below covers all of them through h.Length - 1.
                    Dim h(33) As String
                    ' Each slot starts as "0" so that a missing tb2 row or a NULL field counts as
                    ' 0. The form's figure must then be 0 for the matching check to pass.
                    For i As Integer = 0 To h.Length - 1
                        h(i) = "0"
                    Next
                    ' Each sum取n holds the number read from h(n - 2); for example sum取21 comes
                    ' from h(19), which is tb2_J3501, and is compared with J0081 in check 30.
                    Dim sum取2 As Decimal = 0
                    Dim sum取3 As Decimal = 0
                    Dim sum取4 As Decimal = 0
                    Dim sum取5 As Decimal = 0
                    Dim sum取6 As Decimal = 0
                    Dim sum取7 As Decimal = 0
                    Dim sum取8 As Decimal = 0
                    Dim sum取9 As Decimal = 0
                    Dim sum取10 As Decimal = 0
                    Dim sum取11 As Decimal = 0
                    Dim sum取12 As Decimal = 0
                    Dim sum取13 As Decimal = 0
                    Dim sum取14 As Decimal = 0
                    Dim sum取15 As Decimal = 0
                    Dim sum取16 As Decimal = 0
                    Dim sum取17 As Decimal = 0
                    Dim sum取18 As Decimal = 0
                    Dim sum取19 As Decimal = 0
                    Dim sum取20 As Decimal = 0
                    Dim sum取21 As Decimal = 0
                    Dim sum取22 As Decimal = 0
                    Dim sum取23 As Decimal = 0
                    Dim sum取24 As Decimal = 0
                    Dim sum取25 As Decimal = 0
                    Dim sum取26 As Decimal = 0
                    Dim sum取27 As Decimal = 0
                    Dim sum取28 As Decimal = 0
                    Dim sum取29 As Decimal = 0
                    Dim sum取30 As Decimal = 0
                    Dim sum取31 As Decimal = 0
                    Dim sum取32 As Decimal = 0
                    Dim sum取33 As Decimal = 0
                    Dim sum取34 As Decimal = 0
                    ' Inside the Read loop a row is current, so this test is True and the copies
                    ' below run for every row.
                    If rsdata.HasRows Then
                        ' Under Option Strict Off a non-NULL value is converted to text when it is
                        ' assigned, so a numeric column lands in h as its string form.
                        If IsDBNull(rsdata.Item("tb2_J0151")) = False Then h(0) = rsdata.Item("tb2_J0151")
                        If IsDBNull(rsdata.Item("tb2_J1501")) = False Then h(1) = rsdata.Item("tb2_J1501")
                        If IsDBNull(rsdata.Item("tb2_J1502")) = False Then h(2) = rsdata.Item("tb2_J1502")
                        If IsDBNull(rsdata.Item("tb2_J1503")) = False Then h(3) = rsdata.Item("tb2_J1503")
                        If IsDBNull(rsdata.Item("tb2_J1311")) = False Then h(4) = rsdata.Item("tb2_J1311")
                        If IsDBNull(rsdata.Item("tb2_J1504")) = False Then h(5) = rsdata.Item("tb2_J1504")
                        If IsDBNull(rsdata.Item("tb2_J1505")) = False Then h(6) = rsdata.Item("tb2_J1505")
                        If IsDBNull(rsdata.Item("tb2_J1506")) = False Then h(7) = rsdata.Item("tb2_J1506")
                        If IsDBNull(rsdata.Item("tb2_J1508")) = False Then h(8) = rsdata.Item("tb2_J1508")
                        If IsDBNull(rsdata.Item("tb2_J1509")) = False Then h(9) = rsdata.Item("tb2_J1509")
                        If IsDBNull(rsdata.Item("tb2_J2501")) = False Then h(10) = rsdata.Item("tb2_J2501")
                        If IsDBNull(rsdata.Item("tb2_J2502")) = False Then h(11) = rsdata.Item("tb2_J2502")
                        If IsDBNull(rsdata.Item("tb2_J2503")) = False Then h(12) = rsdata.Item("tb2_J2503")
                        If IsDBNull(rsdata.Item("tb2_J2311")) = False Then h(13) = rsdata.Item("tb2_J2311")
                        If IsDBNull(rsdata.Item("tb2_J2504")) = False Then h(14) = rsdata.Item("tb2_J2504")
                        If IsDBNull(rsdata.Item("tb2_J2505")) = False Then h(15) = rsdata.Item("tb2_J2505")
                        If IsDBNull(rsdata.Item("tb2_J2506")) = False Then h(16) = rsdata.Item("tb2_J2506")
                        If IsDBNull(rsdata.Item("tb2_J2508")) = False Then h(17) = rsdata.Item("tb2_J2508")
                        If IsDBNull(rsdata.Item("tb2_J2509")) = False Then h(18) = rsdata.Item("tb2_J2509")
                        ' The J3 group fills h(19) to h(25); the index steps by one past the
                        ' absent 06 field, so J3505 goes to h(23) and J3508 to h(24).
                        If IsDBNull(rsdata.Item("tb2_J3501")) = False Then h(19) = rsdata.Item("tb2_J3501")
                        If IsDBNull(rsdata.Item("tb2_J3502")) = False Then h(20) = rsdata.Item("tb2_J3502")
                        If IsDBNull(rsdata.Item("tb2_J3503")) = False Then h(21) = rsdata.Item("tb2_J3503")
                        If IsDBNull(rsdata.Item("tb2_J3504")) = False Then h(22) = rsdata.Item("tb2_J3504")
                        If IsDBNull(rsdata.Item("tb2_J3505")) = False Then h(23) = rsdata.Item("tb2_J3505")
                        If IsDBNull(rsdata.Item("tb2_J3508")) = False Then h(24) = rsdata.Item("tb2_J3508")
                        If IsDBNull(rsdata.Item("tb2_J3509")) = False Then h(25) = rsdata.Item("tb2_J3509")
                        ' The J4 group fills h(26) to h(32), the last index that is read; h(33)
                        ' keeps its "0".
                        If IsDBNull(rsdata.Item("tb2_J4501")) = False Then h(26) = rsdata.Item("tb2_J4501")
                        If IsDBNull(rsdata.Item("tb2_J4502")) = False Then h(27) = rsdata.Item("tb2_J4502")
                        If IsDBNull(rsdata.Item("tb2_J4503")) = False Then h(28) = rsdata.Item("tb2_J4503")
                        If IsDBNull(rsdata.Item("tb2_J4504")) = False Then h(29) = rsdata.Item("tb2_J4504")
                        If IsDBNull(rsdata.Item("tb2_J4505")) = False Then h(30) = rsdata.Item("tb2_J4505")
                        If IsDBNull(rsdata.Item("tb2_J4508")) = False Then h(31) = rsdata.Item("tb2_J4508")
                        If IsDBNull(rsdata.Item("tb2_J4509")) = False Then h(32) = rsdata.Item("tb2_J4509")
                    End If
                    ' Val reads only the leading number of the text and gives 0 when there is
                    ' none, so text it cannot read compares as 0 instead of failing.
                    sum取2 = Val(h(0))
                    ' Val returns a Double, which Option Strict Off converts to Decimal without a
                    ' cast. A comma also stops Val, so text such as "1,234" gives 1 and "12abc"
                    ' gives 12.
                    sum取3 = Val(h(1))
                    sum取4 = Val(h(2))
                    sum取5 = Val(h(3))
                    sum取6 = Val(h(4))
                    sum取7 = Val(h(5))
                    sum取8 = Val(h(6))
                    sum取9 = Val(h(7))
                    sum取10 = Val(h(8))
                    sum取11 = Val(h(9))
                    sum取12 = Val(h(10))
                    sum取13 = Val(h(11))
                    sum取14 = Val(h(12))
                    sum取15 = Val(h(13))
                    sum取16 = Val(h(14))
                    sum取17 = Val(h(15))
                    sum取18 = Val(h(16))
                    sum取19 = Val(h(17))
                    sum取20 = Val(h(18))
                    ' sum取2 to sum取20 serve checks 01 to 19, and sum取21 to sum取34, starting here,
                    ' serve checks 30 to 43.
                    sum取21 = Val(h(19))
                    sum取22 = Val(h(20))
                    sum取23 = Val(h(21))
                    sum取24 = Val(h(22))
                    sum取25 = Val(h(23))
                    sum取26 = Val(h(24))
                    sum取27 = Val(h(25))
                    sum取28 = Val(h(26))
                    sum取29 = Val(h(27))
                    sum取30 = Val(h(28))
                    sum取31 = Val(h(29))
                    sum取32 = Val(h(30))
                    sum取33 = Val(h(31))
                    ' sum取34 takes h(32), the last detail field, tb2_J4509.
                    sum取34 = Val(h(32))

                    ' The count goes up before the ReDim, so the new column exists before anything
                    ' is written to it. ReDim Preserve can only grow the last dimension, so the
                    ' first size of 400 must match every other check that writes to this grid. The
                    ' columns added here stay in place if a later row throws.
                    OUTCNT += 1
                    ' The first bound of 400 gives rows 0 to 400; this method writes rows up to
                    ' 303.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' NENDO, TCD and HCD are stored as the reader returns them, with no
                    ' formatting.
                    HJERRW(0, OUTCNT) = rsdata.Item("tb1_NENDO")
                    ' TUKI is the only key tested for NULL here; a NULL month is stored as an
                    ' empty string instead of DBNull.
                    If IsDBNull(rsdata.Item("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = rsdata.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = rsdata.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = rsdata.Item("tb1_HCD")
                    ' The default stays when g区分 is not "7111", so the check codes are still built
                    ' from it. In that case the form number and form name are left blank.
                    Dim 番号 As String = "EJ71A"
                    ' The match is a plain string comparison, so a value such as "7111 " with a
                    ' trailing space falls to Case Else.
                    Select Case g区分
                        Case "7111"
                            番号 = "EJ71A"
                            ' Row 4 gets the number 55 and row 5 the form title text.
                            HJERRW(4, OUTCNT) = 55
                            HJERRW(5, OUTCNT) = "様式第７－１（その１－１）"
                        Case Else
                            HJERRW(4, OUTCNT) = ""
                            HJERRW(5, OUTCNT) = ""
                    End Select
                    ' Rows are laid out in blocks of 80. Check code k is at 6+k, the form's figure
                    ' at 86+k, the compared figure at 166+k and the mark at 246+k. For example,
                    ' EJ71A01 uses rows 6, 86, 166 and 246. Check 01 shows eight decimal places
                    ' and the others show whole numbers; the format affects only the text shown,
                    ' not the comparison.
                    HJERRW(6, OUTCNT) = 番号 & "01" : HJERRW(86, OUTCNT) = Val(rsdata.Item("tb1_J0001") + 0).ToString("#,0.00000000") : HJERRW(166, OUTCNT) = Val(sum取2).ToString("#,0.00000000") : HJERRW(246, OUTCNT) = If(rsdata.Item("tb1_J0001") + 0 = sum取2, "○", "×")
                    ' Checks 02 to 19 compare a form figure with one field of the detail table and
                    ' mark × (error) when they differ. Adding 0 turns the late-bound field into a
                    ' number before the comparison.
                    HJERRW(7, OUTCNT) = 番号 & "02" : HJERRW(87, OUTCNT) = Val(rsdata.Item("tb1_J0021") + 0).ToString("#,0") : HJERRW(167, OUTCNT) = Val(sum取3).ToString("#,0") : HJERRW(247, OUTCNT) = If(rsdata.Item("tb1_J0021") + 0 = sum取3, "○", "×")
                    ' Check 03 writes its code to row 8, J0022 to row 88, tb2_J1502 through sum取4
                    ' to row 168 and the mark to row 248; each following line moves all four row
                    ' indexes up by one.
                    HJERRW(8, OUTCNT) = 番号 & "03" : HJERRW(88, OUTCNT) = Val(rsdata.Item("tb1_J0022") + 0).ToString("#,0") : HJERRW(168, OUTCNT) = Val(sum取4).ToString("#,0") : HJERRW(248, OUTCNT) = If(rsdata.Item("tb1_J0022") + 0 = sum取4, "○", "×")
                    HJERRW(9, OUTCNT) = 番号 & "04" : HJERRW(89, OUTCNT) = Val(rsdata.Item("tb1_J0023") + 0).ToString("#,0") : HJERRW(169, OUTCNT) = Val(sum取5).ToString("#,0") : HJERRW(249, OUTCNT) = If(rsdata.Item("tb1_J0023") + 0 = sum取5, "○", "×")
                    HJERRW(10, OUTCNT) = 番号 & "05" : HJERRW(90, OUTCNT) = Val(rsdata.Item("tb1_J0024") + 0).ToString("#,0") : HJERRW(170, OUTCNT) = Val(sum取6).ToString("#,0") : HJERRW(250, OUTCNT) = If(rsdata.Item("tb1_J0024") + 0 = sum取6, "○", "×")
                    HJERRW(11, OUTCNT) = 番号 & "06" : HJERRW(91, OUTCNT) = Val(rsdata.Item("tb1_J0025") + 0).ToString("#,0") : HJERRW(171, OUTCNT) = Val(sum取7).ToString("#,0") : HJERRW(251, OUTCNT) = If(rsdata.Item("tb1_J0025") + 0 = sum取7, "○", "×")
                    HJERRW(12, OUTCNT) = 番号 & "07" : HJERRW(92, OUTCNT) = Val(rsdata.Item("tb1_J0026") + 0).ToString("#,0") : HJERRW(172, OUTCNT) = Val(sum取8).ToString("#,0") : HJERRW(252, OUTCNT) = If(rsdata.Item("tb1_J0026") + 0 = sum取8, "○", "×")
                    HJERRW(13, OUTCNT) = 番号 & "08" : HJERRW(93, OUTCNT) = Val(rsdata.Item("tb1_J0027") + 0).ToString("#,0") : HJERRW(173, OUTCNT) = Val(sum取9).ToString("#,0") : HJERRW(253, OUTCNT) = If(rsdata.Item("tb1_J0027") + 0 = sum取9, "○", "×")
                    ' Check 09 compares J0028 with sum取10, which is tb2_J1508; a form figure of
                    ' 300 and detail text "300" give ○, while "299" gives ×.
                    HJERRW(14, OUTCNT) = 番号 & "09" : HJERRW(94, OUTCNT) = Val(rsdata.Item("tb1_J0028") + 0).ToString("#,0") : HJERRW(174, OUTCNT) = Val(sum取10).ToString("#,0") : HJERRW(254, OUTCNT) = If(rsdata.Item("tb1_J0028") + 0 = sum取10, "○", "×")
                    HJERRW(15, OUTCNT) = 番号 & "10" : HJERRW(95, OUTCNT) = Val(rsdata.Item("tb1_J0029") + 0).ToString("#,0") : HJERRW(175, OUTCNT) = Val(sum取11).ToString("#,0") : HJERRW(255, OUTCNT) = If(rsdata.Item("tb1_J0029") + 0 = sum取11, "○", "×")
                    ' Checks 11 to 19 use the J2 detail group: J0041 against tb2_J2501 through
                    ' J0049 against tb2_J2509.
                    HJERRW(16, OUTCNT) = 番号 & "11" : HJERRW(96, OUTCNT) = Val(rsdata.Item("tb1_J0041") + 0).ToString("#,0") : HJERRW(176, OUTCNT) = Val(sum取12).ToString("#,0") : HJERRW(256, OUTCNT) = If(rsdata.Item("tb1_J0041") + 0 = sum取12, "○", "×")
                    HJERRW(17, OUTCNT) = 番号 & "12" : HJERRW(97, OUTCNT) = Val(rsdata.Item("tb1_J0042") + 0).ToString("#,0") : HJERRW(177, OUTCNT) = Val(sum取13).ToString("#,0") : HJERRW(257, OUTCNT) = If(rsdata.Item("tb1_J0042") + 0 = sum取13, "○", "×")
                    HJERRW(18, OUTCNT) = 番号 & "13" : HJERRW(98, OUTCNT) = Val(rsdata.Item("tb1_J0043") + 0).ToString("#,0") : HJERRW(178, OUTCNT) = Val(sum取14).ToString("#,0") : HJERRW(258, OUTCNT) = If(rsdata.Item("tb1_J0043") + 0 = sum取14, "○", "×")
                    HJERRW(19, OUTCNT) = 番号 & "14" : HJERRW(99, OUTCNT) = Val(rsdata.Item("tb1_J0044") + 0).ToString("#,0") : HJERRW(179, OUTCNT) = Val(sum取15).ToString("#,0") : HJERRW(259, OUTCNT) = If(rsdata.Item("tb1_J0044") + 0 = sum取15, "○", "×")
                    HJERRW(20, OUTCNT) = 番号 & "15" : HJERRW(100, OUTCNT) = Val(rsdata.Item("tb1_J0045") + 0).ToString("#,0") : HJERRW(180, OUTCNT) = Val(sum取16).ToString("#,0") : HJERRW(260, OUTCNT) = If(rsdata.Item("tb1_J0045") + 0 = sum取16, "○", "×")
                    HJERRW(21, OUTCNT) = 番号 & "16" : HJERRW(101, OUTCNT) = Val(rsdata.Item("tb1_J0046") + 0).ToString("#,0") : HJERRW(181, OUTCNT) = Val(sum取17).ToString("#,0") : HJERRW(261, OUTCNT) = If(rsdata.Item("tb1_J0046") + 0 = sum取17, "○", "×")
                    HJERRW(22, OUTCNT) = 番号 & "17" : HJERRW(102, OUTCNT) = Val(rsdata.Item("tb1_J0047") + 0).ToString("#,0") : HJERRW(182, OUTCNT) = Val(sum取18).ToString("#,0") : HJERRW(262, OUTCNT) = If(rsdata.Item("tb1_J0047") + 0 = sum取18, "○", "×")
                    HJERRW(23, OUTCNT) = 番号 & "18" : HJERRW(103, OUTCNT) = Val(rsdata.Item("tb1_J0048") + 0).ToString("#,0") : HJERRW(183, OUTCNT) = Val(sum取19).ToString("#,0") : HJERRW(263, OUTCNT) = If(rsdata.Item("tb1_J0048") + 0 = sum取19, "○", "×")
                    HJERRW(24, OUTCNT) = 番号 & "19" : HJERRW(104, OUTCNT) = Val(rsdata.Item("tb1_J0049") + 0).ToString("#,0") : HJERRW(184, OUTCNT) = Val(sum取20).ToString("#,0") : HJERRW(264, OUTCNT) = If(rsdata.Item("tb1_J0049") + 0 = sum取20, "○", "×")
                    ' Checks 20 to 24 only flag negative figures, with △ (warning). The compared
                    ' column just shows 0. Checks 21 and 23 read J0023 and J0043 again; those
                    ' fields are also compared for equality in checks 04 and 13.
                    HJERRW(25, OUTCNT) = 番号 & "20" : HJERRW(105, OUTCNT) = Val(rsdata.Item("tb1_J0013") + 0).ToString("#,0") : HJERRW(185, OUTCNT) = Val(0).ToString("#,0") : HJERRW(265, OUTCNT) = If(rsdata.Item("tb1_J0013") + 0 >= 0, "○", "△")
                    HJERRW(26, OUTCNT) = 番号 & "21" : HJERRW(106, OUTCNT) = Val(rsdata.Item("tb1_J0023") + 0).ToString("#,0") : HJERRW(186, OUTCNT) = Val(0).ToString("#,0") : HJERRW(266, OUTCNT) = If(rsdata.Item("tb1_J0023") + 0 >= 0, "○", "△")
                    HJERRW(27, OUTCNT) = 番号 & "22" : HJERRW(107, OUTCNT) = Val(rsdata.Item("tb1_J0033") + 0).ToString("#,0") : HJERRW(187, OUTCNT) = Val(0).ToString("#,0") : HJERRW(267, OUTCNT) = If(rsdata.Item("tb1_J0033") + 0 >= 0, "○", "△")
                    HJERRW(28, OUTCNT) = 番号 & "23" : HJERRW(108, OUTCNT) = Val(rsdata.Item("tb1_J0043") + 0).ToString("#,0") : HJERRW(188, OUTCNT) = Val(0).ToString("#,0") : HJERRW(268, OUTCNT) = If(rsdata.Item("tb1_J0043") + 0 >= 0, "○", "△")
                    HJERRW(29, OUTCNT) = 番号 & "24" : HJERRW(109, OUTCNT) = Val(rsdata.Item("tb1_J0053") + 0).ToString("#,0") : HJERRW(189, OUTCNT) = Val(0).ToString("#,0") : HJERRW(269, OUTCNT) = If(rsdata.Item("tb1_J0053") + 0 >= 0, "○", "△")
                    ' Checks 25 to 29 require the first figure to be at least the second; equal
                    ' values pass. For example, J0011 = 50 and J0017 = 50 gives ○, while 49
                    ' against 50 gives △.
                    HJERRW(30, OUTCNT) = 番号 & "25" : HJERRW(110, OUTCNT) = Val(rsdata.Item("tb1_J0011") + 0).ToString("#,0") : HJERRW(190, OUTCNT) = Val(rsdata.Item("tb1_J0017") + 0).ToString("#,0") : HJERRW(270, OUTCNT) = If(rsdata.Item("tb1_J0011") + 0 >= rsdata.Item("tb1_J0017") + 0, "○", "△")
                    ' Check 26 reuses J0021 from check 02, so J0021 must both equal its detail
                    ' figure and be at least J0027.
                    HJERRW(31, OUTCNT) = 番号 & "26" : HJERRW(111, OUTCNT) = Val(rsdata.Item("tb1_J0021") + 0).ToString("#,0") : HJERRW(191, OUTCNT) = Val(rsdata.Item("tb1_J0027") + 0).ToString("#,0") : HJERRW(271, OUTCNT) = If(rsdata.Item("tb1_J0021") + 0 >= rsdata.Item("tb1_J0027") + 0, "○", "△")
                    HJERRW(32, OUTCNT) = 番号 & "27" : HJERRW(112, OUTCNT) = Val(rsdata.Item("tb1_J0031") + 0).ToString("#,0") : HJERRW(192, OUTCNT) = Val(rsdata.Item("tb1_J0037") + 0).ToString("#,0") : HJERRW(272, OUTCNT) = If(rsdata.Item("tb1_J0031") + 0 >= rsdata.Item("tb1_J0037") + 0, "○", "△")
                    HJERRW(33, OUTCNT) = 番号 & "28" : HJERRW(113, OUTCNT) = Val(rsdata.Item("tb1_J0041") + 0).ToString("#,0") : HJERRW(193, OUTCNT) = Val(rsdata.Item("tb1_J0047") + 0).ToString("#,0") : HJERRW(273, OUTCNT) = If(rsdata.Item("tb1_J0041") + 0 >= rsdata.Item("tb1_J0047") + 0, "○", "△")
                    HJERRW(34, OUTCNT) = 番号 & "29" : HJERRW(114, OUTCNT) = Val(rsdata.Item("tb1_J0051") + 0).ToString("#,0") : HJERRW(194, OUTCNT) = Val(rsdata.Item("tb1_J0057") + 0).ToString("#,0") : HJERRW(274, OUTCNT) = If(rsdata.Item("tb1_J0051") + 0 >= rsdata.Item("tb1_J0057") + 0, "○", "△")
                    ' Checks 30 to 43 use the rest of the detail table fields. As before, a
                    ' missing tb2 row means each form figure must be 0.
                    HJERRW(35, OUTCNT) = 番号 & "30" : HJERRW(115, OUTCNT) = Val(rsdata.Item("tb1_J0081") + 0).ToString("#,0") : HJERRW(195, OUTCNT) = Val(sum取21).ToString("#,0") : HJERRW(275, OUTCNT) = If(rsdata.Item("tb1_J0081") + 0 = sum取21, "○", "×")
                    HJERRW(36, OUTCNT) = 番号 & "31" : HJERRW(116, OUTCNT) = Val(rsdata.Item("tb1_J0082") + 0).ToString("#,0") : HJERRW(196, OUTCNT) = Val(sum取22).ToString("#,0") : HJERRW(276, OUTCNT) = If(rsdata.Item("tb1_J0082") + 0 = sum取22, "○", "×")
                    HJERRW(37, OUTCNT) = 番号 & "32" : HJERRW(117, OUTCNT) = Val(rsdata.Item("tb1_J0083") + 0).ToString("#,0") : HJERRW(197, OUTCNT) = Val(sum取23).ToString("#,0") : HJERRW(277, OUTCNT) = If(rsdata.Item("tb1_J0083") + 0 = sum取23, "○", "×")
                    HJERRW(38, OUTCNT) = 番号 & "33" : HJERRW(118, OUTCNT) = Val(rsdata.Item("tb1_J0085") + 0).ToString("#,0") : HJERRW(198, OUTCNT) = Val(sum取24).ToString("#,0") : HJERRW(278, OUTCNT) = If(rsdata.Item("tb1_J0085") + 0 = sum取24, "○", "×")
                    HJERRW(39, OUTCNT) = 番号 & "34" : HJERRW(119, OUTCNT) = Val(rsdata.Item("tb1_J0086") + 0).ToString("#,0") : HJERRW(199, OUTCNT) = Val(sum取25).ToString("#,0") : HJERRW(279, OUTCNT) = If(rsdata.Item("tb1_J0086") + 0 = sum取25, "○", "×")
                    HJERRW(40, OUTCNT) = 番号 & "35" : HJERRW(120, OUTCNT) = Val(rsdata.Item("tb1_J0088") + 0).ToString("#,0") : HJERRW(200, OUTCNT) = Val(sum取26).ToString("#,0") : HJERRW(280, OUTCNT) = If(rsdata.Item("tb1_J0088") + 0 = sum取26, "○", "×")
                    HJERRW(41, OUTCNT) = 番号 & "36" : HJERRW(121, OUTCNT) = Val(rsdata.Item("tb1_J0089") + 0).ToString("#,0") : HJERRW(201, OUTCNT) = Val(sum取27).ToString("#,0") : HJERRW(281, OUTCNT) = If(rsdata.Item("tb1_J0089") + 0 = sum取27, "○", "×")
                    ' Check 37 begins the J4 group: J0101 against tb2_J4501 through J0109 against
                    ' tb2_J4509 in check 43.
                    HJERRW(42, OUTCNT) = 番号 & "37" : HJERRW(122, OUTCNT) = Val(rsdata.Item("tb1_J0101") + 0).ToString("#,0") : HJERRW(202, OUTCNT) = Val(sum取28).ToString("#,0") : HJERRW(282, OUTCNT) = If(rsdata.Item("tb1_J0101") + 0 = sum取28, "○", "×")
                    HJERRW(43, OUTCNT) = 番号 & "38" : HJERRW(123, OUTCNT) = Val(rsdata.Item("tb1_J0102") + 0).ToString("#,0") : HJERRW(203, OUTCNT) = Val(sum取29).ToString("#,0") : HJERRW(283, OUTCNT) = If(rsdata.Item("tb1_J0102") + 0 = sum取29, "○", "×")
                    HJERRW(44, OUTCNT) = 番号 & "39" : HJERRW(124, OUTCNT) = Val(rsdata.Item("tb1_J0103") + 0).ToString("#,0") : HJERRW(204, OUTCNT) = Val(sum取30).ToString("#,0") : HJERRW(284, OUTCNT) = If(rsdata.Item("tb1_J0103") + 0 = sum取30, "○", "×")
                    HJERRW(45, OUTCNT) = 番号 & "40" : HJERRW(125, OUTCNT) = Val(rsdata.Item("tb1_J0105") + 0).ToString("#,0") : HJERRW(205, OUTCNT) = Val(sum取31).ToString("#,0") : HJERRW(285, OUTCNT) = If(rsdata.Item("tb1_J0105") + 0 = sum取31, "○", "×")
                    HJERRW(46, OUTCNT) = 番号 & "41" : HJERRW(126, OUTCNT) = Val(rsdata.Item("tb1_J0106") + 0).ToString("#,0") : HJERRW(206, OUTCNT) = Val(sum取32).ToString("#,0") : HJERRW(286, OUTCNT) = If(rsdata.Item("tb1_J0106") + 0 = sum取32, "○", "×")
                    HJERRW(47, OUTCNT) = 番号 & "42" : HJERRW(127, OUTCNT) = Val(rsdata.Item("tb1_J0108") + 0).ToString("#,0") : HJERRW(207, OUTCNT) = Val(sum取33).ToString("#,0") : HJERRW(287, OUTCNT) = If(rsdata.Item("tb1_J0108") + 0 = sum取33, "○", "×")
                    HJERRW(48, OUTCNT) = 番号 & "43" : HJERRW(128, OUTCNT) = Val(rsdata.Item("tb1_J0109") + 0).ToString("#,0") : HJERRW(208, OUTCNT) = Val(sum取34).ToString("#,0") : HJERRW(288, OUTCNT) = If(rsdata.Item("tb1_J0109") + 0 = sum取34, "○", "×")
                    ' Checks 44 to 48 write their code only when both figures are nonzero, but the
                    ' figures and the mark are written in every case. The test is a strict
                    ' greater-than, so with both figures 0 the mark is △ and the code cell is
                    ' empty.
                    HJERRW(49, OUTCNT) = If(((rsdata.Item("tb1_J0071") + 0 <> 0) And (rsdata.Item("tb1_J0072") + 0 <> 0)), 番号 & "44", "") : HJERRW(129, OUTCNT) = Val(rsdata.Item("tb1_J0071") + 0).ToString("#,0") : HJERRW(209, OUTCNT) = Val(rsdata.Item("tb1_J0072") + 0).ToString("#,0") : HJERRW(289, OUTCNT) = If(rsdata.Item("tb1_J0071") + 0 > rsdata.Item("tb1_J0072") + 0, "○", "△")
                    ' Check 45 reuses J0081 and J0082, which checks 30 and 31 already compare with
                    ' the detail table.
                    HJERRW(50, OUTCNT) = If(((rsdata.Item("tb1_J0081") + 0 <> 0) And (rsdata.Item("tb1_J0082") + 0 <> 0)), 番号 & "45", "") : HJERRW(130, OUTCNT) = Val(rsdata.Item("tb1_J0081") + 0).ToString("#,0") : HJERRW(210, OUTCNT) = Val(rsdata.Item("tb1_J0082") + 0).ToString("#,0") : HJERRW(290, OUTCNT) = If(rsdata.Item("tb1_J0081") + 0 > rsdata.Item("tb1_J0082") + 0, "○", "△")
                    HJERRW(51, OUTCNT) = If(((rsdata.Item("tb1_J0091") + 0 <> 0) And (rsdata.Item("tb1_J0092") + 0 <> 0)), 番号 & "46", "") : HJERRW(131, OUTCNT) = Val(rsdata.Item("tb1_J0091") + 0).ToString("#,0") : HJERRW(211, OUTCNT) = Val(rsdata.Item("tb1_J0092") + 0).ToString("#,0") : HJERRW(291, OUTCNT) = If(rsdata.Item("tb1_J0091") + 0 > rsdata.Item("tb1_J0092") + 0, "○", "△")
                    ' Check 47 reuses J0101 and J0102 from checks 37 and 38.
                    HJERRW(52, OUTCNT) = If(((rsdata.Item("tb1_J0101") + 0 <> 0) And (rsdata.Item("tb1_J0102") + 0 <> 0)), 番号 & "47", "") : HJERRW(132, OUTCNT) = Val(rsdata.Item("tb1_J0101") + 0).ToString("#,0") : HJERRW(212, OUTCNT) = Val(rsdata.Item("tb1_J0102") + 0).ToString("#,0") : HJERRW(292, OUTCNT) = If(rsdata.Item("tb1_J0101") + 0 > rsdata.Item("tb1_J0102") + 0, "○", "△")
                    HJERRW(53, OUTCNT) = If(((rsdata.Item("tb1_J0111") + 0 <> 0) And (rsdata.Item("tb1_J0112") + 0 <> 0)), 番号 & "48", "") : HJERRW(133, OUTCNT) = Val(rsdata.Item("tb1_J0111") + 0).ToString("#,0") : HJERRW(213, OUTCNT) = Val(rsdata.Item("tb1_J0112") + 0).ToString("#,0") : HJERRW(293, OUTCNT) = If(rsdata.Item("tb1_J0111") + 0 > rsdata.Item("tb1_J0112") + 0, "○", "△")
                    ' Checks 49 and 50 compare a total with the sum of four fields. For example,
                    ' fields of 10, 20, 30 and 40 need a total of 100, otherwise the mark is ×.
                    HJERRW(54, OUTCNT) = 番号 & "49" : HJERRW(134, OUTCNT) = Val(rsdata.Item("tb1_J0191") + 0).ToString("#,0") : HJERRW(214, OUTCNT) = Val(rsdata.Item("tb1_J0061") + rsdata.Item("tb1_J0121") + rsdata.Item("tb1_J0151") + rsdata.Item("tb1_J0181") + 0).ToString("#,0") : HJERRW(294, OUTCNT) = If(rsdata.Item("tb1_J0191") + 0 = rsdata.Item("tb1_J0061") + rsdata.Item("tb1_J0121") + rsdata.Item("tb1_J0151") + rsdata.Item("tb1_J0181") + 0, "○", "×")
                    ' Check 50 applies the same rule to J0192 against J0062, J0122, J0152 and
                    ' J0182; row 215 shows the computed sum, not a detail figure.
                    HJERRW(55, OUTCNT) = 番号 & "50" : HJERRW(135, OUTCNT) = Val(rsdata.Item("tb1_J0192") + 0).ToString("#,0") : HJERRW(215, OUTCNT) = Val(rsdata.Item("tb1_J0062") + rsdata.Item("tb1_J0122") + rsdata.Item("tb1_J0152") + rsdata.Item("tb1_J0182") + 0).ToString("#,0") : HJERRW(295, OUTCNT) = If(rsdata.Item("tb1_J0192") + 0 = rsdata.Item("tb1_J0062") + rsdata.Item("tb1_J0122") + rsdata.Item("tb1_J0152") + rsdata.Item("tb1_J0182") + 0, "○", "×")
                    ' Checks 51 to 54 apply the same sign rule as checks 20 to 24.
                    HJERRW(56, OUTCNT) = 番号 & "51" : HJERRW(136, OUTCNT) = Val(rsdata.Item("tb1_J0133") + 0).ToString("#,0") : HJERRW(216, OUTCNT) = Val(0).ToString("#,0") : HJERRW(296, OUTCNT) = If(rsdata.Item("tb1_J0133") + 0 >= 0, "○", "△")
                    HJERRW(57, OUTCNT) = 番号 & "52" : HJERRW(137, OUTCNT) = Val(rsdata.Item("tb1_J0143") + 0).ToString("#,0") : HJERRW(217, OUTCNT) = Val(0).ToString("#,0") : HJERRW(297, OUTCNT) = If(rsdata.Item("tb1_J0143") + 0 >= 0, "○", "△")
                    HJERRW(58, OUTCNT) = 番号 & "53" : HJERRW(138, OUTCNT) = Val(rsdata.Item("tb1_J0163") + 0).ToString("#,0") : HJERRW(218, OUTCNT) = Val(0).ToString("#,0") : HJERRW(298, OUTCNT) = If(rsdata.Item("tb1_J0163") + 0 >= 0, "○", "△")
                    HJERRW(59, OUTCNT) = 番号 & "54" : HJERRW(139, OUTCNT) = Val(rsdata.Item("tb1_J0173") + 0).ToString("#,0") : HJERRW(219, OUTCNT) = Val(0).ToString("#,0") : HJERRW(299, OUTCNT) = If(rsdata.Item("tb1_J0173") + 0 >= 0, "○", "△")
                    ' Checks 55 to 58 apply the same at-least rule as checks 25 to 29.
                    HJERRW(60, OUTCNT) = 番号 & "55" : HJERRW(140, OUTCNT) = Val(rsdata.Item("tb1_J0131") + 0).ToString("#,0") : HJERRW(220, OUTCNT) = Val(rsdata.Item("tb1_J0137") + 0).ToString("#,0") : HJERRW(300, OUTCNT) = If(rsdata.Item("tb1_J0131") + 0 >= rsdata.Item("tb1_J0137") + 0, "○", "△")
                    HJERRW(61, OUTCNT) = 番号 & "56" : HJERRW(141, OUTCNT) = Val(rsdata.Item("tb1_J0141") + 0).ToString("#,0") : HJERRW(221, OUTCNT) = Val(rsdata.Item("tb1_J0147") + 0).ToString("#,0") : HJERRW(301, OUTCNT) = If(rsdata.Item("tb1_J0141") + 0 >= rsdata.Item("tb1_J0147") + 0, "○", "△")
                    HJERRW(62, OUTCNT) = 番号 & "57" : HJERRW(142, OUTCNT) = Val(rsdata.Item("tb1_J0161") + 0).ToString("#,0") : HJERRW(222, OUTCNT) = Val(rsdata.Item("tb1_J0167") + 0).ToString("#,0") : HJERRW(302, OUTCNT) = If(rsdata.Item("tb1_J0161") + 0 >= rsdata.Item("tb1_J0167") + 0, "○", "△")
                    ' Check 58 writes the last rows, 63, 143, 223 and 303; another check would
                    ' continue at 64, 144, 224 and 304, still inside the 400 bound.
                    HJERRW(63, OUTCNT) = 番号 & "58" : HJERRW(143, OUTCNT) = Val(rsdata.Item("tb1_J0171") + 0).ToString("#,0") : HJERRW(223, OUTCNT) = Val(rsdata.Item("tb1_J0177") + 0).ToString("#,0") : HJERRW(303, OUTCNT) = If(rsdata.Item("tb1_J0171") + 0 >= rsdata.Item("tb1_J0177") + 0, "○", "△")
                Loop
            End If
            ' Setting rsdata to Nothing right after Dispose tells the Finally block that the
            ' reader is already closed.
            rsdata.Dispose()
            rsdata = Nothing

        Catch ex As Exception
            ' The message gets the method name and g区分, and the original exception is kept as the
            ' inner exception. Grid columns already added are not removed.
            Throw New Exception("J070111CHK(" & g区分 & ") " & ex.Message, ex)
        Finally
            ' This disposes the reader only when an exception was thrown before the normal
            ' dispose; the normal path has already set rsdata to Nothing, so the reader is never
            ' disposed twice.
            If rsdata IsNot Nothing Then
                rsdata.Dispose()
            End If
        End Try
        ' This is reached only when no exception escaped the Try, so the False set before it is
        ' replaced here.
        J070111CHK = True
        Return J070111CHK
    End Function

End Class
