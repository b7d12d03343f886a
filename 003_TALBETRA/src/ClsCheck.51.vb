' Checks one report sheet for each selected insurer and appends one result row per database row to
' the two-dimensional array HJERRW. The query joins JISY0832 to JISY08F22B, filtered by the year,
' prefecture and insurer held in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and is run through dbj.
' For each row the joined values are copied into text entries, nine household ratios are derived,
' and fixed slots are filled with cell positions, the two figures compared and a mark. OUTCNT is
' raised once per row and never reset here, and it also sets the array's second bound.
Option Strict Off
Imports System.Data.Odbc
Imports System

Partial Public Class ClsCheck

    '様式第７－２（その６）
    Public Function J07026CHK(ByVal g選択 As Integer) As Boolean
        ' RS starts as Nothing so the Finally block can tell whether a reader was opened before a
        ' failure. RS(...) returns Object, and every sum, division and comparison on such values
        ' below is late-bound and converted implicitly, which compiles only because Option Strict
        ' is Off.
        Dim RS As Odbc.OdbcDataReader = Nothing
        ' The SQL text is built piece by piece. Each fragment starts with a space or a comma, so
        ' the joined text keeps its tokens apart; dropping one of those leading characters would
        ' merge two words of the statement.
        Dim strSQL As String = ""
        ' Receives NENDO on each row through an implicit conversion to Date. A value that does not
        ' convert throws, and the Catch wraps it, which ends the check for every remaining row.
        Dim 日付 As Date

        '印刷対象ファイルデータの取得
        strSQL = "SELECT "
        ' Each tb1 alias here is the name the loop passes to RS(...). The reader finds columns by
        ' name, so an alias renamed here but not at every lookup makes that lookup throw
        ' IndexOutOfRangeException on the first row.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TUKI As tb1_TUKI"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0021 As tb1_J0021"
        strSQL = strSQL & ", tb1.J0022 As tb1_J0022"
        strSQL = strSQL & ", tb1.J0023 As tb1_J0023"
        strSQL = strSQL & ", tb1.J0025 As tb1_J0025"
        strSQL = strSQL & ", tb1.J0026 As tb1_J0026"
        strSQL = strSQL & ", tb1.J0027 As tb1_J0027"
        strSQL = strSQL & ", tb1.J0028 As tb1_J0028"
        strSQL = strSQL & ", tb1.J0029 As tb1_J0029"
        strSQL = strSQL & ", tb1.J0031 As tb1_J0031"
        strSQL = strSQL & ", tb1.J0032 As tb1_J0032"
        strSQL = strSQL & ", tb1.J0033 As tb1_J0033"
        strSQL = strSQL & ", tb1.J0037 As tb1_J0037"
        strSQL = strSQL & ", tb1.J0041 As tb1_J0041"
        strSQL = strSQL & ", tb1.J0042 As tb1_J0042"
        strSQL = strSQL & ", tb1.J0043 As tb1_J0043"
        strSQL = strSQL & ", tb1.J0045 As tb1_J0045"
        strSQL = strSQL & ", tb1.J0046 As tb1_J0046"
        strSQL = strSQL & ", tb1.J0047 As tb1_J0047"
        strSQL = strSQL & ", tb1.J0048 As tb1_J0048"
        strSQL = strSQL & ", tb1.J0049 As tb1_J0049"
        strSQL = strSQL & ", tb1.J0051 As tb1_J0051"
        strSQL = strSQL & ", tb1.J0052 As tb1_J0052"
        strSQL = strSQL & ", tb1.J0053 As tb1_J0053"
        strSQL = strSQL & ", tb1.J0057 As tb1_J0057"
        strSQL = strSQL & ", tb1.J0061 As tb1_J0061"
        strSQL = strSQL & ", tb1.J0062 As tb1_J0062"
        strSQL = strSQL & ", tb1.J0071 As tb1_J0071"
        strSQL = strSQL & ", tb1.J0072 As tb1_J0072"
        strSQL = strSQL & ", tb1.J0081 As tb1_J0081"
        strSQL = strSQL & ", tb1.J0082 As tb1_J0082"
        strSQL = strSQL & ", tb1.J0083 As tb1_J0083"
        strSQL = strSQL & ", tb1.J0085 As tb1_J0085"
        strSQL = strSQL & ", tb1.J0086 As tb1_J0086"
        strSQL = strSQL & ", tb1.J0088 As tb1_J0088"
        strSQL = strSQL & ", tb1.J0089 As tb1_J0089"
        strSQL = strSQL & ", tb1.J0091 As tb1_J0091"
        strSQL = strSQL & ", tb1.J0092 As tb1_J0092"
        strSQL = strSQL & ", tb1.J0101 As tb1_J0101"
        strSQL = strSQL & ", tb1.J0102 As tb1_J0102"
        strSQL = strSQL & ", tb1.J0103 As tb1_J0103"
        strSQL = strSQL & ", tb1.J0105 As tb1_J0105"
        strSQL = strSQL & ", tb1.J0106 As tb1_J0106"
        strSQL = strSQL & ", tb1.J0108 As tb1_J0108"
        strSQL = strSQL & ", tb1.J0109 As tb1_J0109"
        strSQL = strSQL & ", tb1.J0111 As tb1_J0111"
        strSQL = strSQL & ", tb1.J0112 As tb1_J0112"
        strSQL = strSQL & ", tb1.J0121 As tb1_J0121"
        strSQL = strSQL & ", tb1.J0122 As tb1_J0122"
        strSQL = strSQL & ", tb1.J0131 As tb1_J0131"
        strSQL = strSQL & ", tb1.J0132 As tb1_J0132"
        strSQL = strSQL & ", tb1.J0133 As tb1_J0133"
        strSQL = strSQL & ", tb1.J0137 As tb1_J0137"
        strSQL = strSQL & ", tb1.J0141 As tb1_J0141"
        strSQL = strSQL & ", tb1.J0142 As tb1_J0142"
        strSQL = strSQL & ", tb1.J0143 As tb1_J0143"
        strSQL = strSQL & ", tb1.J0147 As tb1_J0147"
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
        strSQL = strSQL & ", tb1.J0191 As tb1_J0191"
        ' J0191 and J0192 close the tb1 list. Together with J0061, J0121, J0151 and J0181, and
        ' their xx2 partners, they feed the two sum checks EJ72649 and EJ72650.
        strSQL = strSQL & ", tb1.J0192 As tb1_J0192"

        ' The order of these columns must match the words indexes used below: index 0 is J0151, 1
        ' to 8 the J15xx group, 9 to 16 the J25xx group, 17 to 23 the J35xx group and 24 to 30 the
        ' J45xx group.
        strSQL = strSQL & ", tb2.J0151 As tb2_J0151"
        ' Each tb2 column is read back by its alias, and the words index it fills is fixed by the
        ' assignments inside the loop.
        strSQL = strSQL & ", tb2.J1501 As tb2_J1501"
        strSQL = strSQL & ", tb2.J1502 As tb2_J1502"
        strSQL = strSQL & ", tb2.J1503 As tb2_J1503"
        strSQL = strSQL & ", tb2.J1504 As tb2_J1504"
        strSQL = strSQL & ", tb2.J1505 As tb2_J1505"
        strSQL = strSQL & ", tb2.J1506 As tb2_J1506"
        strSQL = strSQL & ", tb2.J1508 As tb2_J1508"
        strSQL = strSQL & ", tb2.J1509 As tb2_J1509"
        strSQL = strSQL & ", tb2.J2501 As tb2_J2501"
        strSQL = strSQL & ", tb2.J2502 As tb2_J2502"
        strSQL = strSQL & ", tb2.J2503 As tb2_J2503"
        strSQL = strSQL & ", tb2.J2504 As tb2_J2504"
        strSQL = strSQL & ", tb2.J2505 As tb2_J2505"
        strSQL = strSQL & ", tb2.J2506 As tb2_J2506"
        strSQL = strSQL & ", tb2.J2508 As tb2_J2508"
        strSQL = strSQL & ", tb2.J2509 As tb2_J2509"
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
        ' JISY0832 supplies the reported value of every check and both sides of the checks made
        ' within the sheet; JISY08F22B only supplies the comparison side of the equality checks.
        strSQL = strSQL & " FROM JISY0832 As tb1 "
        ' LEFT JOIN keeps every JISY0832 row even when JISY08F22B has no match; the tb2 columns
        ' then come back NULL and the cross-sheet checks below run against 0. If JISY08F22B holds
        ' more than one row for the same year, prefecture and insurer, the tb1 row repeats and
        ' each copy adds its own result row.
        strSQL = strSQL & " LEFT JOIN JISY08F22B As tb2"
        ' The join ignores TUKI, so tb1 rows that differ only in TUKI all pair with the same
        ' JISY08F22B row and are checked against the same figures.
        strSQL = strSQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' Because AND binds tighter than OR, this filter reads as (HCD is the current insurer AND
        ' g選択 = 0) OR (the insurer's SEL flag in 保険者マスタ is 1 AND g選択 = 1). With g選択 = 0 one
        ' insurer is checked, with 1 every flagged insurer of the prefecture is checked, and any
        ' other value matches no row. An insurer with no master row gets a NULL flag and is left
        ' out. The subquery must return at most one row per TCD and HCD, or the database raises an
        ' error. 001 is a numeric literal, so the range is HCD 1 to 299 inclusive.
        strSQL = strSQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'" & " AND " & "tb1.TCD" & "=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "
        ' The function returns True whenever the loop finishes, including when no row matches and
        ' nothing is appended. Failures leave through the exception below, not by returning False.
        J07026CHK = False
        ' The query and all per-row work share this Try. If any row fails, the loop stops there
        ' and rows appended before it stay in HJERRW; if the failure comes after the resize,
        ' OUTCNT already counts the half-filled row.
        Try
            ' The reader is forward-only, so every value of a row must be taken before the next
            ' Read; nothing below goes back to an earlier row.
            RS = dbj.ExecuteSql2(strSQL)
            ' With no rows the loop is skipped, nothing is appended and OUTCNT is unchanged; the
            ' function still reaches its True result.
            If RS.HasRows Then
                ' Read moves to the next row and returns False after the last one, ending the
                ' loop. Each row read here appends exactly one result row.
                Do While RS.Read()
                    日付 = RS("tb1_NENDO")


                    ' Every entry starts as "0", so a JISY08F22B value that is missing or NULL
                    ' compares as 0. The array is created anew for each row, so no value carries
                    ' over from the previous insurer.
                    Dim words(31) As String
                    ' The bounds 0 to 31 make 32 entries, one more than the 31 JISY08F22B columns;
                    ' entry 31 stays "0" and is not read below.
                    For i = 0 To 31
                        words(i) = "0"
                    Next i

                    If RS.HasRows Then
                        ' A NULL field keeps its "0". Any other value is turned into text by the
                        ' implicit conversion and back into a number by Val further down.
                        If Not IsDBNull(RS("tb2_J0151")) Then
                            ' Example: a NULL J0151 leaves words(0) at "0", so J2511 becomes 0 and
                            ' EJ72601 passes only when J0001 is also 0.
                            words(0) = RS("tb2_J0151")
                        End If
                        ' Entries 1 to 8 take J1501 to J1509 (there is no J1507) and are compared
                        ' with J0021, J0022, J0023 and J0025 to J0029, the checks EJ72602 to
                        ' EJ72610 except EJ72605.
                        If Not IsDBNull(RS("tb2_J1501")) Then
                            words(1) = RS("tb2_J1501")
                        End If
                        If Not IsDBNull(RS("tb2_J1502")) Then
                            words(2) = RS("tb2_J1502")
                        End If
                        If Not IsDBNull(RS("tb2_J1503")) Then
                            words(3) = RS("tb2_J1503")
                        End If
                        If Not IsDBNull(RS("tb2_J1504")) Then
                            words(4) = RS("tb2_J1504")
                        End If
                        If Not IsDBNull(RS("tb2_J1505")) Then
                            words(5) = RS("tb2_J1505")
                        End If
                        If Not IsDBNull(RS("tb2_J1506")) Then
                            words(6) = RS("tb2_J1506")
                        End If
                        If Not IsDBNull(RS("tb2_J1508")) Then
                            words(7) = RS("tb2_J1508")
                        End If
                        If Not IsDBNull(RS("tb2_J1509")) Then
                            words(8) = RS("tb2_J1509")
                        End If

                        ' Entries 9 to 16 take J2501 to J2509 (no J2507) and are compared with
                        ' J0041 to J0043 and J0045 to J0049, the checks EJ72611 to EJ72619 except
                        ' EJ72614.
                        If Not IsDBNull(RS("tb2_J2501")) Then
                            words(9) = RS("tb2_J2501")
                        End If
                        If Not IsDBNull(RS("tb2_J2502")) Then
                            words(10) = RS("tb2_J2502")
                        End If
                        If Not IsDBNull(RS("tb2_J2503")) Then
                            words(11) = RS("tb2_J2503")
                        End If
                        If Not IsDBNull(RS("tb2_J2504")) Then
                            words(12) = RS("tb2_J2504")
                        End If
                        If Not IsDBNull(RS("tb2_J2505")) Then
                            words(13) = RS("tb2_J2505")
                        End If
                        If Not IsDBNull(RS("tb2_J2506")) Then
                            words(14) = RS("tb2_J2506")
                        End If
                        If Not IsDBNull(RS("tb2_J2508")) Then
                            words(15) = RS("tb2_J2508")
                        End If
                        If Not IsDBNull(RS("tb2_J2509")) Then
                            words(16) = RS("tb2_J2509")
                        End If

                        ' Entries 17 to 23 take J3501 to J3509 without J3506 and J3507, and are
                        ' compared with J0081 to J0083, J0085, J0086, J0088 and J0089 in EJ72630
                        ' to EJ72636.
                        If Not IsDBNull(RS("tb2_J3501")) Then
                            words(17) = RS("tb2_J3501")
                        End If
                        If Not IsDBNull(RS("tb2_J3502")) Then
                            words(18) = RS("tb2_J3502")
                        End If
                        If Not IsDBNull(RS("tb2_J3503")) Then
                            words(19) = RS("tb2_J3503")
                        End If
                        If Not IsDBNull(RS("tb2_J3504")) Then
                            words(20) = RS("tb2_J3504")
                        End If
                        If Not IsDBNull(RS("tb2_J3505")) Then
                            words(21) = RS("tb2_J3505")
                        End If
                        If Not IsDBNull(RS("tb2_J3508")) Then
                            words(22) = RS("tb2_J3508")
                        End If
                        If Not IsDBNull(RS("tb2_J3509")) Then
                            words(23) = RS("tb2_J3509")
                        End If

                        ' Entries 24 to 30 take J4501 to J4509 on the same pattern and are
                        ' compared with J0101 to J0103, J0105, J0106, J0108 and J0109 in EJ72637
                        ' to EJ72643.
                        If Not IsDBNull(RS("tb2_J4501")) Then
                            words(24) = RS("tb2_J4501")
                        End If
                        If Not IsDBNull(RS("tb2_J4502")) Then
                            words(25) = RS("tb2_J4502")
                        End If
                        If Not IsDBNull(RS("tb2_J4503")) Then
                            words(26) = RS("tb2_J4503")
                        End If
                        If Not IsDBNull(RS("tb2_J4504")) Then
                            words(27) = RS("tb2_J4504")
                        End If
                        If Not IsDBNull(RS("tb2_J4505")) Then
                            words(28) = RS("tb2_J4505")
                        End If
                        If Not IsDBNull(RS("tb2_J4508")) Then
                            words(29) = RS("tb2_J4508")
                        End If
                        If Not IsDBNull(RS("tb2_J4509")) Then
                            words(30) = RS("tb2_J4509")
                        End If
                    End If

                    '世帯平均人員
                    Dim J0014 As Decimal   '被用者保険の一般・退職医療
                    Dim J0024 As Decimal   '国民健康保険
                    Dim J0034 As Decimal   ''後期高齢者医療制度
                    Dim J0044 As Decimal   '（再掲）（ＦからＨの内数）介護保険法第２条第２項に該当する被保険者
                    Dim J0054 As Decimal   '自費
                    Dim J0134 As Decimal   '国民健康保険
                    Dim J0144 As Decimal   ''後期高齢者医療制度
                    Dim J0164 As Decimal   '介護保険（１号）
                    Dim J0174 As Decimal   ''介護保険（２号）

                    ' Ratio of J0012 to J0011 rounded to 2 decimals, e.g. 170 / 200 = 0.85. If()
                    ' evaluates only the chosen branch, so the division never runs when J0011 is
                    ' 0, and the ratio is then 0.
                    J0014 = CDec(If(RS("tb1_J0011") <> 0, Round(CDec(RS("tb1_J0012") / RS("tb1_J0011")), 2, 0), 0))
                    ' The / operator gives a fractional result even when both columns hold whole
                    ' numbers, e.g. 17 / 20 = 0.85, not 0; CDec makes it a Decimal before
                    ' rounding. Each line divides the group's second column by its first: J0022 by
                    ' J0021, J0032 by J0031, and so on.
                    J0024 = CDec(If(RS("tb1_J0021") <> 0, Round(CDec(RS("tb1_J0022") / RS("tb1_J0021")), 2, 0), 0))
                    J0034 = CDec(If(RS("tb1_J0031") <> 0, Round(CDec(RS("tb1_J0032") / RS("tb1_J0031")), 2, 0), 0))
                    J0044 = CDec(If(RS("tb1_J0041") <> 0, Round(CDec(RS("tb1_J0042") / RS("tb1_J0041")), 2, 0), 0))
                    J0054 = CDec(If(RS("tb1_J0051") <> 0, Round(CDec(RS("tb1_J0052") / RS("tb1_J0051")), 2, 0), 0))
                    ' The last four ratios use the J013x, J014x, J016x and J017x groups and feed
                    ' slots 82 to 85, after the blank slots 77 to 81.
                    J0134 = CDec(If(RS("tb1_J0131") <> 0, Round(CDec(RS("tb1_J0132") / RS("tb1_J0131")), 2, 0), 0))
                    J0144 = CDec(If(RS("tb1_J0141") <> 0, Round(CDec(RS("tb1_J0142") / RS("tb1_J0141")), 2, 0), 0))
                    J0164 = CDec(If(RS("tb1_J0161") <> 0, Round(CDec(RS("tb1_J0162") / RS("tb1_J0161")), 2, 0), 0))
                    J0174 = CDec(If(RS("tb1_J0171") <> 0, Round(CDec(RS("tb1_J0172") / RS("tb1_J0171")), 2, 0), 0))

                    ' These locals are declared inside the loop. VB keeps a value from the
                    ' previous pass unless it is assigned again, so each one must be set for every
                    ' row, as below.
                    Dim J2511 As Decimal
                    Dim J2521 As Decimal
                    Dim J2531 As Decimal
                    Dim J2541 As Decimal
                    Dim J2551 As Decimal
                    Dim J2561 As Decimal
                    Dim J2581 As Decimal
                    Dim J2591 As Decimal
                    Dim J2931 As Decimal
                    Dim J2941 As Decimal
                    Dim J2951 As Decimal
                    Dim J2961 As Decimal
                    Dim J2971 As Decimal
                    Dim J2981 As Decimal
                    Dim J2991 As Decimal
                    Dim J21031 As Decimal
                    Dim J21041 As Decimal
                    Dim J21051 As Decimal
                    Dim J21061 As Decimal
                    Dim J21071 As Decimal
                    Dim J21081 As Decimal
                    Dim J21091 As Decimal
                    Dim J21311 As Decimal
                    Dim J21321 As Decimal
                    Dim J21331 As Decimal
                    Dim J21341 As Decimal
                    Dim J21351 As Decimal
                    Dim J21361 As Decimal
                    Dim J21371 As Decimal
                    Dim J21381 As Decimal
                    Dim J21391 As Decimal

                    ' Val reads only the leading number of the text, so a value held as "1,234"
                    ' would become 1. Entry n pairs with the nth JISY08F22B column no matter what
                    ' the variable is called, e.g. entry 8 (J1509) goes to J2931.
                    J2511 = CDec(Val(words(0)))
                    ' Val returns a Double, which CDec turns into a Decimal. Text that does not
                    ' start with a number, such as a letter, gives 0 and so compares like a
                    ' missing value.
                    J2521 = CDec(Val(words(1)))
                    J2531 = CDec(Val(words(2)))
                    J2541 = CDec(Val(words(3)))
                    J2551 = CDec(Val(words(4)))
                    J2561 = CDec(Val(words(5)))
                    J2581 = CDec(Val(words(6)))
                    J2591 = CDec(Val(words(7)))
                    J2931 = CDec(Val(words(8)))
                    J2941 = CDec(Val(words(9)))
                    J2951 = CDec(Val(words(10)))
                    J2961 = CDec(Val(words(11)))
                    J2971 = CDec(Val(words(12)))
                    J2981 = CDec(Val(words(13)))
                    J2991 = CDec(Val(words(14)))
                    J21031 = CDec(Val(words(15)))
                    J21041 = CDec(Val(words(16)))
                    J21051 = CDec(Val(words(17)))
                    J21061 = CDec(Val(words(18)))
                    J21071 = CDec(Val(words(19)))
                    J21081 = CDec(Val(words(20)))
                    J21091 = CDec(Val(words(21)))
                    J21311 = CDec(Val(words(22)))
                    J21321 = CDec(Val(words(23)))
                    J21331 = CDec(Val(words(24)))
                    J21341 = CDec(Val(words(25)))
                    J21351 = CDec(Val(words(26)))
                    J21361 = CDec(Val(words(27)))
                    J21371 = CDec(Val(words(28)))
                    J21381 = CDec(Val(words(29)))
                    J21391 = CDec(Val(words(30)))
                    ' If OUTCNT is 0 on entry, the first row is written at index 1 of the second
                    ' dimension; index 0 is not written by this function.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, so the insurer index must
                    ' stay second and the first bound must stay 400 wherever HJERRW is resized.
                    ' OUTCNT is raised before the resize and is never reset here, so this sheet's
                    ' rows are appended after any rows the array already holds.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Slots 0 to 3 carry NENDO, TUKI, TCD and HCD as read, so each result row can
                    ' be traced back to the source row it came from.
                    HJERRW(0, OUTCNT) = RS("tb1_NENDO")
                    ' TUKI may be NULL; an empty string is stored in its place so the slot always
                    ' holds text.
                    If Not IsDBNull(RS("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = RS("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = RS("tb1_TCD")
                    HJERRW(3, OUTCNT) = RS("tb1_HCD")
                    ' Slots 4 and 5 carry the fixed sheet number and name, the same on every row
                    ' this function appends.
                    HJERRW(4, OUTCNT) = 308         'ｼｰﾄNo
                    HJERRW(5, OUTCNT) = "様式第７－２（その６）"     'ｼｰﾄ名１
                    ' Row layout: slots 0 to 5 identify the row. Check k keeps its cell position
                    ' in slot k, the reported value in k+80, the comparison value in k+160 and the
                    ' mark in k+240. The slot is the cell number plus 5, e.g. EJ72644 sits in slot
                    ' 49 with its mark in 289. Marks are ○ pass, × error and △ warning.
                    HJERRW(6, OUTCNT) = "EJ72601"   'ｾﾙPOS

                    ' J0001 is compared with JISY08F22B's J0151 and shown with 8 decimals, unlike
                    ' the whole-number cells. The equality is exact, so a difference in any
                    ' decimal place gives ×.
                    HJERRW(86, OUTCNT) = Format(Val(RS("tb1_J0001") + 0), "#,0.00000000")
                    ' The comparison side comes from JISY08F22B's J0151 through words(0); with no
                    ' matching row it shows as 0.00000000.
                    HJERRW(166, OUTCNT) = Format(Val(J2511), "#,0.00000000")
                    ' Adding 0 forces a numeric operation on the Object from the reader, so the
                    ' comparison with the Decimal J2511 is between numbers rather than text.
                    HJERRW(246, OUTCNT) = If(RS("tb1_J0001") + 0 = J2511, "○", "×")

                    HJERRW(7, OUTCNT) = "EJ72602"   'ｾﾙPOS
                    ' J0021 to J0023 face entries 1 to 3. When the join found no JISY08F22B row
                    ' those entries are 0, so any nonzero reported value gives ×.
                    HJERRW(87, OUTCNT) = Format(Val(RS("tb1_J0021") + 0), "#,0")
                    HJERRW(167, OUTCNT) = Format(Val(J2521), "#,0")
                    HJERRW(247, OUTCNT) = If(RS("tb1_J0021") + 0 = J2521, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ72603"   'ｾﾙPOS
                    HJERRW(88, OUTCNT) = Format(Val(RS("tb1_J0022") + 0), "#,0")
                    HJERRW(168, OUTCNT) = Format(Val(J2531), "#,0")
                    ' The "#,0" format shows 1234567 as 1,234,567 and drops fractions in the
                    ' display only, while the mark compares the unrounded numbers, so 5.4 can show
                    ' as 5 against 5 and still get ×.
                    HJERRW(248, OUTCNT) = If(RS("tb1_J0022") + 0 = J2531, "○", "×")

                    HJERRW(9, OUTCNT) = "EJ72604"   'ｾﾙPOS
                    HJERRW(89, OUTCNT) = Format(Val(RS("tb1_J0023") + 0), "#,0")
                    HJERRW(169, OUTCNT) = Format(Val(J2541), "#,0")
                    HJERRW(249, OUTCNT) = If(RS("tb1_J0023") + 0 = J2541, "○", "×")

                    ' Slot 10 (EJ72605) holds no check on this sheet. Writing blanks keeps the
                    ' later checks on their fixed slots.
                    HJERRW(10, OUTCNT) = ""   'ｾﾙPOS
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""

                    HJERRW(11, OUTCNT) = "EJ72606"   'ｾﾙPOS
                    HJERRW(91, OUTCNT) = Format(Val(RS("tb1_J0025") + 0), "#,0")
                    HJERRW(171, OUTCNT) = Format(Val(J2551), "#,0")
                    HJERRW(251, OUTCNT) = If(RS("tb1_J0025") + 0 = J2551, "○", "×")

                    HJERRW(12, OUTCNT) = "EJ72607"   'ｾﾙPOS
                    HJERRW(92, OUTCNT) = Format(Val(RS("tb1_J0026") + 0), "#,0")
                    HJERRW(172, OUTCNT) = Format(Val(J2561), "#,0")
                    HJERRW(252, OUTCNT) = If(RS("tb1_J0026") + 0 = J2561, "○", "×")

                    HJERRW(13, OUTCNT) = "EJ72608"   'ｾﾙPOS
                    HJERRW(93, OUTCNT) = Format(Val(RS("tb1_J0027") + 0), "#,0")
                    HJERRW(173, OUTCNT) = Format(Val(J2581), "#,0")
                    ' J0027 meets J2581 (entry 6, J1506) and J0028 meets J2591 (entry 7, J1508).
                    HJERRW(253, OUTCNT) = If(RS("tb1_J0027") + 0 = J2581, "○", "×")

                    HJERRW(14, OUTCNT) = "EJ72609"   'ｾﾙPOS
                    HJERRW(94, OUTCNT) = Format(Val(RS("tb1_J0028") + 0), "#,0")
                    HJERRW(174, OUTCNT) = Format(Val(J2591), "#,0")
                    HJERRW(254, OUTCNT) = If(RS("tb1_J0028") + 0 = J2591, "○", "×")

                    HJERRW(15, OUTCNT) = "EJ72610"   'ｾﾙPOS
                    HJERRW(95, OUTCNT) = Format(Val(RS("tb1_J0029") + 0), "#,0")
                    HJERRW(175, OUTCNT) = Format(Val(J2931), "#,0")
                    HJERRW(255, OUTCNT) = If(RS("tb1_J0029") + 0 = J2931, "○", "×")

                    ' The J004x checks mirror the J002x ones above: the same offsets 1, 2, 3, 5,
                    ' 6, 7, 8 and 9 within the group, now against entries 9 to 16.
                    HJERRW(16, OUTCNT) = "EJ72611"   'ｾﾙPOS
                    HJERRW(96, OUTCNT) = Format(Val(RS("tb1_J0041") + 0), "#,0")
                    HJERRW(176, OUTCNT) = Format(Val(J2941), "#,0")
                    HJERRW(256, OUTCNT) = If(RS("tb1_J0041") + 0 = J2941, "○", "×")

                    HJERRW(17, OUTCNT) = "EJ72612"   'ｾﾙPOS
                    HJERRW(97, OUTCNT) = Format(Val(RS("tb1_J0042") + 0), "#,0")
                    HJERRW(177, OUTCNT) = Format(Val(J2951), "#,0")
                    HJERRW(257, OUTCNT) = If(RS("tb1_J0042") + 0 = J2951, "○", "×")

                    HJERRW(18, OUTCNT) = "EJ72613"   'ｾﾙPOS
                    HJERRW(98, OUTCNT) = Format(Val(RS("tb1_J0043") + 0), "#,0")
                    HJERRW(178, OUTCNT) = Format(Val(J2961), "#,0")
                    HJERRW(258, OUTCNT) = If(RS("tb1_J0043") + 0 = J2961, "○", "×")

                    ' Slot 19, the place for EJ72614, is blanked like slot 10, which keeps EJ72615
                    ' on slot 20.
                    HJERRW(19, OUTCNT) = ""   'ｾﾙPOS
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""

                    HJERRW(20, OUTCNT) = "EJ72615"   'ｾﾙPOS
                    HJERRW(100, OUTCNT) = Format(Val(RS("tb1_J0045") + 0), "#,0")
                    HJERRW(180, OUTCNT) = Format(Val(J2971), "#,0")
                    HJERRW(260, OUTCNT) = If(RS("tb1_J0045") + 0 = J2971, "○", "×")

                    HJERRW(21, OUTCNT) = "EJ72616"   'ｾﾙPOS
                    HJERRW(101, OUTCNT) = Format(Val(RS("tb1_J0046") + 0), "#,0")
                    HJERRW(181, OUTCNT) = Format(Val(J2981), "#,0")
                    HJERRW(261, OUTCNT) = If(RS("tb1_J0046") + 0 = J2981, "○", "×")

                    HJERRW(22, OUTCNT) = "EJ72617"   'ｾﾙPOS
                    HJERRW(102, OUTCNT) = Format(Val(RS("tb1_J0047") + 0), "#,0")
                    HJERRW(182, OUTCNT) = Format(Val(J2991), "#,0")
                    HJERRW(262, OUTCNT) = If(RS("tb1_J0047") + 0 = J2991, "○", "×")

                    HJERRW(23, OUTCNT) = "EJ72618"   'ｾﾙPOS
                    HJERRW(103, OUTCNT) = Format(Val(RS("tb1_J0048") + 0), "#,0")
                    HJERRW(183, OUTCNT) = Format(Val(J21031), "#,0")
                    ' J0048 meets J21031 (entry 15, J2508) and J0049 meets J21041 (entry 16,
                    ' J2509), which ends the J25xx group.
                    HJERRW(263, OUTCNT) = If(RS("tb1_J0048") + 0 = J21031, "○", "×")

                    HJERRW(24, OUTCNT) = "EJ72619"   'ｾﾙPOS
                    HJERRW(104, OUTCNT) = Format(Val(RS("tb1_J0049") + 0), "#,0")
                    HJERRW(184, OUTCNT) = Format(Val(J21041), "#,0")
                    HJERRW(264, OUTCNT) = If(RS("tb1_J0049") + 0 = J21041, "○", "×")

                    HJERRW(25, OUTCNT) = "EJ72620"   'ｾﾙPOS
                    ' EJ72620 to EJ72624 test J0013, J0023, J0033, J0043 and J0053, the third
                    ' column of each group, for a negative value.
                    HJERRW(105, OUTCNT) = Format(Val(RS("tb1_J0013") + 0), "#,0")
                    ' The comparison slot of every sign test holds the formatted 0, since there is
                    ' no second figure to show.
                    HJERRW(185, OUTCNT) = Format(Val(0), "#,0")
                    ' A negative value is a warning (△), not an error. The comparison column shows
                    ' the lower bound 0.
                    HJERRW(265, OUTCNT) = If(RS("tb1_J0013") + 0 >= 0, "○", "△")

                    HJERRW(26, OUTCNT) = "EJ72621"   'ｾﾙPOS
                    ' J0023 and J0043 are each checked twice: for equality with JISY08F22B
                    ' (EJ72604, EJ72613) and for sign here, so a negative value that agrees with
                    ' the other sheet gets ○ in one slot and △ in the other.
                    HJERRW(106, OUTCNT) = Format(Val(RS("tb1_J0023") + 0), "#,0")
                    HJERRW(186, OUTCNT) = Format(Val(0), "#,0")
                    HJERRW(266, OUTCNT) = If(RS("tb1_J0023") + 0 >= 0, "○", "△")

                    HJERRW(27, OUTCNT) = "EJ72622"   'ｾﾙPOS
                    HJERRW(107, OUTCNT) = Format(Val(RS("tb1_J0033") + 0), "#,0")
                    HJERRW(187, OUTCNT) = Format(Val(0), "#,0")
                    HJERRW(267, OUTCNT) = If(RS("tb1_J0033") + 0 >= 0, "○", "△")

                    HJERRW(28, OUTCNT) = "EJ72623"   'ｾﾙPOS
                    HJERRW(108, OUTCNT) = Format(Val(RS("tb1_J0043") + 0), "#,0")
                    HJERRW(188, OUTCNT) = Format(Val(0), "#,0")
                    HJERRW(268, OUTCNT) = If(RS("tb1_J0043") + 0 >= 0, "○", "△")

                    HJERRW(29, OUTCNT) = "EJ72624"   'ｾﾙPOS
                    HJERRW(109, OUTCNT) = Format(Val(RS("tb1_J0053") + 0), "#,0")
                    HJERRW(189, OUTCNT) = Format(Val(0), "#,0")
                    HJERRW(269, OUTCNT) = If(RS("tb1_J0053") + 0 >= 0, "○", "△")

                    HJERRW(30, OUTCNT) = "EJ72625"   'ｾﾙPOS
                    HJERRW(110, OUTCNT) = Format(Val(RS("tb1_J0011") + 0), "#,0")
                    HJERRW(190, OUTCNT) = Format(Val(RS("tb1_J0017") + 0), "#,0")
                    ' Subset check: the total J0011 must be at least J0017, e.g. 120 against 130
                    ' gives △. The other subset checks down to EJ72629 follow the same rule.
                    HJERRW(270, OUTCNT) = If(RS("tb1_J0011") + 0 >= RS("tb1_J0017") + 0, "○", "△")

                    HJERRW(31, OUTCNT) = "EJ72626"   'ｾﾙPOS
                    ' The same subset rule applies to the J002x, J003x, J004x and J005x groups:
                    ' the xx1 column must be at least the xx7 column.
                    HJERRW(111, OUTCNT) = Format(Val(RS("tb1_J0021") + 0), "#,0")
                    HJERRW(191, OUTCNT) = Format(Val(RS("tb1_J0027") + 0), "#,0")
                    ' Unlike the ordering checks further down, equal values pass here: 50 against
                    ' 50 gives ○.
                    HJERRW(271, OUTCNT) = If(RS("tb1_J0021") + 0 >= RS("tb1_J0027") + 0, "○", "△")

                    HJERRW(32, OUTCNT) = "EJ72627"   'ｾﾙPOS
                    HJERRW(112, OUTCNT) = Format(Val(RS("tb1_J0031") + 0), "#,0")
                    HJERRW(192, OUTCNT) = Format(Val(RS("tb1_J0037") + 0), "#,0")
                    HJERRW(272, OUTCNT) = If(RS("tb1_J0031") + 0 >= RS("tb1_J0037") + 0, "○", "△")

                    HJERRW(33, OUTCNT) = "EJ72628"   'ｾﾙPOS
                    HJERRW(113, OUTCNT) = Format(Val(RS("tb1_J0041") + 0), "#,0")
                    HJERRW(193, OUTCNT) = Format(Val(RS("tb1_J0047") + 0), "#,0")
                    HJERRW(273, OUTCNT) = If(RS("tb1_J0041") + 0 >= RS("tb1_J0047") + 0, "○", "△")

                    HJERRW(34, OUTCNT) = "EJ72629"   'ｾﾙPOS
                    HJERRW(114, OUTCNT) = Format(Val(RS("tb1_J0051") + 0), "#,0")
                    HJERRW(194, OUTCNT) = Format(Val(RS("tb1_J0057") + 0), "#,0")
                    HJERRW(274, OUTCNT) = If(RS("tb1_J0051") + 0 >= RS("tb1_J0057") + 0, "○", "△")

                    HJERRW(35, OUTCNT) = "EJ72630"   'ｾﾙPOS
                    ' J0081 to J0089 face entries 17 to 23. J0081 and J0082 are also ordered
                    ' against each other in EJ72645, so one pair of values earns marks in both
                    ' places.
                    HJERRW(115, OUTCNT) = Format(Val(RS("tb1_J0081") + 0), "#,0")
                    HJERRW(195, OUTCNT) = Format(Val(J21051), "#,0")
                    HJERRW(275, OUTCNT) = If(RS("tb1_J0081") + 0 = J21051, "○", "×")
                    HJERRW(36, OUTCNT) = "EJ72631"   'ｾﾙPOS
                    HJERRW(116, OUTCNT) = Format(Val(RS("tb1_J0082") + 0), "#,0")
                    HJERRW(196, OUTCNT) = Format(Val(J21061), "#,0")
                    HJERRW(276, OUTCNT) = If(RS("tb1_J0082") + 0 = J21061, "○", "×")
                    HJERRW(37, OUTCNT) = "EJ72632"   'ｾﾙPOS
                    HJERRW(117, OUTCNT) = Format(Val(RS("tb1_J0083") + 0), "#,0")
                    HJERRW(197, OUTCNT) = Format(Val(J21071), "#,0")
                    HJERRW(277, OUTCNT) = If(RS("tb1_J0083") + 0 = J21071, "○", "×")
                    HJERRW(38, OUTCNT) = "EJ72633"   'ｾﾙPOS
                    HJERRW(118, OUTCNT) = Format(Val(RS("tb1_J0085") + 0), "#,0")
                    HJERRW(198, OUTCNT) = Format(Val(J21081), "#,0")
                    ' J0085 and J0086 meet entries 20 and 21 (J3504, J3505).
                    HJERRW(278, OUTCNT) = If(RS("tb1_J0085") + 0 = J21081, "○", "×")
                    HJERRW(39, OUTCNT) = "EJ72634"   'ｾﾙPOS
                    HJERRW(119, OUTCNT) = Format(Val(RS("tb1_J0086") + 0), "#,0")
                    HJERRW(199, OUTCNT) = Format(Val(J21091), "#,0")
                    HJERRW(279, OUTCNT) = If(RS("tb1_J0086") + 0 = J21091, "○", "×")
                    HJERRW(40, OUTCNT) = "EJ72635"   'ｾﾙPOS
                    HJERRW(120, OUTCNT) = Format(Val(RS("tb1_J0088") + 0), "#,0")
                    HJERRW(200, OUTCNT) = Format(Val(J21311), "#,0")
                    ' J0088 and J0089 meet entries 22 and 23 (J3508, J3509), which ends the J35xx
                    ' group.
                    HJERRW(280, OUTCNT) = If(RS("tb1_J0088") + 0 = J21311, "○", "×")
                    HJERRW(41, OUTCNT) = "EJ72636"   'ｾﾙPOS
                    HJERRW(121, OUTCNT) = Format(Val(RS("tb1_J0089") + 0), "#,0")
                    HJERRW(201, OUTCNT) = Format(Val(J21321), "#,0")
                    HJERRW(281, OUTCNT) = If(RS("tb1_J0089") + 0 = J21321, "○", "×")

                    HJERRW(42, OUTCNT) = "EJ72637"   'ｾﾙPOS
                    ' J0101 to J0109 face entries 24 to 30; J0101 and J0102 also meet in the
                    ' ordering check EJ72647.
                    HJERRW(122, OUTCNT) = Format(Val(RS("tb1_J0101") + 0), "#,0")
                    HJERRW(202, OUTCNT) = Format(Val(J21331), "#,0")
                    HJERRW(282, OUTCNT) = If(RS("tb1_J0101") + 0 = J21331, "○", "×")

                    HJERRW(43, OUTCNT) = "EJ72638"   'ｾﾙPOS
                    HJERRW(123, OUTCNT) = Format(Val(RS("tb1_J0102") + 0), "#,0")
                    HJERRW(203, OUTCNT) = Format(Val(J21341), "#,0")
                    HJERRW(283, OUTCNT) = If(RS("tb1_J0102") + 0 = J21341, "○", "×")

                    HJERRW(44, OUTCNT) = "EJ72639"   'ｾﾙPOS
                    HJERRW(124, OUTCNT) = Format(Val(RS("tb1_J0103") + 0), "#,0")
                    HJERRW(204, OUTCNT) = Format(Val(J21351), "#,0")
                    HJERRW(284, OUTCNT) = If(RS("tb1_J0103") + 0 = J21351, "○", "×")

                    HJERRW(45, OUTCNT) = "EJ72640"   'ｾﾙPOS
                    HJERRW(125, OUTCNT) = Format(Val(RS("tb1_J0105") + 0), "#,0")
                    HJERRW(205, OUTCNT) = Format(Val(J21361), "#,0")
                    ' J0105 and J0106 meet entries 27 and 28 (J4504, J4505).
                    HJERRW(285, OUTCNT) = If(RS("tb1_J0105") + 0 = J21361, "○", "×")

                    HJERRW(46, OUTCNT) = "EJ72641"   'ｾﾙPOS
                    HJERRW(126, OUTCNT) = Format(Val(RS("tb1_J0106") + 0), "#,0")
                    HJERRW(206, OUTCNT) = Format(Val(J21371), "#,0")
                    HJERRW(286, OUTCNT) = If(RS("tb1_J0106") + 0 = J21371, "○", "×")

                    HJERRW(47, OUTCNT) = "EJ72642"   'ｾﾙPOS
                    HJERRW(127, OUTCNT) = Format(Val(RS("tb1_J0108") + 0), "#,0")
                    HJERRW(207, OUTCNT) = Format(Val(J21381), "#,0")
                    ' J0108 and J0109 meet entries 29 and 30 (J4508, J4509), the last JISY08F22B
                    ' values used.
                    HJERRW(287, OUTCNT) = If(RS("tb1_J0108") + 0 = J21381, "○", "×")

                    HJERRW(48, OUTCNT) = "EJ72643"   'ｾﾙPOS
                    HJERRW(128, OUTCNT) = Format(Val(RS("tb1_J0109") + 0), "#,0")
                    HJERRW(208, OUTCNT) = Format(Val(J21391), "#,0")
                    HJERRW(288, OUTCNT) = If(RS("tb1_J0109") + 0 = J21391, "○", "×")

                    ' A cell position is written only when both J0071 and J0072 are nonzero. The
                    ' comparison is strict, so equal values, including both zero, give △.
                    HJERRW(49, OUTCNT) = If((RS("tb1_J0071") + 0 <> 0) And (RS("tb1_J0072") + 0 <> 0), "EJ72644", "")   'ｾﾙPOS
                    ' Both values and the mark are written whether or not the position is filled,
                    ' so a row with an empty slot 49 still carries numbers in 129 and 209 and a
                    ' mark in 289.
                    HJERRW(129, OUTCNT) = Format(Val(RS("tb1_J0071") + 0), "#,0")
                    HJERRW(209, OUTCNT) = Format(Val(RS("tb1_J0072") + 0), "#,0")
                    ' Example: J0071 = 12 and J0072 = 5 give ○; 5 and 12, or 0 and 0, give △.
                    HJERRW(289, OUTCNT) = If(RS("tb1_J0071") + 0 > RS("tb1_J0072") + 0, "○", "△")

                    ' The same ordering rule follows for J0081 over J0082, J0091 over J0092, J0101
                    ' over J0102 and J0111 over J0112, each in its own slot up to EJ72648.
                    HJERRW(50, OUTCNT) = If((RS("tb1_J0081") + 0 <> 0) And (RS("tb1_J0082") + 0 <> 0), "EJ72645", "")   'ｾﾙPOS
                    HJERRW(130, OUTCNT) = Format(Val(RS("tb1_J0081") + 0), "#,0")
                    HJERRW(210, OUTCNT) = Format(Val(RS("tb1_J0082") + 0), "#,0")
                    ' Example: J0081 = 30 and J0082 = 30 give △ here even if both match JISY08F22B
                    ' and pass EJ72630 and EJ72631.
                    HJERRW(290, OUTCNT) = If(RS("tb1_J0081") + 0 > RS("tb1_J0082") + 0, "○", "△")

                    HJERRW(51, OUTCNT) = If((RS("tb1_J0091") + 0 <> 0) And (RS("tb1_J0092") + 0 <> 0), "EJ72646", "")   'ｾﾙPOS
                    HJERRW(131, OUTCNT) = Format(Val(RS("tb1_J0091") + 0), "#,0")
                    HJERRW(211, OUTCNT) = Format(Val(RS("tb1_J0092") + 0), "#,0")
                    ' Example: J0091 = 8 and J0092 = 0 leave slot 51 empty while the mark in 291
                    ' is ○.
                    HJERRW(291, OUTCNT) = If(RS("tb1_J0091") + 0 > RS("tb1_J0092") + 0, "○", "△")

                    HJERRW(52, OUTCNT) = If((RS("tb1_J0101") + 0 <> 0) And (RS("tb1_J0102") + 0 <> 0), "EJ72647", "")   'ｾﾙPOS
                    HJERRW(132, OUTCNT) = Format(Val(RS("tb1_J0101") + 0), "#,0")
                    HJERRW(212, OUTCNT) = Format(Val(RS("tb1_J0102") + 0), "#,0")
                    HJERRW(292, OUTCNT) = If(RS("tb1_J0101") + 0 > RS("tb1_J0102") + 0, "○", "△")

                    HJERRW(53, OUTCNT) = If((RS("tb1_J0111") + 0 <> 0) And (RS("tb1_J0112") + 0 <> 0), "EJ72648", "")   'ｾﾙPOS
                    HJERRW(133, OUTCNT) = Format(Val(RS("tb1_J0111") + 0), "#,0")
                    HJERRW(213, OUTCNT) = Format(Val(RS("tb1_J0112") + 0), "#,0")
                    ' J0111 and J0112 are read nowhere else in this function.
                    HJERRW(293, OUTCNT) = If(RS("tb1_J0111") + 0 > RS("tb1_J0112") + 0, "○", "△")

                    HJERRW(54, OUTCNT) = "EJ72649"   'ｾﾙPOS
                    HJERRW(134, OUTCNT) = Format(Val(RS("tb1_J0191") + 0), "#,0")
                    ' J0191 must equal J0061 + J0121 + J0151 + J0181, e.g. 10 + 20 + 30 + 40 =
                    ' 100; any difference is an error (×).
                    HJERRW(214, OUTCNT) = Format(Val(RS("tb1_J0061") + RS("tb1_J0121") + RS("tb1_J0151") + RS("tb1_J0181") + 0), "#,0")
                    ' The four-term sum is written out again here instead of being reused, so a
                    ' change to its terms must be made on both lines, or the shown comparison
                    ' value and the mark will disagree.
                    HJERRW(294, OUTCNT) = If(RS("tb1_J0191") + 0 = (RS("tb1_J0061") + RS("tb1_J0121") + RS("tb1_J0151") + RS("tb1_J0181") + 0), "○", "×")

                    HJERRW(55, OUTCNT) = "EJ72650"   'ｾﾙPOS
                    HJERRW(135, OUTCNT) = Format(Val(RS("tb1_J0192") + 0), "#,0")
                    ' EJ72650 applies the same rule to the second columns: J0192 must equal J0062
                    ' + J0122 + J0152 + J0182, again written on two lines.
                    HJERRW(215, OUTCNT) = Format(Val(RS("tb1_J0062") + RS("tb1_J0122") + RS("tb1_J0152") + RS("tb1_J0182") + 0), "#,0")
                    HJERRW(295, OUTCNT) = If(RS("tb1_J0192") + 0 = (RS("tb1_J0062") + RS("tb1_J0122") + RS("tb1_J0152") + RS("tb1_J0182") + 0), "○", "×")

                    HJERRW(56, OUTCNT) = "EJ72651"   'ｾﾙPOS
                    ' EJ72651 to EJ72654 apply the sign test to J0133, J0143, J0163 and J0173,
                    ' with 0 shown as the bound.
                    HJERRW(136, OUTCNT) = Format(Val(RS("tb1_J0133") + 0), "#,0")
                    HJERRW(216, OUTCNT) = Format(Val(0), "#,0")
                    HJERRW(296, OUTCNT) = If(RS("tb1_J0133") + 0 >= 0, "○", "△")

                    HJERRW(57, OUTCNT) = "EJ72652"   'ｾﾙPOS
                    HJERRW(137, OUTCNT) = Format(Val(RS("tb1_J0143") + 0), "#,0")
                    HJERRW(217, OUTCNT) = Format(Val(0), "#,0")
                    HJERRW(297, OUTCNT) = If(RS("tb1_J0143") + 0 >= 0, "○", "△")

                    HJERRW(58, OUTCNT) = "EJ72653"   'ｾﾙPOS
                    HJERRW(138, OUTCNT) = Format(Val(RS("tb1_J0163") + 0), "#,0")
                    HJERRW(218, OUTCNT) = Format(Val(0), "#,0")
                    HJERRW(298, OUTCNT) = If(RS("tb1_J0163") + 0 >= 0, "○", "△")

                    HJERRW(59, OUTCNT) = "EJ72654"   'ｾﾙPOS
                    HJERRW(139, OUTCNT) = Format(Val(RS("tb1_J0173") + 0), "#,0")
                    HJERRW(219, OUTCNT) = Format(Val(0), "#,0")
                    HJERRW(299, OUTCNT) = If(RS("tb1_J0173") + 0 >= 0, "○", "△")

                    HJERRW(60, OUTCNT) = "EJ72655"   'ｾﾙPOS
                    ' EJ72655 to EJ72658 apply the subset rule to the J013x, J014x, J016x and
                    ' J017x groups: xx1 must be at least xx7.
                    HJERRW(140, OUTCNT) = Format(Val(RS("tb1_J0131") + 0), "#,0")
                    HJERRW(220, OUTCNT) = Format(Val(RS("tb1_J0137") + 0), "#,0")
                    HJERRW(300, OUTCNT) = If(RS("tb1_J0131") + 0 >= RS("tb1_J0137") + 0, "○", "△")

                    HJERRW(61, OUTCNT) = "EJ72656"   'ｾﾙPOS
                    HJERRW(141, OUTCNT) = Format(Val(RS("tb1_J0141") + 0), "#,0")
                    HJERRW(221, OUTCNT) = Format(Val(RS("tb1_J0147") + 0), "#,0")
                    HJERRW(301, OUTCNT) = If(RS("tb1_J0141") + 0 >= RS("tb1_J0147") + 0, "○", "△")

                    HJERRW(62, OUTCNT) = "EJ72657"   'ｾﾙPOS
                    HJERRW(142, OUTCNT) = Format(Val(RS("tb1_J0161") + 0), "#,0")
                    HJERRW(222, OUTCNT) = Format(Val(RS("tb1_J0167") + 0), "#,0")
                    HJERRW(302, OUTCNT) = If(RS("tb1_J0161") + 0 >= RS("tb1_J0167") + 0, "○", "△")

                    HJERRW(63, OUTCNT) = "EJ72658"   'ｾﾙPOS
                    HJERRW(143, OUTCNT) = Format(Val(RS("tb1_J0171") + 0), "#,0")
                    HJERRW(223, OUTCNT) = Format(Val(RS("tb1_J0177") + 0), "#,0")
                    HJERRW(303, OUTCNT) = If(RS("tb1_J0171") + 0 >= RS("tb1_J0177") + 0, "○", "△")

                    ' The cell position is written only when the divisor J0011 is nonzero. When it
                    ' is zero the ratio is 0 and the mark is △, so the mark is filled even though
                    ' the position is empty.
                    HJERRW(72, OUTCNT) = If(RS("tb1_J0011") <> 0, "EJ72667", "")
                    ' The ratio is shown with two decimals, e.g. 0.85, matching its rounding, so
                    ' the shown value is the one tested.
                    HJERRW(152, OUTCNT) = Format(Val(J0014 + 0), "#,0.00")
                    ' This text only labels the band; the test on the next line decides the mark,
                    ' so changing the band means editing both.
                    HJERRW(232, OUTCNT) = "0.80 ～ 0.99"
                    ' The ratio is rounded before this test, so < 1 acts as <= 0.99 and matches
                    ' the range text. A raw ratio of 0.7951 rounds to 0.80 and passes; 0.996
                    ' rounds to 1.00 and gives △.
                    HJERRW(312, OUTCNT) = If(J0014 + 0 >= 0.8 And J0014 + 0 < 1, "○", "△")
                    ' Slots 73 to 76 repeat the band check for J0024, J0034, J0044 and J0054, each
                    ' filling its position only when its own divisor is nonzero.
                    HJERRW(73, OUTCNT) = If(RS("tb1_J0021") <> 0, "EJ72668", "")
                    HJERRW(153, OUTCNT) = Format(Val(J0024 + 0), "#,0.00")
                    HJERRW(233, OUTCNT) = "0.80 ～ 0.99"
                    ' Example: J0021 = 0 makes J0024 0, so slot 73 is empty and the mark in 313 is
                    ' △.
                    HJERRW(313, OUTCNT) = If(J0024 + 0 >= 0.8 And J0024 + 0 < 1, "○", "△")
                    HJERRW(74, OUTCNT) = If(RS("tb1_J0031") <> 0, "EJ72669", "")
                    HJERRW(154, OUTCNT) = Format(Val(J0034 + 0), "#,0.00")
                    HJERRW(234, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(314, OUTCNT) = If(J0034 + 0 >= 0.8 And J0034 + 0 < 1, "○", "△")
                    HJERRW(75, OUTCNT) = If(RS("tb1_J0041") <> 0, "EJ72670", "")
                    HJERRW(155, OUTCNT) = Format(Val(J0044 + 0), "#,0.00")
                    HJERRW(235, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(315, OUTCNT) = If(J0044 + 0 >= 0.8 And J0044 + 0 < 1, "○", "△")
                    HJERRW(76, OUTCNT) = If(RS("tb1_J0051") <> 0, "EJ72671", "")
                    HJERRW(156, OUTCNT) = Format(Val(J0054 + 0), "#,0.00")
                    HJERRW(236, OUTCNT) = "0.80 ～ 0.99"
                    ' Example: J0052 = 90 and J0051 = 100 give J0054 = 0.90, shown as 0.90, which
                    ' passes.
                    HJERRW(316, OUTCNT) = If(J0054 + 0 >= 0.8 And J0054 + 0 < 1, "○", "△")
                    ' Slots 77 to 81 (EJ72672 to EJ72676) are blanked to keep the layout. Slots 64
                    ' to 71 are not assigned here, so for this row they keep whatever the array
                    ' holds after the resize.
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

                    ' Slots 82 to 85 (EJ72677 to EJ72680) apply the band check to J0134, J0144,
                    ' J0164 and J0174, again with an empty position when the divisor is 0.
                    HJERRW(82, OUTCNT) = If(RS("tb1_J0131") <> 0, "EJ72677", "")
                    HJERRW(162, OUTCNT) = Format(Val(J0134 + 0), "#,0.00")
                    HJERRW(242, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(322, OUTCNT) = If(J0134 + 0 >= 0.8 And J0134 + 0 < 1, "○", "△")
                    HJERRW(83, OUTCNT) = If(RS("tb1_J0141") <> 0, "EJ72678", "")
                    HJERRW(163, OUTCNT) = Format(Val(J0144 + 0), "#,0.00")
                    HJERRW(243, OUTCNT) = "0.80 ～ 0.99"
                    ' Example: J0142 = 79 and J0141 = 100 give J0144 = 0.79, which is below 0.8
                    ' and gives △.
                    HJERRW(323, OUTCNT) = If(J0144 + 0 >= 0.8 And J0144 + 0 < 1, "○", "△")
                    HJERRW(84, OUTCNT) = If(RS("tb1_J0161") <> 0, "EJ72679", "")
                    HJERRW(164, OUTCNT) = Format(Val(J0164 + 0), "#,0.00")
                    HJERRW(244, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(324, OUTCNT) = If(J0164 + 0 >= 0.8 And J0164 + 0 < 1, "○", "△")
                    HJERRW(85, OUTCNT) = If(RS("tb1_J0171") <> 0, "EJ72680", "")
                    HJERRW(165, OUTCNT) = Format(Val(J0174 + 0), "#,0.00")
                    HJERRW(245, OUTCNT) = "0.80 ～ 0.99"
                    ' Slot 325 is the highest index in the first dimension that this function
                    ' writes, within the bound of 400 set by the resize.
                    HJERRW(325, OUTCNT) = If(J0174 + 0 >= 0.8 And J0174 + 0 < 1, "○", "△")

                Loop
            End If
            ' On normal completion the reader is disposed here, inside the Try, so a failure while
            ' disposing is also wrapped by the Catch.
            RS.Dispose()
            ' Setting RS to Nothing after disposing it stops the Finally block from disposing it a
            ' second time.
            RS = Nothing

        Catch ex As Exception
            ' The exception is rethrown with the function name in front of its message, and the
            ' original stays as InnerException.
            Throw New Exception("J07026CHK " & ex.Message, ex)
        Finally
            ' This runs on every exit, but it disposes the reader only when an exception left the
            ' Try after ExecuteSql2 had returned it.
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        ' Reached only when the Try completed, because the Catch always throws; assigning to the
        ' function name sets the value returned at End Function.
        J07026CHK = True
    End Function


End Class
