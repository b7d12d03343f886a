' Compares one form's figures in JISY0923 with the matching JISY08F22E row and with rules among
' its own columns, and records every result in the shared HJERRW array. J07024CHK builds a single
' SELECT that left-joins the two tables on NENDO, TCD and HCD. The query is filtered by gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the g選択 argument. For each row it copies the tb2 figures into a
' string array, converts them to decimals and computes nine rounded ratios. It then raises the
' shared counter OUTCNT and appends one column to HJERRW, holding header values plus a code,
' figure, expected value and mark for each numbered item. HJERRW and OUTCNT are only extended
' here, so the columns written by successive check routines pile up in call order.
Option Explicit On
Imports System.Data.Odbc
Imports System.Web

Partial Public Class ClsCheck

    '     <summary>
    '  様式第７－２（その４）
    '  （２）保険給付
    '     </summary>
    Public Function J07024CHK(ByVal g選択 As Integer) As Boolean

        ' Adds one column to the shared HJERRW table for each tb1 row that matches the selection.
        ' The column holds every checked figure, its expected value or range, and a mark: ○ pass,
        ' × mismatch against tb2 or a total, △ failed plausibility test.
        Dim dbRD As OdbcDataReader = Nothing
        ' The statement is built by appending fragments. Each select-list fragment after the first
        ' starts with a comma, and the FROM, JOIN and WHERE fragments start with a space, so the
        ' pieces join into one statement; reordering lines changes the select list but not how the
        ' loop reads it, since the loop reads by alias.
        Dim strSQL As String = ""

        '*****************************
        strSQL = "SELECT "
        ' Every column gets a tb1_ or tb2_ alias because J0151 exists in both tables. Reading by
        ' alias keeps the two apart.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        ' TUKI is the only tb1 column the loop tests for DBNull before use; every other tb1 figure
        ' goes straight into arithmetic or comparison.
        strSQL = strSQL & ", tb1.TUKI As tb1_TUKI"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        ' J0001 is used only by item 1, where it must equal tb2.J0151 exactly.
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        ' J0011 serves three checks: it is the divisor of the item 59 ratio J0012 / J0011, it
        ' decides whether the item 59 code row is filled, and in item 25 it must be at least
        ' J0017.
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        ' J0013 feeds only the item 20 sign test.
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        ' J0021 is compared with tb2.J1501 in item 2, must be at least J0027 in item 26, and is
        ' the divisor of the item 60 ratio.
        strSQL = strSQL & ", tb1.J0021 As tb1_J0021"
        strSQL = strSQL & ", tb1.J0022 As tb1_J0022"
        ' J0023 appears twice: equality with tb2.J1503 in item 4 and the sign test in item 21.
        strSQL = strSQL & ", tb1.J0023 As tb1_J0023"
        ' J0025 to J0029 map in order onto tb2 J1504, J1505, J1506, J1508 and J1509 for items 6 to
        ' 10; no J1507 is selected.
        strSQL = strSQL & ", tb1.J0025 As tb1_J0025"
        strSQL = strSQL & ", tb1.J0026 As tb1_J0026"
        strSQL = strSQL & ", tb1.J0027 As tb1_J0027"
        strSQL = strSQL & ", tb1.J0028 As tb1_J0028"
        strSQL = strSQL & ", tb1.J0029 As tb1_J0029"
        ' J0031 is the divisor of the item 61 ratio and must be at least J0037 in item 27, while
        ' J0033 is only sign-tested in item 22.
        strSQL = strSQL & ", tb1.J0031 As tb1_J0031"
        strSQL = strSQL & ", tb1.J0032 As tb1_J0032"
        strSQL = strSQL & ", tb1.J0033 As tb1_J0033"
        strSQL = strSQL & ", tb1.J0037 As tb1_J0037"
        ' J0041 to J0043 match tb2 J2501 to J2503 in items 11 to 13, and J0045 to J0049 match
        ' J2504, J2505, J2506, J2508 and J2509 in items 15 to 19. J0041 and J0047 meet again in
        ' item 28, and J0043 again in item 23.
        strSQL = strSQL & ", tb1.J0041 As tb1_J0041"
        strSQL = strSQL & ", tb1.J0042 As tb1_J0042"
        strSQL = strSQL & ", tb1.J0043 As tb1_J0043"
        strSQL = strSQL & ", tb1.J0045 As tb1_J0045"
        strSQL = strSQL & ", tb1.J0046 As tb1_J0046"
        strSQL = strSQL & ", tb1.J0047 As tb1_J0047"
        strSQL = strSQL & ", tb1.J0048 As tb1_J0048"
        strSQL = strSQL & ", tb1.J0049 As tb1_J0049"
        ' The J005x group has no tb2 comparison: J0051 must be at least J0057 in item 29, J0052 /
        ' J0051 gives the item 63 ratio, and J0053 is sign-tested in item 24.
        strSQL = strSQL & ", tb1.J0051 As tb1_J0051"
        strSQL = strSQL & ", tb1.J0052 As tb1_J0052"
        strSQL = strSQL & ", tb1.J0053 As tb1_J0053"
        strSQL = strSQL & ", tb1.J0057 As tb1_J0057"
        ' J0061 and J0062 are used only as addends in the totals of items 49 and 50, together with
        ' the 12x, 15x and 18x pairs.
        strSQL = strSQL & ", tb1.J0061 As tb1_J0061"
        strSQL = strSQL & ", tb1.J0062 As tb1_J0062"
        ' J0071 and J0072 are used only in item 44, where the first must be strictly larger than
        ' the second.
        strSQL = strSQL & ", tb1.J0071 As tb1_J0071"
        strSQL = strSQL & ", tb1.J0072 As tb1_J0072"
        ' J0081 to J0089 are compared with tb2 J35xx in items 30 to 36. J0081 and J0082 also form
        ' the strict comparison of item 45.
        strSQL = strSQL & ", tb1.J0081 As tb1_J0081"
        strSQL = strSQL & ", tb1.J0082 As tb1_J0082"
        strSQL = strSQL & ", tb1.J0083 As tb1_J0083"
        strSQL = strSQL & ", tb1.J0085 As tb1_J0085"
        strSQL = strSQL & ", tb1.J0086 As tb1_J0086"
        strSQL = strSQL & ", tb1.J0088 As tb1_J0088"
        strSQL = strSQL & ", tb1.J0089 As tb1_J0089"
        ' J0091 and J0092 appear only in item 46.
        strSQL = strSQL & ", tb1.J0091 As tb1_J0091"
        strSQL = strSQL & ", tb1.J0092 As tb1_J0092"
        ' J0101 to J0109 pair with tb2 J45xx in items 37 to 43, and J0101 and J0102 meet again in
        ' item 47.
        strSQL = strSQL & ", tb1.J0101 As tb1_J0101"
        strSQL = strSQL & ", tb1.J0102 As tb1_J0102"
        strSQL = strSQL & ", tb1.J0103 As tb1_J0103"
        strSQL = strSQL & ", tb1.J0105 As tb1_J0105"
        strSQL = strSQL & ", tb1.J0106 As tb1_J0106"
        strSQL = strSQL & ", tb1.J0108 As tb1_J0108"
        strSQL = strSQL & ", tb1.J0109 As tb1_J0109"
        ' J0111 and J0112 are used only in item 48.
        strSQL = strSQL & ", tb1.J0111 As tb1_J0111"
        strSQL = strSQL & ", tb1.J0112 As tb1_J0112"
        ' J0121 and J0122 are only addends of the item 49 and item 50 totals.
        strSQL = strSQL & ", tb1.J0121 As tb1_J0121"
        strSQL = strSQL & ", tb1.J0122 As tb1_J0122"
        ' From J0131 on, each group repeats the J001x pattern without any tb2 comparison. The x1
        ' column must be at least the x7 column, the x3 column is sign-tested, and x2 / x1 gives a
        ' ratio. For J013x these are items 55, 51 and 69; J014x, J016x and J017x follow as 56, 52,
        ' 70 / 57, 53, 71 / 58, 54, 72.
        strSQL = strSQL & ", tb1.J0131 As tb1_J0131"
        strSQL = strSQL & ", tb1.J0132 As tb1_J0132"
        strSQL = strSQL & ", tb1.J0133 As tb1_J0133"
        strSQL = strSQL & ", tb1.J0137 As tb1_J0137"
        strSQL = strSQL & ", tb1.J0141 As tb1_J0141"
        strSQL = strSQL & ", tb1.J0142 As tb1_J0142"
        strSQL = strSQL & ", tb1.J0143 As tb1_J0143"
        strSQL = strSQL & ", tb1.J0147 As tb1_J0147"
        ' tb1_J0151 is only an addend of the item 49 total, while the tb2 column of the same name
        ' supplies item 1's expected value.
        strSQL = strSQL & ", tb1.J0151 As tb1_J0151"
        strSQL = strSQL & ", tb1.J0152 As tb1_J0152"
        strSQL = strSQL & ", tb1.J0161 As tb1_J0161"
        strSQL = strSQL & ", tb1.J0162 As tb1_J0162"
        strSQL = strSQL & ", tb1.J0163 As tb1_J0163"
        strSQL = strSQL & ", tb1.J0167 As tb1_J0167"
        strSQL = strSQL & ", tb1.J0171 As tb1_J0171"
        strSQL = strSQL & ", tb1.J0172 As tb1_J0172"
        strSQL = strSQL & ", tb1.J0173 As tb1_J0173"
        strSQL = strSQL & ", tb1.J0177 As tb1_J0177"
        strSQL = strSQL & ", tb1.J0181 As tb1_J0181"
        strSQL = strSQL & ", tb1.J0182 As tb1_J0182"
        ' J0191 and J0192 are the figures whose sums are checked in items 49 and 50.
        strSQL = strSQL & ", tb1.J0191 As tb1_J0191"
        strSQL = strSQL & ", tb1.J0192 As tb1_J0192"
        '----
        strSQL = strSQL & ", tb2.J0151 As tb2_J0151"
        ' Each tb2 column is copied by its alias into a fixed Arr slot in the loop. Adding or
        ' removing one means changing that slot table and the WJ variables, which read the slots
        ' by index.
        strSQL = strSQL & ", tb2.J1501 As tb2_J1501"
        strSQL = strSQL & ", tb2.J1502 As tb2_J1502"
        strSQL = strSQL & ", tb2.J1503 As tb2_J1503"
        strSQL = strSQL & ", tb2.J1504 As tb2_J1504"
        strSQL = strSQL & ", tb2.J1505 As tb2_J1505"
        strSQL = strSQL & ", tb2.J1506 As tb2_J1506"
        strSQL = strSQL & ", tb2.J1508 As tb2_J1508"
        strSQL = strSQL & ", tb2.J1509 As tb2_J1509"
        ' The J25xx columns fill Arr slots 9 to 16 and serve as expected values for items 11 to 13
        ' and 15 to 19.
        strSQL = strSQL & ", tb2.J2501 As tb2_J2501"
        strSQL = strSQL & ", tb2.J2502 As tb2_J2502"
        strSQL = strSQL & ", tb2.J2503 As tb2_J2503"
        strSQL = strSQL & ", tb2.J2504 As tb2_J2504"
        strSQL = strSQL & ", tb2.J2505 As tb2_J2505"
        strSQL = strSQL & ", tb2.J2506 As tb2_J2506"
        strSQL = strSQL & ", tb2.J2508 As tb2_J2508"
        strSQL = strSQL & ", tb2.J2509 As tb2_J2509"
        ' J35xx columns, with no J3506, fill slots 17 to 23 for items 30 to 36. J45xx columns,
        ' with no J4506, fill slots 24 to 30 for items 37 to 43.
        strSQL = strSQL & ", tb2.J3501 As tb2_J3501"
        strSQL = strSQL & ", tb2.J3502 As tb2_J3502"
        strSQL = strSQL & ", tb2.J3503 As tb2_J3503"
        strSQL = strSQL & ", tb2.J3504 As tb2_J3504"
        strSQL = strSQL & ", tb2.J3505 As tb2_J3505"
        strSQL = strSQL & ", tb2.J3508 As tb2_J3508"
        strSQL = strSQL & ", tb2.J3509 As tb2_J3509"
        strSQL = strSQL & ", tb2.J4501 As tb2_J4501"
        strSQL = strSQL & ", tb2.J4502 As tb2_J4502"
        strSQL = strSQL & ", tb2.J4503 As tb2_J4503"
        strSQL = strSQL & ", tb2.J4504 As tb2_J4504"
        strSQL = strSQL & ", tb2.J4505 As tb2_J4505"
        strSQL = strSQL & ", tb2.J4508 As tb2_J4508"
        strSQL = strSQL & ", tb2.J4509 As tb2_J4509"
        '----
        strSQL = strSQL & " FROM JISY0923 As tb1 "
        ' LEFT JOIN keeps tb1 rows that have no tb2 match. Their tb2 columns arrive as DBNull, so
        ' every comparison against tb2 then uses 0. A key (NENDO, TCD, HCD) repeated in tb2
        ' repeats the tb1 row and adds one result column per copy.
        strSQL = strSQL & " LEFT JOIN JISY08F22E As tb2"
        ' A filter on a tb2 column placed in the WHERE clause would drop the rows where tb2 is
        ' null, turning this outer join into an inner one; conditions on tb2 belong in this ON
        ' clause.
        strSQL = strSQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' AND binds tighter than OR. With g選択 = 0 only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is checked.
        ' With 1, every insurer whose 保険者マスタ row has SEL = 1 is checked. Any other value matches
        ' nothing. The subquery must return at most one row per TCD and HCD, or the database
        ' rejects it. The numeric range limits HCD to 1 through 299 inclusive.
        strSQL = strSQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        ' The query, every read and every cast run inside this Try. A failure part way through is
        ' rewrapped by the Catch, while the columns already appended to HJERRW, including a partly
        ' filled current one, stay in place together with the raised OUTCNT.
        Try

            ' The reader is consumed forward only, one row per Read, and is closed either by the
            ' Dispose after the loop or in Finally.
            dbRD = dbj.ExecuteSql2(strSQL)
            ' When no row matches, OUTCNT and HJERRW stay untouched and the function still returns
            ' True.
            If dbRD.HasRows = True Then
                ' Read moves to the next row and returns False after the last one, which ends the
                ' loop.
                Do Until dbRD.Read = False

                    ' Converting NENDO to Date throws when the stored value cannot be read as a
                    ' date, and that sends the whole run to the Catch.
                    Dim dNENDO As Date = dbRD("tb1_NENDO")

                    ' Slots 0 to 30 take the tb2 columns in the order they are selected. Each slot
                    ' starts as "0", so a null value reads as 0 through Val below. Slot 31 keeps
                    ' "0".
                    Dim Arr(31) As String
                    ' All 32 slots are reset for each row, so a value from the previous row never
                    ' carries over when a tb2 column is null in the next one.
                    For I As Integer = 0 To 31
                        Arr(I) = "0"
                    Next

                    ' A row is current whenever the loop body runs, so this test holds and each
                    ' tb2 column below is examined.
                    If dbRD.HasRows = True Then
                        ' Assigning a reader value to a String slot turns it into text in the
                        ' current culture. Val later reads that text back and accepts only a
                        ' period as the decimal point.
                        If IsDBNull(dbRD("tb2_J0151")) = False Then
                            Arr(0) = dbRD("tb2_J0151")
                        End If

                        ' Slots 1 to 8 take J1501 to J1509 in turn, skipping J1507, so J1508 lands
                        ' in slot 7 and J1509 in slot 8.
                        If IsDBNull(dbRD("tb2_J1501")) = False Then
                            Arr(1) = dbRD("tb2_J1501")
                        End If

                        If IsDBNull(dbRD("tb2_J1502")) = False Then
                            Arr(2) = dbRD("tb2_J1502")
                        End If

                        If IsDBNull(dbRD("tb2_J1503")) = False Then
                            Arr(3) = dbRD("tb2_J1503")
                        End If

                        If IsDBNull(dbRD("tb2_J1504")) = False Then
                            Arr(4) = dbRD("tb2_J1504")
                        End If

                        If IsDBNull(dbRD("tb2_J1505")) = False Then
                            Arr(5) = dbRD("tb2_J1505")
                        End If

                        If IsDBNull(dbRD("tb2_J1506")) = False Then
                            Arr(6) = dbRD("tb2_J1506")
                        End If

                        If IsDBNull(dbRD("tb2_J1508")) = False Then
                            Arr(7) = dbRD("tb2_J1508")
                        End If

                        If IsDBNull(dbRD("tb2_J1509")) = False Then
                            Arr(8) = dbRD("tb2_J1509")
                        End If

                        ' Slots 9 to 16 take the J25xx columns with the same gap, so J2508 lands
                        ' in slot 15 and J2509 in slot 16.
                        If IsDBNull(dbRD("tb2_J2501")) = False Then
                            Arr(9) = dbRD("tb2_J2501")
                        End If

                        If IsDBNull(dbRD("tb2_J2502")) = False Then
                            Arr(10) = dbRD("tb2_J2502")
                        End If

                        If IsDBNull(dbRD("tb2_J2503")) = False Then
                            Arr(11) = dbRD("tb2_J2503")
                        End If

                        If IsDBNull(dbRD("tb2_J2504")) = False Then
                            Arr(12) = dbRD("tb2_J2504")
                        End If

                        If IsDBNull(dbRD("tb2_J2505")) = False Then
                            Arr(13) = dbRD("tb2_J2505")
                        End If

                        If IsDBNull(dbRD("tb2_J2506")) = False Then
                            Arr(14) = dbRD("tb2_J2506")
                        End If

                        If IsDBNull(dbRD("tb2_J2508")) = False Then
                            Arr(15) = dbRD("tb2_J2508")
                        End If

                        If IsDBNull(dbRD("tb2_J2509")) = False Then
                            Arr(16) = dbRD("tb2_J2509")
                        End If

                        ' The J35xx and J45xx groups also skip their 06 column, so each fills
                        ' seven slots: 17 to 23 and 24 to 30.
                        If IsDBNull(dbRD("tb2_J3501")) = False Then
                            Arr(17) = dbRD("tb2_J3501")
                        End If

                        If IsDBNull(dbRD("tb2_J3502")) = False Then
                            Arr(18) = dbRD("tb2_J3502")
                        End If

                        If IsDBNull(dbRD("tb2_J3503")) = False Then
                            Arr(19) = dbRD("tb2_J3503")
                        End If

                        If IsDBNull(dbRD("tb2_J3504")) = False Then
                            Arr(20) = dbRD("tb2_J3504")
                        End If

                        If IsDBNull(dbRD("tb2_J3505")) = False Then
                            Arr(21) = dbRD("tb2_J3505")
                        End If

                        If IsDBNull(dbRD("tb2_J3508")) = False Then
                            Arr(22) = dbRD("tb2_J3508")
                        End If

                        If IsDBNull(dbRD("tb2_J3509")) = False Then
                            Arr(23) = dbRD("tb2_J3509")
                        End If

                        If IsDBNull(dbRD("tb2_J4501")) = False Then
                            Arr(24) = dbRD("tb2_J4501")
                        End If

                        If IsDBNull(dbRD("tb2_J4502")) = False Then
                            Arr(25) = dbRD("tb2_J4502")
                        End If

                        If IsDBNull(dbRD("tb2_J4503")) = False Then
                            Arr(26) = dbRD("tb2_J4503")
                        End If

                        If IsDBNull(dbRD("tb2_J4504")) = False Then
                            Arr(27) = dbRD("tb2_J4504")
                        End If

                        If IsDBNull(dbRD("tb2_J4505")) = False Then
                            Arr(28) = dbRD("tb2_J4505")
                        End If

                        If IsDBNull(dbRD("tb2_J4508")) = False Then
                            Arr(29) = dbRD("tb2_J4508")
                        End If

                        If IsDBNull(dbRD("tb2_J4509")) = False Then
                            Arr(30) = dbRD("tb2_J4509")
                        End If
                    End If

                    ' Each ratio divides the second column by the first and rounds to two places,
                    ' with a midpoint going to the even digit. The If evaluates the division only
                    ' when the divisor is nonzero; otherwise the ratio is 0. Example: 85 / 100
                    ' gives 0.85. 1995 / 2000 gives 0.9975, which rounds to 1.00 and then fails
                    ' the below-1 test.
                    Dim OJ0011 As Decimal = If(dbRD("tb1_J0011") <> 0, Math.Round(CDec(dbRD("tb1_J0012") / dbRD("tb1_J0011")), 2, MidpointRounding.ToEven), 0)
                    ' The same rule gives the ratios for the 2x, 3x, 4x and 5x groups and then for
                    ' 13x, 14x, 16x and 17x. Each ratio is used by exactly one range check from
                    ' item 59 on, so a change here affects only that item.
                    Dim OJ0021 As Decimal = If(dbRD("tb1_J0021") <> 0, Math.Round(CDec(dbRD("tb1_J0022") / dbRD("tb1_J0021")), 2, MidpointRounding.ToEven), 0)
                    Dim OJ0031 As Decimal = If(dbRD("tb1_J0031") <> 0, Math.Round(CDec(dbRD("tb1_J0032") / dbRD("tb1_J0031")), 2, MidpointRounding.ToEven), 0)
                    Dim OJ0041 As Decimal = If(dbRD("tb1_J0041") <> 0, Math.Round(CDec(dbRD("tb1_J0042") / dbRD("tb1_J0041")), 2, MidpointRounding.ToEven), 0)
                    Dim OJ0051 As Decimal = If(dbRD("tb1_J0051") <> 0, Math.Round(CDec(dbRD("tb1_J0052") / dbRD("tb1_J0051")), 2, MidpointRounding.ToEven), 0)
                    Dim OJ0131 As Decimal = If(dbRD("tb1_J0131") <> 0, Math.Round(CDec(dbRD("tb1_J0132") / dbRD("tb1_J0131")), 2, MidpointRounding.ToEven), 0)
                    Dim OJ0141 As Decimal = If(dbRD("tb1_J0141") <> 0, Math.Round(CDec(dbRD("tb1_J0142") / dbRD("tb1_J0141")), 2, MidpointRounding.ToEven), 0)
                    Dim OJ0161 As Decimal = If(dbRD("tb1_J0161") <> 0, Math.Round(CDec(dbRD("tb1_J0162") / dbRD("tb1_J0161")), 2, MidpointRounding.ToEven), 0)
                    Dim OJ0171 As Decimal = If(dbRD("tb1_J0171") <> 0, Math.Round(CDec(dbRD("tb1_J0172") / dbRD("tb1_J0171")), 2, MidpointRounding.ToEven), 0)

                    ' Val reads the leading number of each string and returns a Double, which is
                    ' then stored as Decimal.
                    Dim WJ0151 As Decimal = Val(Arr(0))
                    ' WJ0151 is the expected value for item 1. WJ1501 onward follow Arr slots 1 to
                    ' 30 in order, and each variable is named after the tb2 column copied into its
                    ' slot.
                    Dim WJ1501 As Decimal = Val(Arr(1))
                    Dim WJ1502 As Decimal = Val(Arr(2))
                    Dim WJ1503 As Decimal = Val(Arr(3))
                    Dim WJ1504 As Decimal = Val(Arr(4))
                    Dim WJ1505 As Decimal = Val(Arr(5))
                    Dim WJ1506 As Decimal = Val(Arr(6))
                    Dim WJ1508 As Decimal = Val(Arr(7))
                    Dim WJ1509 As Decimal = Val(Arr(8))
                    Dim WJ2501 As Decimal = Val(Arr(9))
                    Dim WJ2502 As Decimal = Val(Arr(10))
                    Dim WJ2503 As Decimal = Val(Arr(11))
                    Dim WJ2504 As Decimal = Val(Arr(12))
                    Dim WJ2505 As Decimal = Val(Arr(13))
                    Dim WJ2506 As Decimal = Val(Arr(14))
                    Dim WJ2508 As Decimal = Val(Arr(15))
                    Dim WJ2509 As Decimal = Val(Arr(16))
                    Dim WJ3501 As Decimal = Val(Arr(17))
                    Dim WJ3502 As Decimal = Val(Arr(18))
                    Dim WJ3503 As Decimal = Val(Arr(19))
                    Dim WJ3504 As Decimal = Val(Arr(20))
                    Dim WJ3505 As Decimal = Val(Arr(21))
                    Dim WJ3508 As Decimal = Val(Arr(22))
                    Dim WJ3509 As Decimal = Val(Arr(23))
                    Dim WJ4501 As Decimal = Val(Arr(24))
                    Dim WJ4502 As Decimal = Val(Arr(25))
                    Dim WJ4503 As Decimal = Val(Arr(26))
                    Dim WJ4504 As Decimal = Val(Arr(27))
                    Dim WJ4505 As Decimal = Val(Arr(28))
                    Dim WJ4508 As Decimal = Val(Arr(29))
                    Dim WJ4509 As Decimal = Val(Arr(30))

                    '<<目次>>
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so the first bound must
                    ' stay 400 in every routine that fills HJERRW; a different first bound throws
                    ' at run time. OUTCNT is raised first, so each matching row gets a new column
                    ' of its own and the columns already written are kept.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    '--共通項目
                    'データ年月,都道府県番号,保険者番号,様式番号,様式名,帳票CD
                    HJERRW(0, OUTCNT) = dbRD("tb1_NENDO")
                    ' TUKI may be null. It is then stored as an empty string, so that row always
                    ' holds text.
                    If IsDBNull(dbRD("tb1_TUKI")) = False Then
                        ' TUKI is stored with whatever type the reader returns; only the null case
                        ' is turned into text.
                        HJERRW(1, OUTCNT) = dbRD("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    ' Rows 0, 2 and 3 repeat the NENDO, TCD and HCD key on which tb1 and tb2 were
                    ' joined. These rows tell apart the columns produced for different insurers
                    ' when g選択 is 1.
                    HJERRW(2, OUTCNT) = dbRD("tb1_TCD")
                    HJERRW(3, OUTCNT) = dbRD("tb1_HCD")
                    ' Row 4 holds the fixed number 304 and row 5 the form label; both are the same
                    ' in every column this routine adds.
                    HJERRW(4, OUTCNT) = 304
                    HJERRW(5, OUTCNT) = "様式第７－２（その４）"
                    ' Row 6 doubles as the code row of item 1. Rows follow the suffix of each
                    ' check code: code EJ724nn uses row 5+nn for the code, 85+nn for the figure,
                    ' 165+nn for the expected value and 245+nn for the mark. EJ72401 lands in rows
                    ' 6, 86, 166 and 246, and EJ72467 in rows 72, 152, 232 and 312.
                    HJERRW(6, OUTCNT) = "EJ72401"

                    '---1
                    HJERRW(86, OUTCNT) = Val(dbRD("tb1_J0001") + 0).ToString("#,0.00000000")
                    ' The figure and expected value are shown to only eight places, but the mark
                    ' compares the unrounded values. Two numbers that look equal here can
                    ' therefore still mark ×.
                    HJERRW(166, OUTCNT) = Val(WJ0151).ToString("#,0.00000000")
                    ' Equality checks have no tolerance, so 100 against 100.0001 marks × (error)
                    ' and only an exact match marks ○. Item 1 alone shows eight decimal places.
                    HJERRW(246, OUTCNT) = If(dbRD("tb1_J0001") + 0 = WJ0151, "○", "×")

                    '---2
                    HJERRW(7, OUTCNT) = "EJ72402"
                    ' Other figures show whole numbers with the culture's group separator, so
                    ' 1234567 shows as 1,234,567 where commas are used. The Val wrapper converts
                    ' each figure to Double before formatting.
                    HJERRW(87, OUTCNT) = Val(dbRD("tb1_J0021") + 0).ToString("#,0")
                    ' Items 2 to 4 pair J0021, J0022 and J0023 with WJ1501 to WJ1503, taken from
                    ' Arr slots 1 to 3.
                    HJERRW(167, OUTCNT) = Val(WJ1501).ToString("#,0")
                    ' The + 0 makes the reader value a number before the comparison. A value that
                    ' arrives as text is converted to Double by that addition, so the test never
                    ' becomes a string comparison.
                    HJERRW(247, OUTCNT) = If(dbRD("tb1_J0021") + 0 = WJ1501, "○", "×")

                    '---3
                    HJERRW(8, OUTCNT) = "EJ72403"
                    HJERRW(88, OUTCNT) = Val(dbRD("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(WJ1502).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(dbRD("tb1_J0022") + 0 = WJ1502, "○", "×")

                    '---4
                    HJERRW(9, OUTCNT) = "EJ72404"
                    HJERRW(89, OUTCNT) = Val(dbRD("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(WJ1503).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(dbRD("tb1_J0023") + 0 = WJ1503, "○", "×")

                    '---5
                    HJERRW(10, OUTCNT) = ""
                    ' Items 5 and 14 write empty strings into all four rows. This keeps the item
                    ' numbering and row positions aligned while showing no check.
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""

                    '---6
                    HJERRW(11, OUTCNT) = "EJ72406"
                    ' WJ1504 follows WJ1503 in slot order, so item 6 uses slot 4 even though item
                    ' 5 is blank and has no slot.
                    HJERRW(91, OUTCNT) = Val(dbRD("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(WJ1504).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(dbRD("tb1_J0025") + 0 = WJ1504, "○", "×")

                    '---7
                    HJERRW(12, OUTCNT) = "EJ72407"
                    HJERRW(92, OUTCNT) = Val(dbRD("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(WJ1505).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(dbRD("tb1_J0026") + 0 = WJ1505, "○", "×")

                    '---8
                    HJERRW(13, OUTCNT) = "EJ72408"
                    HJERRW(93, OUTCNT) = Val(dbRD("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(WJ1506).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(dbRD("tb1_J0027") + 0 = WJ1506, "○", "×")

                    '---9
                    HJERRW(14, OUTCNT) = "EJ72409"
                    HJERRW(94, OUTCNT) = Val(dbRD("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(WJ1508).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(dbRD("tb1_J0028") + 0 = WJ1508, "○", "×")

                    '---10
                    HJERRW(15, OUTCNT) = "EJ72410"
                    HJERRW(95, OUTCNT) = Val(dbRD("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(WJ1509).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(dbRD("tb1_J0029") + 0 = WJ1509, "○", "×")

                    '---11
                    HJERRW(16, OUTCNT) = "EJ72411"
                    ' Items 11 to 13 move to the J004x figures and the J25xx expected values in
                    ' slots 9 to 11.
                    HJERRW(96, OUTCNT) = Val(dbRD("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(WJ2501).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(dbRD("tb1_J0041") + 0 = WJ2501, "○", "×")

                    '---12
                    HJERRW(17, OUTCNT) = "EJ72412"
                    HJERRW(97, OUTCNT) = Val(dbRD("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(WJ2502).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(dbRD("tb1_J0042") + 0 = WJ2502, "○", "×")

                    '---13
                    HJERRW(18, OUTCNT) = "EJ72413"
                    HJERRW(98, OUTCNT) = Val(dbRD("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(WJ2503).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(dbRD("tb1_J0043") + 0 = WJ2503, "○", "×")

                    '---14
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""

                    '---15
                    HJERRW(20, OUTCNT) = "EJ72415"
                    ' Item 15 resumes with slot 12 after the blank item 14, mirroring items 6 to
                    ' 10 for the J004x group.
                    HJERRW(100, OUTCNT) = Val(dbRD("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(WJ2504).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(dbRD("tb1_J0045") + 0 = WJ2504, "○", "×")

                    '---16
                    HJERRW(21, OUTCNT) = "EJ72416"
                    HJERRW(101, OUTCNT) = Val(dbRD("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(WJ2505).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(dbRD("tb1_J0046") + 0 = WJ2505, "○", "×")

                    '---17
                    HJERRW(22, OUTCNT) = "EJ72417"
                    HJERRW(102, OUTCNT) = Val(dbRD("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(WJ2506).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(dbRD("tb1_J0047") + 0 = WJ2506, "○", "×")

                    '---18
                    HJERRW(23, OUTCNT) = "EJ72418"
                    HJERRW(103, OUTCNT) = Val(dbRD("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(WJ2508).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(dbRD("tb1_J0048") + 0 = WJ2508, "○", "×")

                    '---19
                    HJERRW(24, OUTCNT) = "EJ72419"
                    HJERRW(104, OUTCNT) = Val(dbRD("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(WJ2509).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(dbRD("tb1_J0049") + 0 = WJ2509, "○", "×")

                    '---20
                    HJERRW(25, OUTCNT) = "EJ72420"
                    ' Item 20 has no tb2 counterpart, so its expected row is a plain zero
                    ' formatted like the figures.
                    HJERRW(105, OUTCNT) = Val(dbRD("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    ' The expected column shows 0. A negative figure marks △ (warning); zero or
                    ' more passes. Items 21 to 24 apply the same test to J0023, J0033, J0043 and
                    ' J0053.
                    HJERRW(265, OUTCNT) = If(dbRD("tb1_J0013") + 0 >= 0, "○", "△")

                    '---21
                    HJERRW(26, OUTCNT) = "EJ72421"
                    HJERRW(106, OUTCNT) = Val(dbRD("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(dbRD("tb1_J0023") + 0 >= 0, "○", "△")

                    '---22
                    HJERRW(27, OUTCNT) = "EJ72422"
                    HJERRW(107, OUTCNT) = Val(dbRD("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(dbRD("tb1_J0033") + 0 >= 0, "○", "△")

                    '---23
                    HJERRW(28, OUTCNT) = "EJ72423"
                    ' J0043 is checked twice, against tb2 in item 13 and for sign here, so one
                    ' value can mark × there and △ here.
                    HJERRW(108, OUTCNT) = Val(dbRD("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(dbRD("tb1_J0043") + 0 >= 0, "○", "△")

                    '---24
                    HJERRW(29, OUTCNT) = "EJ72424"
                    HJERRW(109, OUTCNT) = Val(dbRD("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(dbRD("tb1_J0053") + 0 >= 0, "○", "△")

                    '---25
                    HJERRW(30, OUTCNT) = "EJ72425"
                    ' Item 25 shows J0011 in the figure row and J0017 in the expected row, so the
                    ' expected row holds a lower bound rather than a target. Example: 500 against
                    ' 520 marks △, while 500 against 500 marks ○.
                    HJERRW(110, OUTCNT) = Val(dbRD("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(dbRD("tb1_J0017") + 0).ToString("#,0")
                    ' J0011 must be at least J0017, else △; equal values pass. Items 26 to 29 pair
                    ' J0021, J0031, J0041 and J0051 with J0027, J0037, J0047 and J0057 the same
                    ' way.
                    HJERRW(270, OUTCNT) = If(dbRD("tb1_J0011") + 0 >= dbRD("tb1_J0017") + 0, "○", "△")

                    '---26
                    HJERRW(31, OUTCNT) = "EJ72426"
                    HJERRW(111, OUTCNT) = Val(dbRD("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(dbRD("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(dbRD("tb1_J0021") + 0 >= dbRD("tb1_J0027") + 0, "○", "△")

                    '---27
                    HJERRW(32, OUTCNT) = "EJ72427"
                    HJERRW(112, OUTCNT) = Val(dbRD("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(dbRD("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(dbRD("tb1_J0031") + 0 >= dbRD("tb1_J0037") + 0, "○", "△")

                    '---28
                    HJERRW(33, OUTCNT) = "EJ72428"
                    HJERRW(113, OUTCNT) = Val(dbRD("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(dbRD("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(dbRD("tb1_J0041") + 0 >= dbRD("tb1_J0047") + 0, "○", "△")

                    '---29
                    HJERRW(34, OUTCNT) = "EJ72429"
                    HJERRW(114, OUTCNT) = Val(dbRD("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(dbRD("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(dbRD("tb1_J0051") + 0 >= dbRD("tb1_J0057") + 0, "○", "△")

                    '---30
                    HJERRW(35, OUTCNT) = "EJ72430"
                    ' Items 30 to 43 compare tb1 figures with the tb2 columns J35xx and J45xx in
                    ' select order; any difference marks ×.
                    HJERRW(115, OUTCNT) = Val(dbRD("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(WJ3501).ToString("#,0")
                    ' J0081 is also tested against J0082 in item 45, so the same figure can pass
                    ' here and warn there.
                    HJERRW(275, OUTCNT) = If(dbRD("tb1_J0081") + 0 = WJ3501, "○", "×")

                    '---31
                    HJERRW(36, OUTCNT) = "EJ72431"
                    HJERRW(116, OUTCNT) = Val(dbRD("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(WJ3502).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(dbRD("tb1_J0082") + 0 = WJ3502, "○", "×")

                    '---32
                    HJERRW(37, OUTCNT) = "EJ72432"
                    HJERRW(117, OUTCNT) = Val(dbRD("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(WJ3503).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(dbRD("tb1_J0083") + 0 = WJ3503, "○", "×")

                    '---33
                    HJERRW(38, OUTCNT) = "EJ72433"
                    HJERRW(118, OUTCNT) = Val(dbRD("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(WJ3504).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(dbRD("tb1_J0085") + 0 = WJ3504, "○", "×")

                    '---34
                    HJERRW(39, OUTCNT) = "EJ72434"
                    HJERRW(119, OUTCNT) = Val(dbRD("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(WJ3505).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(dbRD("tb1_J0086") + 0 = WJ3505, "○", "×")

                    '---35
                    HJERRW(40, OUTCNT) = "EJ72435"
                    HJERRW(120, OUTCNT) = Val(dbRD("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(WJ3508).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(dbRD("tb1_J0088") + 0 = WJ3508, "○", "×")

                    '---36
                    HJERRW(41, OUTCNT) = "EJ72436"
                    HJERRW(121, OUTCNT) = Val(dbRD("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(WJ3509).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(dbRD("tb1_J0089") + 0 = WJ3509, "○", "×")

                    '---37
                    HJERRW(42, OUTCNT) = "EJ72437"
                    ' Items 37 to 43 take slots 24 to 30 (J45xx) in the same order that items 30
                    ' to 36 take slots 17 to 23.
                    HJERRW(122, OUTCNT) = Val(dbRD("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(WJ4501).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(dbRD("tb1_J0101") + 0 = WJ4501, "○", "×")

                    '---38
                    HJERRW(43, OUTCNT) = "EJ72438"
                    HJERRW(123, OUTCNT) = Val(dbRD("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(WJ4502).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(dbRD("tb1_J0102") + 0 = WJ4502, "○", "×")

                    '---39
                    HJERRW(44, OUTCNT) = "EJ72439"
                    HJERRW(124, OUTCNT) = Val(dbRD("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(WJ4503).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(dbRD("tb1_J0103") + 0 = WJ4503, "○", "×")

                    '---40
                    HJERRW(45, OUTCNT) = "EJ72440"
                    HJERRW(125, OUTCNT) = Val(dbRD("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(WJ4504).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(dbRD("tb1_J0105") + 0 = WJ4504, "○", "×")

                    '---41
                    HJERRW(46, OUTCNT) = "EJ72441"
                    HJERRW(126, OUTCNT) = Val(dbRD("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(WJ4505).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(dbRD("tb1_J0106") + 0 = WJ4505, "○", "×")

                    '---42
                    HJERRW(47, OUTCNT) = "EJ72442"
                    HJERRW(127, OUTCNT) = Val(dbRD("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(WJ4508).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(dbRD("tb1_J0108") + 0 = WJ4508, "○", "×")

                    '---43
                    HJERRW(48, OUTCNT) = "EJ72443"
                    HJERRW(128, OUTCNT) = Val(dbRD("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(WJ4509).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(dbRD("tb1_J0109") + 0 = WJ4509, "○", "×")

                    '*-----------------------------
                    '---44
                    HJERRW(49, OUTCNT) = If((dbRD("tb1_J0071") + 0) <> 0 And
                                            (dbRD("tb1_J0072") + 0) <> 0, "EJ72444", "")
                    ' The code row is filled only when both figures are nonzero, but the mark is
                    ' always computed. The test is strictly greater, so equal values, including
                    ' both zero, mark △. Items 45 to 48 follow the same rule.
                    HJERRW(129, OUTCNT) = Val(dbRD("tb1_J0071") + 0).ToString("#,0")
                    ' Items 44 to 48 put the first figure in the figure row and the second in the
                    ' expected row. Example: 300 and 200 mark ○, while 200 and 300 mark △; in both
                    ' cases the code row reads EJ72444 because both figures are nonzero.
                    HJERRW(209, OUTCNT) = Val(dbRD("tb1_J0072") + 0).ToString("#,0")
                    ' A zero J0072 with a positive J0071 marks ○ but leaves the code row empty,
                    ' because the code needs both figures nonzero.
                    HJERRW(289, OUTCNT) = If(dbRD("tb1_J0071") + 0 > dbRD("tb1_J0072") + 0, "○", "△")

                    '*-----------------------------
                    '---45
                    HJERRW(50, OUTCNT) = If((dbRD("tb1_J0081") + 0) <> 0 And
                                            (dbRD("tb1_J0082") + 0) <> 0, "EJ72445", "")
                    HJERRW(130, OUTCNT) = Val(dbRD("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(dbRD("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(dbRD("tb1_J0081") + 0 > dbRD("tb1_J0082") + 0, "○", "△")

                    '*-----------------------------
                    '---46
                    HJERRW(51, OUTCNT) = If((dbRD("tb1_J0091") + 0) <> 0 And
                                            (dbRD("tb1_J0092") + 0) <> 0, "EJ72446", "")
                    HJERRW(131, OUTCNT) = Val(dbRD("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(dbRD("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(dbRD("tb1_J0091") + 0 > dbRD("tb1_J0092") + 0, "○", "△")

                    '*-----------------------------
                    '---47
                    HJERRW(52, OUTCNT) = If((dbRD("tb1_J0101") + 0) <> 0 And
                                            (dbRD("tb1_J0102") + 0) <> 0, "EJ72447", "")
                    HJERRW(132, OUTCNT) = Val(dbRD("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(dbRD("tb1_J0102") + 0).ToString("#,0")
                    ' With J0101 = 50 and J0102 = 0 the mark is ○ and the code row stays empty;
                    ' with both at 0 the mark is △ and the code row is also empty.
                    HJERRW(292, OUTCNT) = If(dbRD("tb1_J0101") + 0 > dbRD("tb1_J0102") + 0, "○", "△")

                    '*-----------------------------
                    '---48
                    HJERRW(53, OUTCNT) = If((dbRD("tb1_J0111") + 0) <> 0 And
                                            (dbRD("tb1_J0112") + 0) <> 0, "EJ72448", "")
                    HJERRW(133, OUTCNT) = Val(dbRD("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(dbRD("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(dbRD("tb1_J0111") + 0 > dbRD("tb1_J0112") + 0, "○", "△")

                    '---49
                    HJERRW(54, OUTCNT) = "EJ72449"
                    ' Item 49 puts J0191 in the figure row and the recomputed sum of the four
                    ' addends in the expected row.
                    HJERRW(134, OUTCNT) = Val(dbRD("tb1_J0191") + 0).ToString("#,0")
                    ' J0191 must equal J0061 + J0121 + J0151 + J0181. For 10, 20, 30 and 40 the
                    ' expected value is 100. The columns must come back as numbers, because with
                    ' two string operands + joins text instead of adding.
                    HJERRW(214, OUTCNT) = Val(dbRD("tb1_J0061") + dbRD("tb1_J0121") + dbRD("tb1_J0151") + dbRD("tb1_J0181") + 0).ToString("#,0")
                    ' Example: J0191 = 100 with addends 10, 20, 30 and 41 shows 100 against 101
                    ' and marks ×.
                    HJERRW(294, OUTCNT) = If(dbRD("tb1_J0191") + 0 = dbRD("tb1_J0061") + dbRD("tb1_J0121") + dbRD("tb1_J0151") + dbRD("tb1_J0181") + 0, "○", "×")

                    '---50
                    HJERRW(55, OUTCNT) = "EJ72450"
                    HJERRW(135, OUTCNT) = Val(dbRD("tb1_J0192") + 0).ToString("#,0")
                    ' Same rule for the second column: J0192 must equal J0062 + J0122 + J0152 +
                    ' J0182, else ×.
                    HJERRW(215, OUTCNT) = Val(dbRD("tb1_J0062") + dbRD("tb1_J0122") + dbRD("tb1_J0152") + dbRD("tb1_J0182") + 0).ToString("#,0")
                    ' Each sum is written out twice, once for display and once for the mark.
                    ' Changing the addends in one expression without the other would show one
                    ' total and test another.
                    HJERRW(295, OUTCNT) = If(dbRD("tb1_J0192") + 0 = dbRD("tb1_J0062") + dbRD("tb1_J0122") + dbRD("tb1_J0152") + dbRD("tb1_J0182") + 0, "○", "×")

                    '---51
                    HJERRW(56, OUTCNT) = "EJ72451"
                    ' Items 51 to 54 apply the sign test to the x3 column of the 13x, 14x, 16x and
                    ' 17x groups: -1 marks △ and 0 marks ○.
                    HJERRW(136, OUTCNT) = Val(dbRD("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    ' Items 51 to 54 repeat the nonnegative test for J0133, J0143, J0163 and
                    ' J0173.
                    HJERRW(296, OUTCNT) = If(dbRD("tb1_J0133") + 0 >= 0, "○", "△")

                    '---52
                    HJERRW(57, OUTCNT) = "EJ72452"
                    HJERRW(137, OUTCNT) = Val(dbRD("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(dbRD("tb1_J0143") + 0 >= 0, "○", "△")

                    '---53
                    HJERRW(58, OUTCNT) = "EJ72453"
                    HJERRW(138, OUTCNT) = Val(dbRD("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(dbRD("tb1_J0163") + 0 >= 0, "○", "△")

                    '---54
                    HJERRW(59, OUTCNT) = "EJ72454"
                    HJERRW(139, OUTCNT) = Val(dbRD("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(dbRD("tb1_J0173") + 0 >= 0, "○", "△")

                    '---55
                    HJERRW(60, OUTCNT) = "EJ72455"
                    ' Item 55 example: J0131 = 80 and J0137 = 90 marks △; 90 and 90 marks ○.
                    HJERRW(140, OUTCNT) = Val(dbRD("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(dbRD("tb1_J0137") + 0).ToString("#,0")
                    ' As in items 25 to 29, J0131 must be at least J0137, else △. Items 56 to 58
                    ' do the same for the 14x, 16x and 17x columns.
                    HJERRW(300, OUTCNT) = If(dbRD("tb1_J0131") + 0 >= dbRD("tb1_J0137") + 0, "○", "△")

                    '---56
                    HJERRW(61, OUTCNT) = "EJ72456"
                    HJERRW(141, OUTCNT) = Val(dbRD("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(dbRD("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(dbRD("tb1_J0141") + 0 >= dbRD("tb1_J0147") + 0, "○", "△")

                    '---57
                    HJERRW(62, OUTCNT) = "EJ72457"
                    HJERRW(142, OUTCNT) = Val(dbRD("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(dbRD("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(dbRD("tb1_J0161") + 0 >= dbRD("tb1_J0167") + 0, "○", "△")

                    '---58
                    HJERRW(63, OUTCNT) = "EJ72458"
                    HJERRW(143, OUTCNT) = Val(dbRD("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(dbRD("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(dbRD("tb1_J0171") + 0 >= dbRD("tb1_J0177") + 0, "○", "△")

                    '---59
                    HJERRW(72, OUTCNT) = If((dbRD("tb1_J0011")) <> 0, "EJ72467", "")
                    ' The code row is blank when J0011 is zero. The mark is still written: the
                    ' ratio is then 0, which lies outside the range and marks △.
                    HJERRW(152, OUTCNT) = Val(OJ0011 + (0)).ToString("#,0.00")
                    ' The expected row holds a fixed label, not a computed value. If the range
                    ' test below changes, this text has to be changed with it.
                    HJERRW(232, OUTCNT) = "0.80 ～ 0.99"
                    ' A pass needs 0.80 <= ratio < 1. The ratio already has two places, so this
                    ' matches the 0.80 ～ 0.99 label. Items 60 to 63 and 69 to 72 use the same
                    ' range.
                    HJERRW(312, OUTCNT) = If(OJ0011 + (0) >= 0.8 And OJ0011 + (0) < 1, "○", "△")


                    '---60
                    HJERRW(73, OUTCNT) = If((dbRD("tb1_J0021")) <> 0, "EJ72468", "")
                    HJERRW(153, OUTCNT) = Val(OJ0021 + (0)).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(313, OUTCNT) = If(OJ0021 + (0) >= 0.8 And OJ0021 + (0) < 1, "○", "△")

                    '---61
                    HJERRW(74, OUTCNT) = If((dbRD("tb1_J0031")) <> 0, "EJ72469", "")
                    HJERRW(154, OUTCNT) = Val(OJ0031 + (0)).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(314, OUTCNT) = If(OJ0031 + (0) >= 0.8 And OJ0031 + (0) < 1, "○", "△")

                    '---62
                    HJERRW(75, OUTCNT) = If((dbRD("tb1_J0041")) <> 0, "EJ72470", "")
                    HJERRW(155, OUTCNT) = Val(OJ0041 + (0)).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(315, OUTCNT) = If(OJ0041 + (0) >= 0.8 And OJ0041 + (0) < 1, "○", "△")

                    '---63
                    HJERRW(76, OUTCNT) = If((dbRD("tb1_J0051")) <> 0, "EJ72471", "")
                    ' Item 63 closes the first ratio group. Example: J0052 = 95 and J0051 = 100
                    ' give 0.95, which marks ○.
                    HJERRW(156, OUTCNT) = Val(OJ0051 + (0)).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(316, OUTCNT) = If(OJ0051 + (0) >= 0.8 And OJ0051 + (0) < 1, "○", "△")

                    '---64
                    HJERRW(77, OUTCNT) = ""
                    ' Items 64 to 68 are likewise blank. Rows 64 to 71, the slots for codes
                    ' between EJ72458 and EJ72467, are not written here and stay Nothing in the
                    ' new column.
                    HJERRW(157, OUTCNT) = ""
                    HJERRW(237, OUTCNT) = ""
                    HJERRW(317, OUTCNT) = ""

                    '---65
                    HJERRW(78, OUTCNT) = ""
                    HJERRW(158, OUTCNT) = ""
                    HJERRW(238, OUTCNT) = ""
                    HJERRW(318, OUTCNT) = ""

                    '---66
                    HJERRW(79, OUTCNT) = ""
                    HJERRW(159, OUTCNT) = ""
                    HJERRW(239, OUTCNT) = ""
                    HJERRW(319, OUTCNT) = ""

                    '---67
                    HJERRW(80, OUTCNT) = ""
                    HJERRW(160, OUTCNT) = ""
                    HJERRW(240, OUTCNT) = ""
                    HJERRW(320, OUTCNT) = ""

                    '---68
                    HJERRW(81, OUTCNT) = ""
                    HJERRW(161, OUTCNT) = ""
                    HJERRW(241, OUTCNT) = ""
                    HJERRW(321, OUTCNT) = ""

                    '---69
                    HJERRW(82, OUTCNT) = If((dbRD("tb1_J0131")) <> 0, "EJ72477", "")
                    ' Items 69 to 72 carry codes EJ72477 to EJ72480. Their suffixes 77 to 80 place
                    ' them in code rows 82 to 85, figure rows 162 to 165, expected rows 242 to 245
                    ' and mark rows 322 to 325.
                    HJERRW(162, OUTCNT) = Val(OJ0131 + (0)).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(322, OUTCNT) = If(OJ0131 + (0) >= 0.8 And OJ0131 + (0) < 1, "○", "△")

                    '70
                    HJERRW(83, OUTCNT) = If((dbRD("tb1_J0141")) <> 0, "EJ72478", "")
                    ' Item 70 example: J0142 = 120 and J0141 = 100 give 1.20, which is outside the
                    ' range, so the mark is △ while the code row still reads EJ72478 because J0141
                    ' is nonzero.
                    HJERRW(163, OUTCNT) = Val(OJ0141 + (0)).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(323, OUTCNT) = If(OJ0141 + (0) >= 0.8 And OJ0141 + (0) < 1, "○", "△")

                    '71
                    HJERRW(84, OUTCNT) = If((dbRD("tb1_J0161")) <> 0, "EJ72479", "")
                    HJERRW(164, OUTCNT) = Val(OJ0161 + (0)).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(324, OUTCNT) = If(OJ0161 + (0) >= 0.8 And OJ0161 + (0) < 1, "○", "△")

                    '72
                    HJERRW(85, OUTCNT) = If((dbRD("tb1_J0171")) <> 0, "EJ72480", "")
                    HJERRW(165, OUTCNT) = Val(OJ0171 + (0)).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.80 ～ 0.99"
                    ' Mark row 325 is the highest row this routine writes. Rows 326 to 400 of each
                    ' new column are left as Nothing, and the loop then reads the next row into a
                    ' fresh column.
                    HJERRW(325, OUTCNT) = If(OJ0171 + (0) >= 0.8 And OJ0171 + (0) < 1, "○", "△")

                Loop

            End If

            ' Disposing here and clearing dbRD lets the Finally block skip a second Dispose. That
            ' block disposes only when an exception has left the reader open.
            dbRD.Dispose()
            dbRD = Nothing

            ' Exit Try leaves the block at once but still runs Finally, where dbRD is now Nothing.
            Exit Try
        Catch ex As Exception
            ' The function name prefix shows callers which check failed, and the original
            ' exception stays as InnerException.
            Throw New Exception("J07024CHK " & ex.Message, ex)
        Finally
            ' Runs on both paths. After an exception the reader is still set, so it is closed here
            ' before the wrapped exception leaves the function.
            If dbRD IsNot Nothing Then
                dbRD.Dispose()
            End If
        End Try

        ' Returns True whenever no exception occurred, including when no row matched. Failures
        ' surface only as exceptions.
        Return True

    End Function

End Class
