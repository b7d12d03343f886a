' Checks the figures of one reporting form for the current year and prefecture against five other
' tables, and writes the outcome into the shared HJERRW array. J0801CHK builds a single query over
' JISY091, with left joins to five tables keyed by NENDO, TCD and HCD, and filters it by the
' global year, prefecture and insurer code. For each returned row it gathers the joined figures
' into a string buffer, converts them to numbers, and derives ratios and differences. It then
' increments the shared OUTCNT counter and fills one new HJERRW column with a code, an actual
' value, an expected value and a ○, × or △ mark for each check. Callers must set gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and dbj first, and columns written by earlier calls stay in HJERRW
' because this code only appends.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsCheck

    ''' <summary>
    ''' Returns True whenever every matching row has been written to HJERRW, whether or not any
    ''' check scored × or △. With g選択 = 0 the query keeps only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With 1
    ''' it keeps every insurer whose 保険者マスタ row has SEL = 1, and any other value matches no rows. A
    ''' failure in the query or in any row is rethrown with the method name in front, so a caller
    ''' never receives the False set at the start.
    ''' </summary>
    Function J0801CHK(ByVal g選択 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' The select list is built one column at a time, and each alias carries its table prefix
        ' so the reader can fetch fields by name; the trailing comment on each piece is the column
        ' code without its J.
        strSQL = "SELECT "
        ' NENDO and TUKI are only copied into the header of the output column, while TCD and HCD
        ' are the keys used by every join below.
        strSQL += " tb1.NENDO As tb1_NENDO"        '年度
        strSQL += ", tb1.TUKI As tb1_TUKI"         '対象年月
        strSQL += ", tb1.TCD As tb1_TCD"           '等
        strSQL += ", tb1.HCD As tb1_HCD"           '保険者
        ' J0001 is the only tb1 figure compared to eight decimal places (check EJ81001), against
        ' tb2.J0151; every other comparison is shown as a whole number.
        strSQL += ", tb1.J0001 As tb1_J0001"       '0001
        ' In the groups 001x to 005x, 013x, 014x, 016x and 017x, the column ending in 1 is the
        ' denominator of a ratio and the one ending in 2 its numerator. The column ending in 3
        ' must not be negative, and the one ending in 7 must not exceed the one ending in 1.
        strSQL += ", tb1.J0011 As tb1_J0011"       '0011
        strSQL += ", tb1.J0012 As tb1_J0012"       '0012
        strSQL += ", tb1.J0013 As tb1_J0013"       '0013
        strSQL += ", tb1.J0017 As tb1_J0017"       '0017
        strSQL += ", tb1.J0021 As tb1_J0021"       '0021
        strSQL += ", tb1.J0022 As tb1_J0022"       '0022
        strSQL += ", tb1.J0023 As tb1_J0023"       '0023
        strSQL += ", tb1.J0025 As tb1_J0025"       '0025
        strSQL += ", tb1.J0026 As tb1_J0026"       '0026
        strSQL += ", tb1.J0027 As tb1_J0027"       '0027
        strSQL += ", tb1.J0028 As tb1_J0028"       '0028
        strSQL += ", tb1.J0029 As tb1_J0029"       '0029
        strSQL += ", tb1.J0031 As tb1_J0031"       '0031
        strSQL += ", tb1.J0032 As tb1_J0032"       '0032
        strSQL += ", tb1.J0033 As tb1_J0033"       '0033
        strSQL += ", tb1.J0037 As tb1_J0037"       '0037
        strSQL += ", tb1.J0041 As tb1_J0041"       '0041
        strSQL += ", tb1.J0042 As tb1_J0042"       '0042
        strSQL += ", tb1.J0043 As tb1_J0043"       '0043
        strSQL += ", tb1.J0045 As tb1_J0045"       '0045
        strSQL += ", tb1.J0046 As tb1_J0046"       '0046
        strSQL += ", tb1.J0047 As tb1_J0047"       '0047
        strSQL += ", tb1.J0048 As tb1_J0048"       '0048
        strSQL += ", tb1.J0049 As tb1_J0049"       '0049
        strSQL += ", tb1.J0051 As tb1_J0051"       '0051
        strSQL += ", tb1.J0052 As tb1_J0052"       '0052
        strSQL += ", tb1.J0053 As tb1_J0053"       '0053
        strSQL += ", tb1.J0057 As tb1_J0057"       '0057
        ' J0061/J0062, J0121/J0122, J0151/J0152 and J0181/J0182 are used only inside the sum
        ' checks against J0191 and J0192.
        strSQL += ", tb1.J0061 As tb1_J0061"       '0061
        strSQL += ", tb1.J0062 As tb1_J0062"       '0062
        ' The pairs J0071/J0072 through J0111/J0112 are each tested with a strict greater-than,
        ' and their second members are summed against a figure derived from tb3 to tb6.
        strSQL += ", tb1.J0071 As tb1_J0071"       '0071
        strSQL += ", tb1.J0072 As tb1_J0072"       '0072
        strSQL += ", tb1.J0081 As tb1_J0081"       '0081
        strSQL += ", tb1.J0082 As tb1_J0082"       '0082
        strSQL += ", tb1.J0083 As tb1_J0083"       '0083
        strSQL += ", tb1.J0085 As tb1_J0085"       '0085
        strSQL += ", tb1.J0086 As tb1_J0086"       '0086
        strSQL += ", tb1.J0088 As tb1_J0088"       '0088
        strSQL += ", tb1.J0089 As tb1_J0089"       '0089
        strSQL += ", tb1.J0091 As tb1_J0091"       '0091
        strSQL += ", tb1.J0092 As tb1_J0092"       '0092
        strSQL += ", tb1.J0101 As tb1_J0101"       '0101
        strSQL += ", tb1.J0102 As tb1_J0102"       '0102
        strSQL += ", tb1.J0103 As tb1_J0103"       '0103
        strSQL += ", tb1.J0105 As tb1_J0105"       '0105
        strSQL += ", tb1.J0106 As tb1_J0106"       '0106
        strSQL += ", tb1.J0108 As tb1_J0108"       '0108
        strSQL += ", tb1.J0109 As tb1_J0109"       '0109
        strSQL += ", tb1.J0111 As tb1_J0111"       '0111
        strSQL += ", tb1.J0112 As tb1_J0112"       '0112
        strSQL += ", tb1.J0121 As tb1_J0121"       '0121
        strSQL += ", tb1.J0122 As tb1_J0122"       '0122
        strSQL += ", tb1.J0131 As tb1_J0131"       '0131
        strSQL += ", tb1.J0132 As tb1_J0132"       '0132
        strSQL += ", tb1.J0133 As tb1_J0133"       '0133
        strSQL += ", tb1.J0137 As tb1_J0137"       '0137
        strSQL += ", tb1.J0141 As tb1_J0141"       '0141
        strSQL += ", tb1.J0142 As tb1_J0142"       '0142
        strSQL += ", tb1.J0143 As tb1_J0143"       '0143
        strSQL += ", tb1.J0147 As tb1_J0147"       '0147
        strSQL += ", tb1.J0151 As tb1_J0151"       '0151
        strSQL += ", tb1.J0152 As tb1_J0152"       '0152
        strSQL += ", tb1.J0161 As tb1_J0161"       '0161
        strSQL += ", tb1.J0162 As tb1_J0162"       '0162
        strSQL += ", tb1.J0163 As tb1_J0163"       '0163
        strSQL += ", tb1.J0167 As tb1_J0167"       '0167
        strSQL += ", tb1.J0171 As tb1_J0171"       '0171
        strSQL += ", tb1.J0172 As tb1_J0172"       '0172
        strSQL += ", tb1.J0173 As tb1_J0173"       '0173
        strSQL += ", tb1.J0177 As tb1_J0177"       '0177
        strSQL += ", tb1.J0181 As tb1_J0181"       '0181
        strSQL += ", tb1.J0182 As tb1_J0182"       '0182
        ' J0191 and J0192 must equal the sums of the 006x, 012x, 015x and 018x columns ending in 1
        ' and in 2 respectively.
        strSQL += ", tb1.J0191 As tb1_J0191"       '0191
        strSQL += ", tb1.J0192 As tb1_J0192"       '0192
        ' tb1 also has a J0151 column, so the tb1_/tb2_ aliases keep the two apart in the reader;
        ' this tb2 value is the expected figure for tb1.J0001.
        strSQL += ", tb2.J0151 As tb2_J0151"       '0151
        ' The tb2 columns are copied in this order into consecutive strMSG slots, skipping slots 4
        ' and 13, and become the expected values of the equality checks.
        strSQL += ", tb2.J1501 As tb2_J1501"       '1501
        strSQL += ", tb2.J1502 As tb2_J1502"       '1502
        strSQL += ", tb2.J1503 As tb2_J1503"       '1503
        strSQL += ", tb2.J1504 As tb2_J1504"       '1504
        strSQL += ", tb2.J1505 As tb2_J1505"       '1505
        strSQL += ", tb2.J1506 As tb2_J1506"       '1506
        strSQL += ", tb2.J1508 As tb2_J1508"       '1508
        strSQL += ", tb2.J1509 As tb2_J1509"       '1509
        strSQL += ", tb2.J2501 As tb2_J2501"       '2501
        strSQL += ", tb2.J2502 As tb2_J2502"       '2502
        strSQL += ", tb2.J2503 As tb2_J2503"       '2503
        strSQL += ", tb2.J2504 As tb2_J2504"       '2504
        strSQL += ", tb2.J2505 As tb2_J2505"       '2505
        strSQL += ", tb2.J2506 As tb2_J2506"       '2506
        strSQL += ", tb2.J2508 As tb2_J2508"       '2508
        strSQL += ", tb2.J2509 As tb2_J2509"       '2509
        strSQL += ", tb2.J3501 As tb2_J3501"       '3501
        strSQL += ", tb2.J3502 As tb2_J3502"       '3502
        strSQL += ", tb2.J3503 As tb2_J3503"       '3503
        strSQL += ", tb2.J3504 As tb2_J3504"       '3504
        strSQL += ", tb2.J3505 As tb2_J3505"       '3505
        strSQL += ", tb2.J3508 As tb2_J3508"       '3508
        strSQL += ", tb2.J3509 As tb2_J3509"       '3509
        strSQL += ", tb2.J4501 As tb2_J4501"       '4501
        strSQL += ", tb2.J4502 As tb2_J4502"       '4502
        strSQL += ", tb2.J4503 As tb2_J4503"       '4503
        strSQL += ", tb2.J4504 As tb2_J4504"       '4504
        strSQL += ", tb2.J4505 As tb2_J4505"       '4505
        strSQL += ", tb2.J4508 As tb2_J4508"       '4508
        strSQL += ", tb2.J4509 As tb2_J4509"       '4509
        ' These expressions are computed by the database, so if either operand is NULL, including
        ' when no tb3 row matches, the whole value is NULL and its strMSG slot keeps "0".
        strSQL += ", tb3.J0013-tb3.J0303 As tb3_J0013W"    '0013-0303
        strSQL += ", tb3.J0303+tb3.J0023 As tb3_J0303W"    '0303+0023
        strSQL += ", tb3.J0053+tb3.J0073 As tb3_J0053W"    '0053+0073
        strSQL += ", tb3.J0118 As tb3_J0118"      '0118
        ' tb4, tb5 and tb6 supply the figures that are later subtracted from the matching tb3
        ' figures, each table with its own column codes.
        strSQL += ", tb4.J0313-tb4.J0323 As tb4_J0313W"    '0313-0323
        strSQL += ", tb4.J0323+tb4.J0333 As tb4_J0323W"    '0323+0333
        strSQL += ", tb4.J0363+tb4.J0383 As tb4_J0363W"    '0363+0383
        ' J0699, J0729 and J0759 are subtracted from tb3.J0118 to give the expected total for
        ' check EJ81060.
        strSQL += ", tb4.J0699 As tb4_J0699"      '0699
        strSQL += ", tb5.J0403-tb5.J0413 As tb5_J0403W"    '0403-0413
        strSQL += ", tb5.J0413+tb5.J0423 As tb5_J0413W"    '0413+0423
        strSQL += ", tb5.J0453+tb5.J0473 As tb5_J0453W"    '0453+0473
        strSQL += ", tb5.J0729 As tb5_J0729"      '0729
        strSQL += ", tb6.J0493-tb6.J0503 As tb6_J0493W"    '0493-0503
        strSQL += ", tb6.J0503+tb6.J0513 As tb6_J0503W"    '0503+0513
        strSQL += ", tb6.J0543+tb6.J0563 As tb6_J0543W"    '0543+0563
        strSQL += ", tb6.J0759 As tb6_J0759"      '0759
        ' JISY091 drives the query, and every other table is joined with LEFT JOIN, so a tb1 row
        ' is returned even when none of the joined tables has a matching row.
        strSQL += " FROM JISY091 As tb1 "
        '検診結果（都道府県）
        strSQL += " LEFT JOIN JISY09F12 As tb2"
        ' Each join matches on year, prefecture and insurer; more than one matching row in a
        ' joined table would repeat the tb1 row and add a further HJERRW column for it.
        strSQL += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        '疾病一覧表（その１）
        strSQL += " LEFT JOIN JISKT22 As tb3"
        strSQL += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        '疾病一覧表（その３－２）
        strSQL += " LEFT JOIN JISKT222 As tb4"
        strSQL += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        '疾病一覧表（その４－３）
        strSQL += " LEFT JOIN JISKT223 As tb5"
        strSQL += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        '疾病一覧表（その４－４）
        strSQL += " LEFT JOIN JISKT224 As tb6"
        strSQL += " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        ' Single quotes in the year are doubled so the value stays one SQL string literal, while
        ' the prefecture and insurer codes are inserted as bare numbers. Because AND binds tighter
        ' than OR, the condition reads (HCD = insurer AND g選択 = 0) OR (SEL = 1 AND g選択 = 1), and
        ' the HCD range 300 to 887 inclusive applies in both cases.
        strSQL = strSQL & " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & _
            g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & _
            g選択 & "=1)) AND tb1.HCD between 300 AND 887 "

        ' The function value is set before the Try, but an exception leaves the function by the
        ' rethrow below, so only the True at the end is ever returned.
        J0801CHK = False
        ' One Try covers both the query and the processing of every row, so an error in a late row
        ' stops the run after earlier rows have already been appended to HJERRW.
        Try

            ' dbj.ExecuteSql2 hands back an open OdbcDataReader, which this method releases on the
            ' normal path and again in Finally if an error interrupts the loop.
            rs = dbj.ExecuteSql2(strSQL)
            ' With no matching rows nothing is appended, OUTCNT is left unchanged, and the
            ' function still returns True.
            If rs.HasRows Then
                ' Each row read is one insurer and produces exactly one new HJERRW column.
                While rs.Read
                    '年度
                    Dim wNendo As Date = rs("tb1_NENDO")
                    ' The buffer holds 49 string slots, each set to "0" first, so any joined
                    ' figure that is NULL or missing later parses to 0. Slots 4 and 13 are never
                    ' filled or read.
                    Dim strMSG(48) As String
                    ' wERR0001 to wERR0010 hold ratios of the tb1 column ending in 2 to the one
                    ' ending in 1, rounded to two decimals with banker's rounding, and are 0 when
                    ' the denominator is 0. For example, 47 / 60 = 0.78333 gives 0.78. No ratio is
                    ' declared for the 006x group, so the names jump from 0005 to 0007.
                    Dim wERR0001 As Decimal
                    Dim wERR0002 As Decimal
                    Dim wERR0003 As Decimal
                    Dim wERR0004 As Decimal
                    Dim wERR0005 As Decimal

                    Dim wERR0007 As Decimal
                    Dim wERR0008 As Decimal
                    Dim wERR0009 As Decimal
                    Dim wERR0010 As Decimal

                    ' wERR0011 to wERR2511 hold the expected values parsed from the tb2 slots of
                    ' strMSG, in slot order but with slots 4 and 13 skipped.
                    Dim wERR0011 As Decimal
                    Dim wERR0012 As Decimal
                    Dim wERR0013 As Decimal
                    Dim wERR0014 As Decimal
                    Dim wERR0015 As Decimal
                    Dim wERR0016 As Decimal
                    Dim wERR0017 As Decimal
                    Dim wERR0018 As Decimal
                    Dim wERR0019 As Decimal
                    Dim wERR0020 As Decimal
                    Dim wERR0021 As Decimal
                    Dim wERR0022 As Decimal
                    Dim wERR0023 As Decimal
                    Dim wERR0024 As Decimal
                    Dim wERR0025 As Decimal
                    Dim wERR0026 As Decimal
                    Dim wERR0027 As Decimal
                    Dim wERR0028 As Decimal
                    Dim wERR0029 As Decimal
                    Dim wERR0030 As Decimal
                    Dim wERR2501 As Decimal
                    Dim wERR2502 As Decimal
                    ' The loop fills slots 0 to 48 inclusive, which matches the upper bound 48
                    ' given in the Dim.
                    For i As Integer = 0 To 48
                        strMSG(i) = "0"
                    Next
                    If rs.HasRows Then
                        ' Each field is copied only when it is not DBNull; under Option Strict Off
                        ' the value is converted implicitly to String on assignment.
                        If Not IsDBNull(rs("tb2_J0151")) Then
                            strMSG(0) = rs("tb2_J0151")
                        End If
                        If Not IsDBNull(rs("tb2_J1501")) Then
                            strMSG(1) = rs("tb2_J1501")
                        End If
                        If Not IsDBNull(rs("tb2_J1502")) Then
                            strMSG(2) = rs("tb2_J1502")
                        End If
                        If Not IsDBNull(rs("tb2_J1503")) Then
                            strMSG(3) = rs("tb2_J1503")
                        End If
                        If Not IsDBNull(rs("tb2_J1504")) Then
                            ' J1504 goes to slot 5 rather than 4, which leaves slot 4 at "0";
                            ' wERR0015 reads slot 5 to match.
                            strMSG(5) = rs("tb2_J1504")
                        End If
                        If Not IsDBNull(rs("tb2_J1505")) Then
                            strMSG(6) = rs("tb2_J1505")
                        End If
                        If Not IsDBNull(rs("tb2_J1506")) Then
                            strMSG(7) = rs("tb2_J1506")
                        End If
                        If Not IsDBNull(rs("tb2_J1508")) Then
                            strMSG(8) = rs("tb2_J1508")
                        End If
                        If Not IsDBNull(rs("tb2_J1509")) Then
                            strMSG(9) = rs("tb2_J1509")
                        End If
                        If Not IsDBNull(rs("tb2_J2501")) Then
                            strMSG(10) = rs("tb2_J2501")
                        End If
                        If Not IsDBNull(rs("tb2_J2502")) Then
                            strMSG(11) = rs("tb2_J2502")
                        End If
                        If Not IsDBNull(rs("tb2_J2503")) Then
                            strMSG(12) = rs("tb2_J2503")
                        End If
                        If Not IsDBNull(rs("tb2_J2504")) Then
                            ' J2504 likewise skips to slot 14, leaving slot 13 unused, and
                            ' wERR0023 reads slot 14.
                            strMSG(14) = rs("tb2_J2504")
                        End If
                        If Not IsDBNull(rs("tb2_J2505")) Then
                            strMSG(15) = rs("tb2_J2505")
                        End If
                        If Not IsDBNull(rs("tb2_J2506")) Then
                            strMSG(16) = rs("tb2_J2506")
                        End If
                        If Not IsDBNull(rs("tb2_J2508")) Then
                            strMSG(17) = rs("tb2_J2508")
                        End If
                        If Not IsDBNull(rs("tb2_J2509")) Then
                            strMSG(18) = rs("tb2_J2509")
                        End If
                        If Not IsDBNull(rs("tb2_J3501")) Then
                            strMSG(19) = rs("tb2_J3501")
                        End If
                        If Not IsDBNull(rs("tb2_J3502")) Then
                            strMSG(20) = rs("tb2_J3502")
                        End If
                        If Not IsDBNull(rs("tb2_J3503")) Then
                            strMSG(21) = rs("tb2_J3503")
                        End If
                        If Not IsDBNull(rs("tb2_J3504")) Then
                            strMSG(22) = rs("tb2_J3504")
                        End If
                        If Not IsDBNull(rs("tb2_J3505")) Then
                            strMSG(23) = rs("tb2_J3505")
                        End If
                        If Not IsDBNull(rs("tb2_J3508")) Then
                            strMSG(24) = rs("tb2_J3508")
                        End If
                        If Not IsDBNull(rs("tb2_J3509")) Then
                            strMSG(25) = rs("tb2_J3509")
                        End If
                        If Not IsDBNull(rs("tb2_J4501")) Then
                            strMSG(26) = rs("tb2_J4501")
                        End If
                        If Not IsDBNull(rs("tb2_J4502")) Then
                            strMSG(27) = rs("tb2_J4502")
                        End If
                        If Not IsDBNull(rs("tb2_J4503")) Then
                            strMSG(28) = rs("tb2_J4503")
                        End If
                        If Not IsDBNull(rs("tb2_J4504")) Then
                            strMSG(29) = rs("tb2_J4504")
                        End If
                        If Not IsDBNull(rs("tb2_J4505")) Then
                            strMSG(30) = rs("tb2_J4505")
                        End If
                        If Not IsDBNull(rs("tb2_J4508")) Then
                            strMSG(31) = rs("tb2_J4508")
                        End If
                        If Not IsDBNull(rs("tb2_J4509")) Then
                            strMSG(32) = rs("tb2_J4509")
                        End If

                        ' Slots 33 to 40 pair each tb3 base figure with the matching figure from
                        ' tb4, tb5 and tb6: 33/35/37/39 hold the first differences, and
                        ' 34/36/38/40 the plain totals.
                        If Not IsDBNull(rs("tb3_J0013W")) Then
                            strMSG(33) = rs("tb3_J0013W")
                        End If
                        If Not IsDBNull(rs("tb3_J0118")) Then
                            strMSG(34) = rs("tb3_J0118")
                        End If


                        ' tb4's difference J0313 - J0323 goes to slot 35 and is subtracted from
                        ' slot 33 when WERR23304K1 is computed.
                        If Not IsDBNull(rs("tb4_J0313W")) Then
                            strMSG(35) = rs("tb4_J0313W")
                        End If
                        If Not IsDBNull(rs("tb4_J0699")) Then
                            strMSG(36) = rs("tb4_J0699")
                        End If
                        If Not IsDBNull(rs("tb5_J0403W")) Then
                            strMSG(37) = rs("tb5_J0403W")
                        End If
                        If Not IsDBNull(rs("tb5_J0729")) Then
                            strMSG(38) = rs("tb5_J0729")
                        End If
                        If Not IsDBNull(rs("tb6_J0493W")) Then
                            strMSG(39) = rs("tb6_J0493W")
                        End If
                        If Not IsDBNull(rs("tb6_J0759")) Then
                            strMSG(40) = rs("tb6_J0759")
                        End If


                        ' Slots 41 to 44 hold the four sums ending in W from the second group of
                        ' each table, and they combine into WERR2530.
                        If Not IsDBNull(rs("tb3_J0303W")) Then
                            strMSG(41) = rs("tb3_J0303W")
                        End If

                        If Not IsDBNull(rs("tb4_J0323W")) Then
                            strMSG(42) = rs("tb4_J0323W")
                        End If

                        If Not IsDBNull(rs("tb5_J0413W")) Then
                            strMSG(43) = rs("tb5_J0413W")
                        End If
                        If Not IsDBNull(rs("tb6_J0503W")) Then
                            strMSG(44) = rs("tb6_J0503W")
                        End If

                        ' Slots 45 to 48 hold the third group of sums, and they combine into
                        ' WERR2560.
                        If Not IsDBNull(rs("tb3_J0053W")) Then
                            strMSG(45) = rs("tb3_J0053W")
                        End If

                        If Not IsDBNull(rs("tb4_J0363W")) Then
                            strMSG(46) = rs("tb4_J0363W")
                        End If

                        If Not IsDBNull(rs("tb5_J0453W")) Then
                            strMSG(47) = rs("tb5_J0453W")
                        End If
                        If Not IsDBNull(rs("tb6_J0543W")) Then
                            strMSG(48) = rs("tb6_J0543W")
                        End If


                    End If
                    'ERR0001
                    wERR0001 = If(rs("tb1_J0011") <> 0, Math.Round(CDec(rs("tb1_J0012") / rs("tb1_J0011")), 2, MidpointRounding.ToEven), 0)
                    'ERR0002
                    wERR0002 = If(rs("tb1_J0021") <> 0, Math.Round(CDec(rs("tb1_J0022") / rs("tb1_J0021")), 2, MidpointRounding.ToEven), 0)
                    'ERR0003
                    wERR0003 = If(rs("tb1_J0031") <> 0, Math.Round(CDec(rs("tb1_J0032") / rs("tb1_J0031")), 2, MidpointRounding.ToEven), 0)
                    'ERR0004
                    wERR0004 = If(rs("tb1_J0041") <> 0, Math.Round(CDec(rs("tb1_J0042") / rs("tb1_J0041")), 2, MidpointRounding.ToEven), 0)
                    'ERR0005
                    wERR0005 = If(rs("tb1_J0051") <> 0, Math.Round(CDec(rs("tb1_J0052") / rs("tb1_J0051")), 2, MidpointRounding.ToEven), 0)

                    'ERR0007
                    wERR0007 = If(rs("tb1_J0131") <> 0, Math.Round(CDec(rs("tb1_J0132") / rs("tb1_J0131")), 2, MidpointRounding.ToEven), 0)
                    'ERR0008
                    wERR0008 = If(rs("tb1_J0141") <> 0, Math.Round(CDec(rs("tb1_J0142") / rs("tb1_J0141")), 2, MidpointRounding.ToEven), 0)
                    'ERR0009
                    wERR0009 = If(rs("tb1_J0161") <> 0, Math.Round(CDec(rs("tb1_J0162") / rs("tb1_J0161")), 2, MidpointRounding.ToEven), 0)
                    'ERR0010
                    wERR0010 = If(rs("tb1_J0171") <> 0, Math.Round(CDec(rs("tb1_J0172") / rs("tb1_J0171")), 2, MidpointRounding.ToEven), 0)

                    ' Val parses the leading number of each string, so an untouched "0" slot gives
                    ' 0. When there is no tb2 row, every expected value is therefore 0, and any
                    ' nonzero tb1 figure compared with it is marked ×.
                    wERR0011 = Val(strMSG(0))
                    wERR0012 = Val(strMSG(1))
                    wERR0013 = Val(strMSG(2))
                    wERR0014 = Val(strMSG(3))
                    ' From here on each slot index is one higher than the variable suffix
                    ' suggests, because slot 4 is skipped.
                    wERR0015 = Val(strMSG(5))
                    wERR0016 = Val(strMSG(6))
                    wERR0017 = Val(strMSG(7))
                    wERR0018 = Val(strMSG(8))
                    wERR0019 = Val(strMSG(9))
                    wERR0020 = Val(strMSG(10))
                    wERR0021 = Val(strMSG(11))
                    wERR0022 = Val(strMSG(12))
                    ' A second skip, of slot 13, shifts the mapping again, so wERR0023 is J2504
                    ' and wERR2501 is J3504.
                    wERR0023 = Val(strMSG(14))
                    wERR0024 = Val(strMSG(15))
                    wERR0025 = Val(strMSG(16))
                    wERR0026 = Val(strMSG(17))
                    wERR0027 = Val(strMSG(18))
                    wERR0028 = Val(strMSG(19))
                    wERR0029 = Val(strMSG(20))
                    wERR0030 = Val(strMSG(21))
                    ' wERR2501 and the values after it continue the same mapping: slots 22 to 25
                    ' are J3504, J3505, J3508 and J3509, and slots 26 to 32 are J4501 to J4509
                    ' without J4506 and J4507.
                    wERR2501 = Val(strMSG(22))
                    wERR2502 = Val(strMSG(23))
                    Dim wERR2503 As Decimal = Val(strMSG(24))
                    Dim wERR2504 As Decimal = Val(strMSG(25))
                    Dim wERR2505 As Decimal = Val(strMSG(26))
                    Dim wERR2506 As Decimal = Val(strMSG(27))
                    Dim wERR2507 As Decimal = Val(strMSG(28))

                    Dim wERR2508 As Decimal = Val(strMSG(29))
                    Dim wERR2509 As Decimal = Val(strMSG(30))
                    Dim wERR2510 As Decimal = Val(strMSG(31))
                    Dim wERR2511 As Decimal = Val(strMSG(32))

                    ' The expected total for EJ81059 is the tb3 difference minus the tb4, tb5 and
                    ' tb6 differences; for example 100 - 20 - 10 - 5 gives 65. A NULL in any of
                    ' them counts as 0.
                    Dim WERR23304K1 As Decimal = Val(strMSG(33)) - Val(strMSG(35)) - Val(strMSG(37)) - Val(strMSG(39))
                    ' The expected bound for EJ81060 is tb3.J0118 minus tb4.J0699, tb5.J0729 and
                    ' tb6.J0759, read from slots 34, 36, 38 and 40.
                    Dim WERR23304K2 As Decimal = Val(strMSG(34)) - Val(strMSG(36)) - Val(strMSG(38)) - Val(strMSG(40))
                    ' The expected total for EJ81061 is the tb3 sum J0303 + J0023 less the three
                    ' matching sums in tb4 to tb6.
                    Dim WERR2530 As Decimal = Val(strMSG(41)) - Val(strMSG(42)) - Val(strMSG(43)) - Val(strMSG(44))
                    ' The expected total for EJ81062 is the tb3 sum J0053 + J0073 less the
                    ' matching sums in tb4 to tb6.
                    Dim WERR2560 As Decimal = Val(strMSG(45)) - Val(strMSG(46)) - Val(strMSG(47)) - Val(strMSG(48))
                    ' OUTCNT is raised before the column is written, so the column for this row is
                    ' the new OUTCNT value; starting from 0, the first row lands in column 1 and
                    ' column 0 is not filled here.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the first dimension
                    ' stays 0 to 400. Rows 0 to 5 are the header, and check k uses row 5 + k for
                    ' its code, 85 + k for the actual value, 165 + k for the expected value and
                    ' 245 + k for the mark. The highest row written is 5 + 74 + 240 = 319.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' The year is stored as read, without the DBNull test applied to TUKI below.
                    HJERRW(0, OUTCNT) = rs("tb1_NENDO")    '年度
                    ' TUKI may be NULL, and then the header cell gets an empty string instead of
                    ' DBNull.
                    If Not IsDBNull(rs("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = rs("tb1_TUKI")     '対象年月
                    Else
                        HJERRW(1, OUTCNT) = ""     '対象年月
                    End If
                    HJERRW(2, OUTCNT) = rs("tb1_TCD")     '等コード
                    HJERRW(3, OUTCNT) = rs("tb1_HCD")     '保険者コード
                    ' The fixed table number 652 and the form title mark this column as belonging
                    ' to this form on the report.
                    HJERRW(4, OUTCNT) = 652     '表番号[帳票用]
                    HJERRW(5, OUTCNT) = "様式第８－１"     '表向名[帳票用]


                    'ERR0001
                    HJERRW(5 + 1, OUTCNT) = "EJ81001"
                    ' J0001 is compared exactly against the tb2 value, and both are shown with
                    ' eight decimals; for example 0.5 is shown as "0.50000000".
                    HJERRW(5 + 1 + 1 * 80, OUTCNT) = Val(rs("tb1_J0001") + 0).ToString("#,0.00000000")
                    HJERRW(5 + 1 + 2 * 80, OUTCNT) = Val(wERR0011).ToString("#,0.00000000")
                    ' rs(...) returns Object, so with Option Strict Off the + 0, the sums and the
                    ' comparisons in every check are resolved at run time against whatever numeric
                    ' type the driver returned.
                    HJERRW(5 + 1 + 3 * 80, OUTCNT) = If(rs("tb1_J0001") + 0 = wERR0011, "○", "×")

                    'ERR0002
                    HJERRW(5 + 2, OUTCNT) = "EJ81002"
                    ' The equality checks format both numbers with "#,0", so 1234567 shows as
                    ' "1,234,567". They mark ○ when the values are equal and × otherwise.
                    HJERRW(5 + 2 + 1 * 80, OUTCNT) = Val(rs("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(5 + 2 + 2 * 80, OUTCNT) = Val(wERR0012).ToString("#,0")
                    HJERRW(5 + 2 + 3 * 80, OUTCNT) = If(rs("tb1_J0021") + 0 = wERR0012, "○", "×")

                    'ERR0003
                    HJERRW(5 + 3, OUTCNT) = "EJ81003"
                    ' J0022 is checked against J1502 from slot 2, even though the same column also
                    ' serves as the numerator of the ratio wERR0002.
                    HJERRW(5 + 3 + 1 * 80, OUTCNT) = Val(rs("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(5 + 3 + 2 * 80, OUTCNT) = Val(wERR0013).ToString("#,0")
                    HJERRW(5 + 3 + 3 * 80, OUTCNT) = If(rs("tb1_J0022") + 0 = wERR0013, "○", "×")

                    'ERR0004
                    HJERRW(5 + 4, OUTCNT) = "EJ81004"
                    HJERRW(5 + 4 + 1 * 80, OUTCNT) = Val(rs("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(5 + 4 + 2 * 80, OUTCNT) = Val(wERR0014).ToString("#,0")
                    HJERRW(5 + 4 + 3 * 80, OUTCNT) = If(rs("tb1_J0023") + 0 = wERR0014, "○", "×")

                    'ERR0005
                    HJERRW(5 + 5, OUTCNT) = ""
                    ' Check 5 is not used on this form: its code, value, expected and mark cells
                    ' are all empty strings, and a blank code signals that to the report.
                    HJERRW(5 + 5 + 1 * 80, OUTCNT) = ""
                    HJERRW(5 + 5 + 2 * 80, OUTCNT) = ""
                    HJERRW(5 + 5 + 3 * 80, OUTCNT) = ""

                    'ERR0006
                    HJERRW(5 + 6, OUTCNT) = "EJ81006"
                    ' This check compares J0025 with J1504, taken from slot 5 because slot 4 is
                    ' skipped.
                    HJERRW(5 + 6 + 1 * 80, OUTCNT) = Val(rs("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(5 + 6 + 2 * 80, OUTCNT) = Val(wERR0015).ToString("#,0")
                    HJERRW(5 + 6 + 3 * 80, OUTCNT) = If(rs("tb1_J0025") + 0 = wERR0015, "○", "×")

                    'ERR0007
                    HJERRW(5 + 7, OUTCNT) = "EJ81007"
                    HJERRW(5 + 7 + 1 * 80, OUTCNT) = Val(rs("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(5 + 7 + 2 * 80, OUTCNT) = Val(wERR0016).ToString("#,0")
                    HJERRW(5 + 7 + 3 * 80, OUTCNT) = If(rs("tb1_J0026") + 0 = wERR0016, "○", "×")

                    'ERR0008
                    HJERRW(5 + 8, OUTCNT) = "EJ81008"
                    HJERRW(5 + 8 + 1 * 80, OUTCNT) = Val(rs("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(5 + 8 + 2 * 80, OUTCNT) = Val(wERR0017).ToString("#,0")
                    HJERRW(5 + 8 + 3 * 80, OUTCNT) = If(rs("tb1_J0027") + 0 = wERR0017, "○", "×")

                    'ERR0009
                    HJERRW(5 + 9, OUTCNT) = "EJ81009"
                    HJERRW(5 + 9 + 1 * 80, OUTCNT) = Val(rs("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(5 + 9 + 2 * 80, OUTCNT) = Val(wERR0018).ToString("#,0")
                    HJERRW(5 + 9 + 3 * 80, OUTCNT) = If(rs("tb1_J0028") + 0 = wERR0018, "○", "×")

                    'ERR0010
                    HJERRW(5 + 10, OUTCNT) = "EJ81010"
                    HJERRW(5 + 10 + 1 * 80, OUTCNT) = Val(rs("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(5 + 10 + 2 * 80, OUTCNT) = Val(wERR0019).ToString("#,0")
                    HJERRW(5 + 10 + 3 * 80, OUTCNT) = If(rs("tb1_J0029") + 0 = wERR0019, "○", "×")

                    'ERR0011
                    HJERRW(5 + 11, OUTCNT) = "EJ81011"
                    ' From here J0041, J0042 and J0043 are checked against J2501, J2502 and J2503
                    ' from slots 10 to 12.
                    HJERRW(5 + 11 + 1 * 80, OUTCNT) = Val(rs("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(5 + 11 + 2 * 80, OUTCNT) = Val(wERR0020).ToString("#,0")
                    HJERRW(5 + 11 + 3 * 80, OUTCNT) = If(rs("tb1_J0041") + 0 = wERR0020, "○", "×")

                    'ERR0012
                    HJERRW(5 + 12, OUTCNT) = "EJ81012"
                    HJERRW(5 + 12 + 1 * 80, OUTCNT) = Val(rs("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(5 + 12 + 2 * 80, OUTCNT) = Val(wERR0021).ToString("#,0")
                    HJERRW(5 + 12 + 3 * 80, OUTCNT) = If(rs("tb1_J0042") + 0 = wERR0021, "○", "×")

                    'ERR0013
                    HJERRW(5 + 13, OUTCNT) = "EJ81013"
                    HJERRW(5 + 13 + 1 * 80, OUTCNT) = Val(rs("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(5 + 13 + 2 * 80, OUTCNT) = Val(wERR0022).ToString("#,0")
                    HJERRW(5 + 13 + 3 * 80, OUTCNT) = If(rs("tb1_J0043") + 0 = wERR0022, "○", "×")

                    'ERR0014
                    HJERRW(5 + 14, OUTCNT) = ""
                    ' Check 14 is not used either, and all four of its cells are blank.
                    HJERRW(5 + 14 + 1 * 80, OUTCNT) = ""
                    HJERRW(5 + 14 + 2 * 80, OUTCNT) = ""
                    HJERRW(5 + 14 + 3 * 80, OUTCNT) = ""

                    'ERR0015
                    HJERRW(5 + 15, OUTCNT) = "EJ81015"
                    ' J0045 is checked against J2504, taken from slot 14 because slot 13 is
                    ' skipped; the checks that follow pair J0046 to J0049 with J2505, J2506, J2508
                    ' and J2509.
                    HJERRW(5 + 15 + 1 * 80, OUTCNT) = Val(rs("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(5 + 15 + 2 * 80, OUTCNT) = Val(wERR0023).ToString("#,0")
                    HJERRW(5 + 15 + 3 * 80, OUTCNT) = If(rs("tb1_J0045") + 0 = wERR0023, "○", "×")

                    'ERR0016
                    HJERRW(5 + 16, OUTCNT) = "EJ81016"
                    HJERRW(5 + 16 + 1 * 80, OUTCNT) = Val(rs("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(5 + 16 + 2 * 80, OUTCNT) = Val(wERR0024).ToString("#,0")
                    HJERRW(5 + 16 + 3 * 80, OUTCNT) = If(rs("tb1_J0046") + 0 = wERR0024, "○", "×")

                    'ERR0017
                    HJERRW(5 + 17, OUTCNT) = "EJ81017"
                    HJERRW(5 + 17 + 1 * 80, OUTCNT) = Val(rs("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(5 + 17 + 2 * 80, OUTCNT) = Val(wERR0025).ToString("#,0")
                    HJERRW(5 + 17 + 3 * 80, OUTCNT) = If(rs("tb1_J0047") + 0 = wERR0025, "○", "×")

                    'ERR0018
                    HJERRW(5 + 18, OUTCNT) = "EJ81018"
                    HJERRW(5 + 18 + 1 * 80, OUTCNT) = Val(rs("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(5 + 18 + 2 * 80, OUTCNT) = Val(wERR0026).ToString("#,0")
                    HJERRW(5 + 18 + 3 * 80, OUTCNT) = If(rs("tb1_J0048") + 0 = wERR0026, "○", "×")

                    'ERR0019
                    HJERRW(5 + 19, OUTCNT) = "EJ81019"
                    HJERRW(5 + 19 + 1 * 80, OUTCNT) = Val(rs("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(5 + 19 + 2 * 80, OUTCNT) = Val(wERR0027).ToString("#,0")
                    HJERRW(5 + 19 + 3 * 80, OUTCNT) = If(rs("tb1_J0049") + 0 = wERR0027, "○", "×")

                    'ERR0020
                    HJERRW(5 + 20, OUTCNT) = "EJ81020"
                    ' Checks 20 to 24 only test that the column ending in 3 is not negative. The
                    ' expected cell shows "0", and a negative value is marked △ rather than ×.
                    HJERRW(5 + 20 + 1 * 80, OUTCNT) = Val(rs("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(5 + 20 + 2 * 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(5 + 20 + 3 * 80, OUTCNT) = If(rs("tb1_J0013") + 0 >= 0, "○", "△")

                    'ERR0021
                    HJERRW(5 + 21, OUTCNT) = "EJ81021"
                    HJERRW(5 + 21 + 1 * 80, OUTCNT) = Val(rs("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(5 + 21 + 2 * 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(5 + 21 + 3 * 80, OUTCNT) = If(rs("tb1_J0023") + 0 >= 0, "○", "△")

                    'ERR0022
                    HJERRW(5 + 22, OUTCNT) = "EJ81022"
                    HJERRW(5 + 22 + 1 * 80, OUTCNT) = Val(rs("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(5 + 22 + 2 * 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(5 + 22 + 3 * 80, OUTCNT) = If(rs("tb1_J0033") + 0 >= 0, "○", "△")

                    'ERR0023
                    HJERRW(5 + 23, OUTCNT) = "EJ81023"
                    HJERRW(5 + 23 + 1 * 80, OUTCNT) = Val(rs("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(5 + 23 + 2 * 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(5 + 23 + 3 * 80, OUTCNT) = If(rs("tb1_J0043") + 0 >= 0, "○", "△")

                    'ERR0024
                    HJERRW(5 + 24, OUTCNT) = "EJ81024"
                    HJERRW(5 + 24 + 1 * 80, OUTCNT) = Val(rs("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(5 + 24 + 2 * 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(5 + 24 + 3 * 80, OUTCNT) = If(rs("tb1_J0053") + 0 >= 0, "○", "△")

                    'ERR0025
                    HJERRW(5 + 25, OUTCNT) = "EJ81025"
                    ' Checks 25 to 29 test that the column ending in 1 is at least the column
                    ' ending in 7; for example J0011 = 120 with J0017 = 130 is marked △.
                    HJERRW(5 + 25 + 1 * 80, OUTCNT) = Val(rs("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(5 + 25 + 2 * 80, OUTCNT) = Val(rs("tb1_J0017") + 0).ToString("#,0")
                    HJERRW(5 + 25 + 3 * 80, OUTCNT) = If(rs("tb1_J0011") + 0 >= rs("tb1_J0017") + 0, "○", "△")

                    'ERR0026
                    HJERRW(5 + 26, OUTCNT) = "EJ81026"
                    HJERRW(5 + 26 + 1 * 80, OUTCNT) = Val(rs("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(5 + 26 + 2 * 80, OUTCNT) = Val(rs("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(5 + 26 + 3 * 80, OUTCNT) = If(rs("tb1_J0021") + 0 >= rs("tb1_J0027") + 0, "○", "△")

                    'ERR0027
                    HJERRW(5 + 27, OUTCNT) = "EJ81027"
                    HJERRW(5 + 27 + 1 * 80, OUTCNT) = Val(rs("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(5 + 27 + 2 * 80, OUTCNT) = Val(rs("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(5 + 27 + 3 * 80, OUTCNT) = If(rs("tb1_J0031") + 0 >= rs("tb1_J0037") + 0, "○", "△")

                    'ERR0028
                    HJERRW(5 + 28, OUTCNT) = "EJ81028"
                    HJERRW(5 + 28 + 1 * 80, OUTCNT) = Val(rs("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(5 + 28 + 2 * 80, OUTCNT) = Val(rs("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(5 + 28 + 3 * 80, OUTCNT) = If(rs("tb1_J0041") + 0 >= rs("tb1_J0047") + 0, "○", "△")

                    'ERR0029
                    HJERRW(5 + 29, OUTCNT) = "EJ81029"
                    HJERRW(5 + 29 + 1 * 80, OUTCNT) = Val(rs("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(5 + 29 + 2 * 80, OUTCNT) = Val(rs("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(5 + 29 + 3 * 80, OUTCNT) = If(rs("tb1_J0051") + 0 >= rs("tb1_J0057") + 0, "○", "△")

                    'ERR0030
                    HJERRW(5 + 30, OUTCNT) = "EJ81030"
                    ' J0081, J0082 and J0083 are checked against J3501, J3502 and J3503 from slots
                    ' 19 to 21.
                    HJERRW(5 + 30 + 1 * 80, OUTCNT) = Val(rs("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(5 + 30 + 2 * 80, OUTCNT) = Val(wERR0028).ToString("#,0")
                    HJERRW(5 + 30 + 3 * 80, OUTCNT) = If(rs("tb1_J0081") + 0 = wERR0028, "○", "×")

                    'ERR0031
                    HJERRW(5 + 31, OUTCNT) = "EJ81031"
                    HJERRW(5 + 31 + 1 * 80, OUTCNT) = Val(rs("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(5 + 31 + 2 * 80, OUTCNT) = Val(wERR0029).ToString("#,0")
                    HJERRW(5 + 31 + 3 * 80, OUTCNT) = If(rs("tb1_J0082") + 0 = wERR0029, "○", "×")

                    'ERR0032
                    HJERRW(5 + 32, OUTCNT) = "EJ81032"
                    HJERRW(5 + 32 + 1 * 80, OUTCNT) = Val(rs("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(5 + 32 + 2 * 80, OUTCNT) = Val(wERR0030).ToString("#,0")
                    HJERRW(5 + 32 + 3 * 80, OUTCNT) = If(rs("tb1_J0083") + 0 = wERR0030, "○", "×")

                    'ERR0033
                    HJERRW(5 + 33, OUTCNT) = "EJ81033"
                    ' J0085, J0086, J0088 and J0089 are checked against J3504, J3505, J3508 and
                    ' J3509.
                    HJERRW(5 + 33 + 1 * 80, OUTCNT) = Val(rs("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(5 + 33 + 2 * 80, OUTCNT) = Val(wERR2501).ToString("#,0")
                    HJERRW(5 + 33 + 3 * 80, OUTCNT) = If(rs("tb1_J0085") + 0 = wERR2501, "○", "×")

                    'ERR0034
                    HJERRW(5 + 34, OUTCNT) = "EJ81034"
                    HJERRW(5 + 34 + 1 * 80, OUTCNT) = Val(rs("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(5 + 34 + 2 * 80, OUTCNT) = Val(wERR2502).ToString("#,0")
                    HJERRW(5 + 34 + 3 * 80, OUTCNT) = If(rs("tb1_J0086") + 0 = wERR2502, "○", "×")

                    'ERR0035
                    HJERRW(5 + 35, OUTCNT) = "EJ81035"
                    HJERRW(5 + 35 + 1 * 80, OUTCNT) = Val(rs("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(5 + 35 + 2 * 80, OUTCNT) = Val(wERR2503).ToString("#,0")
                    HJERRW(5 + 35 + 3 * 80, OUTCNT) = If(rs("tb1_J0088") + 0 = wERR2503, "○", "×")

                    'ERR0036
                    HJERRW(5 + 36, OUTCNT) = "EJ81036"
                    HJERRW(5 + 36 + 1 * 80, OUTCNT) = Val(rs("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(5 + 36 + 2 * 80, OUTCNT) = Val(wERR2504).ToString("#,0")
                    HJERRW(5 + 36 + 3 * 80, OUTCNT) = If(rs("tb1_J0089") + 0 = wERR2504, "○", "×")

                    'ERR0037
                    HJERRW(5 + 37, OUTCNT) = "EJ81037"
                    ' J0101 to J0109, without J0104 and J0107, are checked against J4501 to J4509,
                    ' without J4506 and J4507, taken from slots 26 to 32.
                    HJERRW(5 + 37 + 1 * 80, OUTCNT) = Val(rs("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(5 + 37 + 2 * 80, OUTCNT) = Val(wERR2505).ToString("#,0")
                    HJERRW(5 + 37 + 3 * 80, OUTCNT) = If(rs("tb1_J0101") + 0 = wERR2505, "○", "×")

                    'ERR0038
                    HJERRW(5 + 38, OUTCNT) = "EJ81038"
                    HJERRW(5 + 38 + 1 * 80, OUTCNT) = Val(rs("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(5 + 38 + 2 * 80, OUTCNT) = Val(wERR2506).ToString("#,0")
                    HJERRW(5 + 38 + 3 * 80, OUTCNT) = If(rs("tb1_J0102") + 0 = wERR2506, "○", "×")

                    'ERR0039
                    HJERRW(5 + 39, OUTCNT) = "EJ81039"
                    HJERRW(5 + 39 + 1 * 80, OUTCNT) = Val(rs("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(5 + 39 + 2 * 80, OUTCNT) = Val(wERR2507).ToString("#,0")
                    HJERRW(5 + 39 + 3 * 80, OUTCNT) = If(rs("tb1_J0103") + 0 = wERR2507, "○", "×")

                    'ERR0040
                    HJERRW(5 + 40, OUTCNT) = "EJ81040"
                    HJERRW(5 + 40 + 1 * 80, OUTCNT) = Val(rs("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(5 + 40 + 2 * 80, OUTCNT) = Val(wERR2508).ToString("#,0")
                    HJERRW(5 + 40 + 3 * 80, OUTCNT) = If(rs("tb1_J0105") + 0 = wERR2508, "○", "×")

                    'ERR0041
                    HJERRW(5 + 41, OUTCNT) = "EJ81041"
                    HJERRW(5 + 41 + 1 * 80, OUTCNT) = Val(rs("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(5 + 41 + 2 * 80, OUTCNT) = Val(wERR2509).ToString("#,0")
                    HJERRW(5 + 41 + 3 * 80, OUTCNT) = If(rs("tb1_J0106") + 0 = wERR2509, "○", "×")

                    'ERR0042
                    HJERRW(5 + 42, OUTCNT) = "EJ81042"
                    HJERRW(5 + 42 + 1 * 80, OUTCNT) = Val(rs("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(5 + 42 + 2 * 80, OUTCNT) = Val(wERR2510).ToString("#,0")
                    HJERRW(5 + 42 + 3 * 80, OUTCNT) = If(rs("tb1_J0108") + 0 = wERR2510, "○", "×")

                    'ERR0043
                    HJERRW(5 + 43, OUTCNT) = "EJ81043"
                    HJERRW(5 + 43 + 1 * 80, OUTCNT) = Val(rs("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(5 + 43 + 2 * 80, OUTCNT) = Val(wERR2511).ToString("#,0")
                    HJERRW(5 + 43 + 3 * 80, OUTCNT) = If(rs("tb1_J0109") + 0 = wERR2511, "○", "×")

                    'ERR0044
                    HJERRW(5 + 44, OUTCNT) = If(rs("tb1_J0071") + 0 <> 0 And rs("tb1_J0072") + 0 <> 0, "EJ81044", "")
                    ' Checks 44 to 48 get a code only when both figures are nonzero, but the value
                    ' and mark cells are written in every case. The test is strictly greater-than,
                    ' so equal values, or two zeros, are marked △.
                    HJERRW(5 + 44 + 1 * 80, OUTCNT) = Val(rs("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(5 + 44 + 2 * 80, OUTCNT) = Val(rs("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(5 + 44 + 3 * 80, OUTCNT) = If(rs("tb1_J0071") + 0 > rs("tb1_J0072") + 0, "○", "△")

                    'ERR0045
                    HJERRW(5 + 45, OUTCNT) = If(rs("tb1_J0081") + 0 <> 0 And rs("tb1_J0082") + 0 <> 0, "EJ81045", "")
                    HJERRW(5 + 45 + 1 * 80, OUTCNT) = Val(rs("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(5 + 45 + 2 * 80, OUTCNT) = Val(rs("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(5 + 45 + 3 * 80, OUTCNT) = If(rs("tb1_J0081") + 0 > rs("tb1_J0082") + 0, "○", "△")

                    'ERR0046
                    HJERRW(5 + 46, OUTCNT) = If(rs("tb1_J0091") + 0 <> 0 And rs("tb1_J0092") + 0 <> 0, "EJ81046", "")
                    HJERRW(5 + 46 + 1 * 80, OUTCNT) = Val(rs("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(5 + 46 + 2 * 80, OUTCNT) = Val(rs("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(5 + 46 + 3 * 80, OUTCNT) = If(rs("tb1_J0091") + 0 > rs("tb1_J0092") + 0, "○", "△")

                    'ERR0047
                    HJERRW(5 + 47, OUTCNT) = If(rs("tb1_J0101") + 0 <> 0 And rs("tb1_J0102") + 0 <> 0, "EJ81047", "")
                    HJERRW(5 + 47 + 1 * 80, OUTCNT) = Val(rs("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(5 + 47 + 2 * 80, OUTCNT) = Val(rs("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(5 + 47 + 3 * 80, OUTCNT) = If(rs("tb1_J0101") + 0 > rs("tb1_J0102") + 0, "○", "△")

                    'ERR0048
                    HJERRW(5 + 48, OUTCNT) = If(rs("tb1_J0111") + 0 <> 0 And rs("tb1_J0112") + 0 <> 0, "EJ81048", "")
                    HJERRW(5 + 48 + 1 * 80, OUTCNT) = Val(rs("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(5 + 48 + 2 * 80, OUTCNT) = Val(rs("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(5 + 48 + 3 * 80, OUTCNT) = If(rs("tb1_J0111") + 0 > rs("tb1_J0112") + 0, "○", "△")

                    'ERR0049
                    HJERRW(5 + 49, OUTCNT) = "EJ81049"
                    ' The total column must equal the sum of four group figures; for example 10 +
                    ' 20 + 30 + 40 = 100 gives ○ when J0191 is 100.
                    HJERRW(5 + 49 + 1 * 80, OUTCNT) = Val(rs("tb1_J0191") + 0).ToString("#,0")
                    HJERRW(5 + 49 + 2 * 80, OUTCNT) = Val(rs("tb1_J0061") + rs("tb1_J0121") + rs("tb1_J0151") + rs("tb1_J0181") + 0).ToString("#,0")
                    HJERRW(5 + 49 + 3 * 80, OUTCNT) = If(rs("tb1_J0191") + 0 = rs("tb1_J0061") + rs("tb1_J0121") + rs("tb1_J0151") + rs("tb1_J0181") + 0, "○", "×")

                    'ERR0050
                    HJERRW(5 + 50, OUTCNT) = "EJ81050"
                    HJERRW(5 + 50 + 1 * 80, OUTCNT) = Val(rs("tb1_J0192") + 0).ToString("#,0")
                    ' This is the same check for the columns ending in 2, with J0192 as the total.
                    HJERRW(5 + 50 + 2 * 80, OUTCNT) = Val(rs("tb1_J0062") + rs("tb1_J0122") + rs("tb1_J0152") + rs("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(5 + 50 + 3 * 80, OUTCNT) = If(rs("tb1_J0192") + 0 = rs("tb1_J0062") + rs("tb1_J0122") + rs("tb1_J0152") + rs("tb1_J0182") + 0, "○", "×")

                    'ERR0051
                    HJERRW(5 + 51, OUTCNT) = "EJ81051"
                    ' Checks 51 to 54 repeat the not-negative test for J0133, J0143, J0163 and
                    ' J0173.
                    HJERRW(5 + 51 + 1 * 80, OUTCNT) = Val(rs("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(5 + 51 + 2 * 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(5 + 51 + 3 * 80, OUTCNT) = If(rs("tb1_J0133") + 0 >= 0, "○", "△")

                    'ERR0052
                    HJERRW(5 + 52, OUTCNT) = "EJ81052"
                    HJERRW(5 + 52 + 1 * 80, OUTCNT) = Val(rs("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(5 + 52 + 2 * 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(5 + 52 + 3 * 80, OUTCNT) = If(rs("tb1_J0143") + 0 >= 0, "○", "△")

                    'ERR0053
                    HJERRW(5 + 53, OUTCNT) = "EJ81053"
                    HJERRW(5 + 53 + 1 * 80, OUTCNT) = Val(rs("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(5 + 53 + 2 * 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(5 + 53 + 3 * 80, OUTCNT) = If(rs("tb1_J0163") + 0 >= 0, "○", "△")

                    'ERR0054
                    HJERRW(5 + 54, OUTCNT) = "EJ81054"
                    HJERRW(5 + 54 + 1 * 80, OUTCNT) = Val(rs("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(5 + 54 + 2 * 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(5 + 54 + 3 * 80, OUTCNT) = If(rs("tb1_J0173") + 0 >= 0, "○", "△")

                    'ERR0055
                    HJERRW(5 + 55, OUTCNT) = "EJ81055"
                    ' Checks 55 to 58 repeat the at-least test for the 013x, 014x, 016x and 017x
                    ' groups.
                    HJERRW(5 + 55 + 1 * 80, OUTCNT) = Val(rs("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(5 + 55 + 2 * 80, OUTCNT) = Val(rs("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(5 + 55 + 3 * 80, OUTCNT) = If(rs("tb1_J0131") + 0 >= rs("tb1_J0137") + 0, "○", "△")

                    'ERR0056
                    HJERRW(5 + 56, OUTCNT) = "EJ81056"
                    HJERRW(5 + 56 + 1 * 80, OUTCNT) = Val(rs("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(5 + 56 + 2 * 80, OUTCNT) = Val(rs("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(5 + 56 + 3 * 80, OUTCNT) = If(rs("tb1_J0141") + 0 >= rs("tb1_J0147") + 0, "○", "△")

                    'ERR0057
                    HJERRW(5 + 57, OUTCNT) = "EJ81057"
                    HJERRW(5 + 57 + 1 * 80, OUTCNT) = Val(rs("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(5 + 57 + 2 * 80, OUTCNT) = Val(rs("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(5 + 57 + 3 * 80, OUTCNT) = If(rs("tb1_J0161") + 0 >= rs("tb1_J0167") + 0, "○", "△")

                    'ERR0058
                    HJERRW(5 + 58, OUTCNT) = "EJ81058"
                    HJERRW(5 + 58 + 1 * 80, OUTCNT) = Val(rs("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(5 + 58 + 2 * 80, OUTCNT) = Val(rs("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(5 + 58 + 3 * 80, OUTCNT) = If(rs("tb1_J0171") + 0 >= rs("tb1_J0177") + 0, "○", "△")

                    'ERR0059
                    HJERRW(5 + 59, OUTCNT) = "EJ81059"
                    ' The sum of the seven numerators J0012, J0022, J0032, J0042, J0052, J0162 and
                    ' J0172 must equal WERR23304K1; J0132 and J0142 are left out here and checked
                    ' in EJ81062 instead.
                    HJERRW(5 + 59 + 1 * 80, OUTCNT) = Val(rs("tb1_J0012") + rs("tb1_J0022") + rs("tb1_J0032") + rs("tb1_J0042") + rs("tb1_J0052") + rs("tb1_J0162") + rs("tb1_J0172") + 0).ToString("#,0")
                    HJERRW(5 + 59 + 2 * 80, OUTCNT) = Val(WERR23304K1 + 0).ToString("#,0")
                    HJERRW(5 + 59 + 3 * 80, OUTCNT) = If(rs("tb1_J0012") + rs("tb1_J0022") + rs("tb1_J0032") + rs("tb1_J0042") + rs("tb1_J0052") + rs("tb1_J0162") + rs("tb1_J0172") + 0 = WERR23304K1 + 0, "○", "×")

                    'ERR0060
                    HJERRW(5 + 60, OUTCNT) = "EJ81060"
                    ' Unlike the other × checks, this one passes when the sum of the nine columns
                    ' ending in 7 is greater than or equal to WERR23304K2, not only when the two
                    ' are equal.
                    HJERRW(5 + 60 + 1 * 80, OUTCNT) = Val(rs("tb1_J0017") + rs("tb1_J0027") + rs("tb1_J0037") + rs("tb1_J0047") + rs("tb1_J0057") + rs("tb1_J0137") + rs("tb1_J0147") + rs("tb1_J0167") + rs("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(5 + 60 + 2 * 80, OUTCNT) = Val(WERR23304K2 + 0).ToString("#,0")
                    HJERRW(5 + 60 + 3 * 80, OUTCNT) = If(rs("tb1_J0017") + rs("tb1_J0027") + rs("tb1_J0037") + rs("tb1_J0047") + rs("tb1_J0057") + rs("tb1_J0137") + rs("tb1_J0147") + rs("tb1_J0167") + rs("tb1_J0177") + 0 >= WERR23304K2 + 0, "○", "×")

                    'ERR0061
                    HJERRW(5 + 64, OUTCNT) = "EJ81061"
                    ' Check 61 is written at offset 64, and the following checks are shifted by
                    ' three, so offsets 61 to 63 are never assigned in this function. J0072 +
                    ' J0082 + J0092 + J0102 + J0112 must equal WERR2530.
                    HJERRW(5 + 64 + 1 * 80, OUTCNT) = Val(rs("tb1_J0072") + rs("tb1_J0082") + rs("tb1_J0092") + rs("tb1_J0102") + rs("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(5 + 64 + 2 * 80, OUTCNT) = Val(WERR2530 + 0).ToString("#,0")
                    HJERRW(5 + 64 + 3 * 80, OUTCNT) = If(rs("tb1_J0072") + rs("tb1_J0082") + rs("tb1_J0092") + rs("tb1_J0102") + rs("tb1_J0112") + 0 = WERR2530 + 0, "○", "×")

                    'ERR0062
                    HJERRW(5 + 65, OUTCNT) = "EJ81062"
                    ' J0132 + J0142 must equal WERR2560.
                    HJERRW(5 + 65 + 1 * 80, OUTCNT) = Val(rs("tb1_J0132") + rs("tb1_J0142") + 0).ToString("#,0")
                    HJERRW(5 + 65 + 2 * 80, OUTCNT) = Val(WERR2560 + 0).ToString("#,0")
                    HJERRW(5 + 65 + 3 * 80, OUTCNT) = If(rs("tb1_J0132") + rs("tb1_J0142") + 0 = WERR2560 + 0, "○", "×")


                    'ERR0063
                    HJERRW(5 + 66, OUTCNT) = If(rs("tb1_J0011") <> 0, "EJ81063", "")
                    ' Ratio checks 63 to 71 get a code only when the denominator is nonzero.
                    ' Otherwise the ratio is 0, and the cells still show "0.00" with a △ mark.
                    HJERRW(5 + 66 + 1 * 80, OUTCNT) = Val(wERR0001 + 0).ToString("#,0.00")
                    HJERRW(5 + 66 + 2 * 80, OUTCNT) = "0.60 ～ 0.79"
                    ' The ratio is already rounded to two decimals, so < 0.8 means the same as the
                    ' displayed upper bound 0.79. For example, 47 / 60 gives 0.78 and is marked ○,
                    ' 48 / 60 gives 0.80 and is marked △, and a value exactly halfway rounds to
                    ' the even last digit.
                    HJERRW(5 + 66 + 3 * 80, OUTCNT) = If(wERR0001 + 0 >= 0.6 And wERR0001 + 0 < 0.8, "○", "△")

                    'ERR0064
                    HJERRW(5 + 67, OUTCNT) = If(rs("tb1_J0021") <> 0, "EJ81064", "")
                    HJERRW(5 + 67 + 1 * 80, OUTCNT) = Val(wERR0002 + 0).ToString("#,0.00")
                    HJERRW(5 + 67 + 2 * 80, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(5 + 67 + 3 * 80, OUTCNT) = If(wERR0002 + 0 >= 0.6 And wERR0002 + 0 < 0.8, "○", "△")

                    'ERR0065
                    HJERRW(5 + 68, OUTCNT) = If(rs("tb1_J0031") <> 0, "EJ81065", "")
                    HJERRW(5 + 68 + 1 * 80, OUTCNT) = Val(wERR0003 + 0).ToString("#,0.00")
                    HJERRW(5 + 68 + 2 * 80, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(5 + 68 + 3 * 80, OUTCNT) = If(wERR0003 + 0 >= 0.6 And wERR0003 + 0 < 0.8, "○", "△")

                    'ERR0066
                    HJERRW(5 + 69, OUTCNT) = If(rs("tb1_J0041") <> 0, "EJ81066", "")
                    HJERRW(5 + 69 + 1 * 80, OUTCNT) = Val(wERR0004 + 0).ToString("#,0.00")
                    HJERRW(5 + 69 + 2 * 80, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(5 + 69 + 3 * 80, OUTCNT) = If(wERR0004 + 0 >= 0.6 And wERR0004 + 0 < 0.8, "○", "△")

                    'ERR0067
                    HJERRW(5 + 70, OUTCNT) = If(rs("tb1_J0051") <> 0, "EJ81067", "")
                    HJERRW(5 + 70 + 1 * 80, OUTCNT) = Val(wERR0005 + 0).ToString("#,0.00")
                    HJERRW(5 + 70 + 2 * 80, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(5 + 70 + 3 * 80, OUTCNT) = If(wERR0005 + 0 >= 0.6 And wERR0005 + 0 < 0.8, "○", "△")

                    'ERR0068
                    HJERRW(5 + 71, OUTCNT) = If(rs("tb1_J0131") <> 0, "EJ81068", "")
                    ' Checks 68 to 71 use the ratios of the 013x, 014x, 016x and 017x groups,
                    ' J0132/J0131 through J0172/J0171, with the same 0.60 to 0.79 range.
                    HJERRW(5 + 71 + 1 * 80, OUTCNT) = Val(wERR0007 + 0).ToString("#,0.00")
                    HJERRW(5 + 71 + 2 * 80, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(5 + 71 + 3 * 80, OUTCNT) = If(wERR0007 + 0 >= 0.6 And wERR0007 + 0 < 0.8, "○", "△")

                    'ERR0069
                    HJERRW(5 + 72, OUTCNT) = If(rs("tb1_J0141") <> 0, "EJ81069", "")
                    HJERRW(5 + 72 + 1 * 80, OUTCNT) = Val(wERR0008 + 0).ToString("#,0.00")
                    HJERRW(5 + 72 + 2 * 80, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(5 + 72 + 3 * 80, OUTCNT) = If(wERR0008 + 0 >= 0.6 And wERR0008 + 0 < 0.8, "○", "△")

                    'ERR0070
                    HJERRW(5 + 73, OUTCNT) = If(rs("tb1_J0161") <> 0, "EJ81070", "")
                    HJERRW(5 + 73 + 1 * 80, OUTCNT) = Val(wERR0009 + 0).ToString("#,0.00")
                    HJERRW(5 + 73 + 2 * 80, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(5 + 73 + 3 * 80, OUTCNT) = If(wERR0009 + 0 >= 0.6 And wERR0009 + 0 < 0.8, "○", "△")

                    'ERR0071
                    HJERRW(5 + 74, OUTCNT) = If(rs("tb1_J0171") <> 0, "EJ81071", "")
                    HJERRW(5 + 74 + 1 * 80, OUTCNT) = Val(wERR0010 + 0).ToString("#,0.00")
                    HJERRW(5 + 74 + 2 * 80, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(5 + 74 + 3 * 80, OUTCNT) = If(wERR0010 + 0 >= 0.6 And wERR0010 + 0 < 0.8, "○", "△")
                End While
            End If

            ' Setting rs to Nothing after Dispose keeps the Finally block from disposing the
            ' reader a second time on the normal path.
            rs.Dispose()
            rs = Nothing

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is put in
            ' front of its message for the caller.
            Throw New Exception("J0801CHK " & ex.Message, ex)
        Finally
            ' This release runs only when the loop or the query was interrupted, because the
            ' normal path has already cleared rs.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        ' True is reached only when every row was processed without an exception, whatever marks
        ' the checks produced.
        J0801CHK = True

    End Function

End Class
