' Cross-checks rows of JISY0822 against the values held for the same NENDO, TCD and HCD in
' JISY08F22A, and appends one result column per row to the shared HJERRW grid. A single SELECT
' joins the two tables (tb1 and tb2), filtered by the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and by the g選択 switch. For each row, the tb2 values pass through string and decimal
' buffers, and nine ratios are derived from tb1 column pairs. Each check then writes a code, a
' shown value, a compared value and a ○, × or △ mark into fixed slots. OUTCNT and HJERRW belong to
' the wider ClsCheck class, so they must already be set up before the call, and later code reads
' the grid by slot index.
Option Explicit On
Imports System.Data.Odbc
Partial Public Class ClsCheck
    ' 様式第７－２（その５）（第１表～第１表の四）
    Public Function J07025CHK(
                ByVal g選択 As Integer
                ) As Boolean
        ' The reader is owned by this method. It is disposed either on the success path or in the
        ' Finally block, so any change to the disposal steps below must keep exactly one of them
        ' reaching it.
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' Every column is aliased with its table prefix because both tables have a J0151 column.
        ' Without the aliases, dr("tb1_J0151") and dr("tb2_J0151") could not be told apart. Every
        ' alias read later through dr(...) must appear in this list, or the lookup fails at run
        ' time.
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
        ' The continuation lines only join literals into one longer piece before appending it. The
        ' SQL text comes out exactly as if each column were appended on its own line.
        strSQL += ", tb1.J0031 As tb1_J0031" _
            & ", tb1.J0032 As tb1_J0032" _
            & ", tb1.J0033 As tb1_J0033" _
            & ", tb1.J0037 As tb1_J0037" _
            & ", tb1.J0041 As tb1_J0041" _
            & ", tb1.J0042 As tb1_J0042" _
            & ", tb1.J0043 As tb1_J0043" _
            & ", tb1.J0045 As tb1_J0045"
        strSQL += ", tb1.J0046 As tb1_J0046"
        strSQL += ", tb1.J0047 As tb1_J0047"
        strSQL += ", tb1.J0048 As tb1_J0048"
        strSQL += ", tb1.J0049 As tb1_J0049" _
            & ", tb1.J0051 As tb1_J0051" _
            & ", tb1.J0052 As tb1_J0052" _
            & ", tb1.J0053 As tb1_J0053" _
            & ", tb1.J0057 As tb1_J0057"
        strSQL += ", tb1.J0061 As tb1_J0061" _
            & ", tb1.J0062 As tb1_J0062" _
            & ", tb1.J0071 As tb1_J0071" _
            & ", tb1.J0072 As tb1_J0072" _
            & ", tb1.J0081 As tb1_J0081" _
            & ", tb1.J0082 As tb1_J0082" _
            & ", tb1.J0083 As tb1_J0083" _
            & ", tb1.J0085 As tb1_J0085"
        strSQL += ", tb1.J0086 As tb1_J0086" _
            & ", tb1.J0088 As tb1_J0088" _
            & ", tb1.J0089 As tb1_J0089" _
            & ", tb1.J0091 As tb1_J0091" _
            & ", tb1.J0092 As tb1_J0092" _
            & ", tb1.J0101 As tb1_J0101"
        strSQL += ", tb1.J0102 As tb1_J0102" _
            & ", tb1.J0103 As tb1_J0103" _
            & ", tb1.J0105 As tb1_J0105" _
            & ", tb1.J0106 As tb1_J0106" _
            & ", tb1.J0108 As tb1_J0108" _
            & ", tb1.J0109 As tb1_J0109" _
            & ", tb1.J0111 As tb1_J0111" _
            & ", tb1.J0112 As tb1_J0112"
        strSQL += ", tb1.J0121 As tb1_J0121" _
            & ", tb1.J0122 As tb1_J0122" _
            & ", tb1.J0131 As tb1_J0131"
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

        ' The tb2 columns come in four groups (J15xx, J25xx, J35xx, J45xx), led by tb2.J0151. The
        ' order of this list matches the order in which they are copied into TTT(0) to TTT(30)
        ' further down. The first two groups have nine members counting J0151; the last two have
        ' seven, with no xx06 column.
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

        ' JISY0822 drives the result. Each tb1 row that passes the WHERE clause yields at least
        ' one output column in HJERRW.
        strSQL += " FROM JISY0822 As tb1 "
        ' Because this is a LEFT JOIN, a tb1 row with no tb2 match is still returned, with every
        ' tb2 column NULL. Those NULLs leave the matching TTT entries at "0", so every compared
        ' value becomes 0. The join ignores TUKI. Several tb1 rows that differ only in TUKI
        ' therefore share one tb2 row, and more than one tb2 row per key would repeat the tb1 row.
        strSQL += " LEFT JOIN JISY08F22A As tb2"
        '                                   「J0151A」なし　が無い場合は、作成していない
        strSQL += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"

        ' NENDO is compared as a quoted literal, with embedded single quotes doubled so the value
        ' cannot end the literal early. TCD on the next line is appended unquoted, as a bare
        ' number.
        strSQL += " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        strSQL += " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' The outer parentheses hold two alternatives. With g選択 = 0, only the single HCD in
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With g選択 = 1, every HCD whose 保険者マスタ row has SEL = 1 is taken.
        ' Any other g選択 value makes both alternatives false, so no rows return.
        strSQL += " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The parameter is pasted in as a literal, so the database sees tests such as "0=0" or
        ' "1=0". SQL's AND binds tighter than OR, which groups the text as (HCD match AND g選択=0)
        ' OR (SEL=1 AND g選択=1). No extra parentheses are needed for that reading.
        strSQL += " AND " & g選択 & "=0" _
                & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1"
        ' This closes both the parenthesis opened before tb1.HCD and the one opened after AND.
        ' Adding or removing a condition above must keep the count balanced.
        strSQL += "))"

        ' This bound applies on top of the g選択 choice. Even a g選択 = 0 request for an HCD outside 1
        ' to 299 returns nothing; the leading zeros in 001 make no difference to a numeric
        ' comparison.
        strSQL += " AND tb1.HCD between 001 AND 299 "

        ' The False set here is only a start value. Any failure inside the Try is rethrown by the
        ' Catch, so a normal return from this method always carries True. Callers learn of
        ' problems only through the exception.
        J07025CHK = False
        Try
            ' The CType cast requires ExecuteSql2 to hand back an OdbcDataReader. Any other reader
            ' type raises an InvalidCastException, which the Catch below wraps like any other
            ' error.
            dr = CType(dbj.ExecuteSql2(strSQL), OdbcDataReader)
            ' With no matching rows, the loop is skipped. HJERRW and OUTCNT stay unchanged, and
            ' the method still returns True.
            If dr.HasRows Then
                ' Each Read produces exactly one new column in HJERRW. Every buffer and ratio
                ' below is declared inside the loop, so nothing carries over from one row to the
                ' next.
                While dr.Read
                    Dim WK年度 As Date = CType(dr("tb1_NENDO"), Date)
                    ' TTT has 32 entries, indices 0 to 31, and each starts as the text "0". A tb2
                    ' column that is NULL, including every tb2 column when the LEFT JOIN found no
                    ' match, therefore reads later as the value 0 rather than failing.
                    Dim TTT(31) As String
                    For zz As Integer = 0 To 31
                        TTT(zz) = "0"
                    Next
                    If dr.HasRows Then
                        ' The copies fill TTT in select-list order. tb2_J0151 goes to TTT(0), and
                        ' the J15xx group follows in TTT(1) to TTT(8). A NULL skips the copy and
                        ' keeps the "0" default.
                        If Not IsDBNull(dr("tb2_J0151")) Then
                            TTT(0) = CType(dr("tb2_J0151"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J1501")) Then
                            TTT(1) = CType(dr("tb2_J1501"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J1502")) Then
                            TTT(2) = CType(dr("tb2_J1502"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J1503")) Then
                            TTT(3) = CType(dr("tb2_J1503"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J1504")) Then
                            TTT(4) = CType(dr("tb2_J1504"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J1505")) Then
                            TTT(5) = CType(dr("tb2_J1505"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J1506")) Then
                            TTT(6) = CType(dr("tb2_J1506"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J1508")) Then
                            TTT(7) = CType(dr("tb2_J1508"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J1509")) Then
                            TTT(8) = CType(dr("tb2_J1509"), String)
                        End If

                        ' The J25xx group fills TTT(9) to TTT(16), in the same order as the first
                        ' group.
                        If Not IsDBNull(dr("tb2_J2501")) Then
                            TTT(9) = CType(dr("tb2_J2501"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J2502")) Then
                            TTT(10) = CType(dr("tb2_J2502"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J2503")) Then
                            TTT(11) = CType(dr("tb2_J2503"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J2504")) Then
                            TTT(12) = CType(dr("tb2_J2504"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J2505")) Then
                            TTT(13) = CType(dr("tb2_J2505"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J2506")) Then
                            TTT(14) = CType(dr("tb2_J2506"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J2508")) Then
                            TTT(15) = CType(dr("tb2_J2508"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J2509")) Then
                            TTT(16) = CType(dr("tb2_J2509"), String)
                        End If

                        ' The J35xx group starts at TTT(17). It has no xx06 member, so J3505 lands
                        ' in TTT(21) and J3508 follows directly in TTT(22).
                        If Not IsDBNull(dr("tb2_J3501")) Then
                            TTT(17) = CType(dr("tb2_J3501"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J3502")) Then
                            TTT(18) = CType(dr("tb2_J3502"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J3503")) Then
                            TTT(19) = CType(dr("tb2_J3503"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J3504")) Then
                            TTT(20) = CType(dr("tb2_J3504"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J3505")) Then
                            TTT(21) = CType(dr("tb2_J3505"), String)
                        End If

                        If Not IsDBNull(dr("tb2_J3508")) Then
                            TTT(22) = CType(dr("tb2_J3508"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J3509")) Then
                            TTT(23) = CType(dr("tb2_J3509"), String)
                        End If

                        ' The J45xx group fills TTT(24) to TTT(30), again without an xx06 member.
                        ' TTT(31) is never assigned and stays "0".
                        If Not IsDBNull(dr("tb2_J4501")) Then
                            TTT(24) = CType(dr("tb2_J4501"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J4502")) Then
                            TTT(25) = CType(dr("tb2_J4502"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J4503")) Then
                            TTT(26) = CType(dr("tb2_J4503"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J4504")) Then
                            TTT(27) = CType(dr("tb2_J4504"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J4505")) Then
                            TTT(28) = CType(dr("tb2_J4505"), String)
                        End If

                        If Not IsDBNull(dr("tb2_J4508")) Then
                            TTT(29) = CType(dr("tb2_J4508"), String)
                        End If
                        If Not IsDBNull(dr("tb2_J4509")) Then
                            TTT(30) = CType(dr("tb2_J4509"), String)
                        End If
                    End If

                    ' These nine ratios feed the range checks in slots 72 to 85. Each is a
                    ' quotient of two tb1 columns. It is left at 0 when the divisor column is 0,
                    ' and that zero then fails the 0.80 lower bound.
                    Dim W1実施率_国 As Decimal
                    Dim W1実施率_都道府県 As Decimal
                    Dim W2実施率の伸び_国 As Decimal
                    Dim W2実施率の伸び_都道府県 As Decimal
                    Dim W3実施率の伸び_国 As Decimal
                    Dim W3実施率の伸び_都道府県 As Decimal
                    Dim W4実施率 As Decimal
                    Dim W5実施率 As Decimal
                    Dim W6利用者の割合_国 As Decimal

                    ' WKn holds the numeric form of TTT(n-1), so WK1 to WK31 line up with TTT(0)
                    ' to TTT(30). These are the compared values in the equality checks.
                    Dim WK1 As Decimal
                    Dim WK2 As Decimal
                    Dim WK3 As Decimal
                    Dim WK4 As Decimal
                    Dim WK5 As Decimal
                    Dim WK6 As Decimal
                    Dim WK7 As Decimal
                    Dim WK8 As Decimal
                    Dim WK9 As Decimal
                    Dim WK10 As Decimal
                    Dim WK11 As Decimal
                    Dim WK12 As Decimal
                    Dim WK13 As Decimal
                    Dim WK14 As Decimal
                    Dim WK15 As Decimal
                    Dim WK16 As Decimal
                    Dim WK17 As Decimal
                    Dim WK18 As Decimal
                    Dim WK19 As Decimal
                    Dim WK20 As Decimal
                    Dim WK21 As Decimal
                    Dim WK22 As Decimal
                    Dim WK23 As Decimal
                    Dim WK24 As Decimal
                    Dim WK25 As Decimal
                    Dim WK26 As Decimal
                    Dim WK27 As Decimal
                    Dim WK28 As Decimal
                    Dim WK29 As Decimal
                    Dim WK30 As Decimal
                    Dim WK31 As Decimal

                    ' The zero test on J0011 guards the division, so a zero count gives a ratio of
                    ' 0 instead of an error. The quotient is then rounded to two decimal places.
                    ' For example, J0012 = 45 and J0011 = 50 give 0.90, which later falls in the
                    ' accepted range.
                    W1実施率_国 = 0
                    If dr("tb1_J0011") <> 0 Then
                        W1実施率_国 = Round(CDec(dr("tb1_J0012") / dr("tb1_J0011")), 2, 0)
                    End If

                    ' This is the same pattern with J0022 over J0021. The result feeds slot 73.
                    W1実施率_都道府県 = 0
                    If dr("tb1_J0021") <> 0 Then
                        W1実施率_都道府県 = Round(CDec(dr("tb1_J0022") / dr("tb1_J0021")), 2, 0)
                    End If

                    ' J0032 over J0031 feeds slot 74.
                    W2実施率の伸び_国 = 0
                    If dr("tb1_J0031") <> 0 Then
                        W2実施率の伸び_国 = Round(CDec(dr("tb1_J0032") / dr("tb1_J0031")), 2, 0)
                    End If

                    ' J0042 over J0041 feeds slot 75.
                    W2実施率の伸び_都道府県 = 0
                    If dr("tb1_J0041") <> 0 Then
                        W2実施率の伸び_都道府県 = Round(CDec(dr("tb1_J0042") / dr("tb1_J0041")), 2, 0)
                    End If

                    ' J0052 over J0051 feeds slot 76.
                    W3実施率の伸び_国 = 0
                    If dr("tb1_J0051") <> 0 Then
                        W3実施率の伸び_国 = Round(CDec(dr("tb1_J0052") / dr("tb1_J0051")), 2, 0)
                    End If

                    ' Despite the W3 name, this ratio is built from J0132 over J0131, not from the
                    ' J005x columns. It feeds slot 82.
                    W3実施率の伸び_都道府県 = 0
                    If dr("tb1_J0131") <> 0 Then
                        W3実施率の伸び_都道府県 = Round(CDec(dr("tb1_J0132") / dr("tb1_J0131")), 2, 0)
                    End If

                    ' J0142 over J0141 feeds slot 83.
                    W4実施率 = 0
                    If dr("tb1_J0141") <> 0 Then
                        W4実施率 = Round(CDec(dr("tb1_J0142") / dr("tb1_J0141")), 2, 0)
                    End If

                    ' J0162 over J0161 feeds slot 84.
                    W5実施率 = 0
                    If dr("tb1_J0161") <> 0 Then
                        W5実施率 = Round(CDec(dr("tb1_J0162") / dr("tb1_J0161")), 2, 0)
                    End If

                    ' J0172 over J0171 feeds slot 85.
                    W6利用者の割合_国 = 0
                    If dr("tb1_J0171") <> 0 Then
                        W6利用者の割合_国 = Round(CDec(dr("tb1_J0172") / dr("tb1_J0171")), 2, 0)
                    End If
                    ' Val reads the leading number in the string and yields 0 when none is found.
                    ' The "0" defaults therefore become 0, and CDec makes each compared value a
                    ' Decimal for the equality tests below.
                    WK1 = CDec(Val(TTT(0)))
                    WK2 = CDec(Val(TTT(1)))
                    WK3 = CDec(Val(TTT(2)))
                    WK4 = CDec(Val(TTT(3)))
                    WK5 = CDec(Val(TTT(4)))
                    WK6 = CDec(Val(TTT(5)))
                    WK7 = CDec(Val(TTT(6)))
                    WK8 = CDec(Val(TTT(7)))
                    WK9 = CDec(Val(TTT(8)))
                    WK10 = CDec(Val(TTT(9)))
                    WK11 = CDec(Val(TTT(10)))
                    WK12 = CDec(Val(TTT(11)))
                    WK13 = CDec(Val(TTT(12)))
                    WK14 = CDec(Val(TTT(13)))
                    WK15 = CDec(Val(TTT(14)))
                    WK16 = CDec(Val(TTT(15)))
                    WK17 = CDec(Val(TTT(16)))
                    WK18 = CDec(Val(TTT(17)))
                    WK19 = CDec(Val(TTT(18)))
                    WK20 = CDec(Val(TTT(19)))
                    WK21 = CDec(Val(TTT(20)))
                    WK22 = CDec(Val(TTT(21)))
                    WK23 = CDec(Val(TTT(22)))
                    WK24 = CDec(Val(TTT(23)))
                    WK25 = CDec(Val(TTT(24)))
                    WK26 = CDec(Val(TTT(25)))
                    WK27 = CDec(Val(TTT(26)))
                    WK28 = CDec(Val(TTT(27)))
                    WK29 = CDec(Val(TTT(28)))
                    WK30 = CDec(Val(TTT(29)))
                    WK31 = CDec(Val(TTT(30)))

                    ' OUTCNT is incremented before use, so this row is written at the new OUTCNT
                    ' index. ReDim Preserve may only grow the last dimension, which is why the
                    ' column count, not the slot count, tracks OUTCNT. The first dimension stays
                    ' fixed at 0 to 400.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Slots 0 to 3 hold the row key (NENDO, TUKI, TCD, HCD). Slots 4 and 5 hold a
                    ' fixed number and the form title for this check set.
                    HJERRW(0, OUTCNT) = CStr(dr("tb1_NENDO"))
                    ' Only TUKI is tested for NULL. A NULL there is stored as an empty string, so
                    ' the key slot always holds a String.
                    If Not IsDBNull(dr("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = CStr(dr("tb1_TUKI"))
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = CStr(dr("tb1_TCD"))
                    HJERRW(3, OUTCNT) = CStr(dr("tb1_HCD"))
                    '2020 ADD
                    HJERRW(4, OUTCNT) = CStr(306)

                    ' Slot 5 names the form so that result columns from different check methods
                    ' sharing HJERRW can be told apart.
                    HJERRW(5, OUTCNT) = "様式第７－２（その５）"

                    ' Each check uses four slots 80 apart: the code at n, the shown value at n+80,
                    ' the compared value at n+160 and the mark at n+240. Here n = 6 gives slots
                    ' 86, 166 and 246. J0001 is compared with WK1 (from tb2.J0151), and ○ means
                    ' equal and × means different. This check alone is shown with eight decimals.
                    HJERRW(6, OUTCNT) = "EJ72501"
                    ' 平成30年度実績値
                    HJERRW(86, OUTCNT) = Val(dr("tb1_J0001") + 0).ToString("#,0.00000000")
                    ' 平成30年度計画値
                    HJERRW(166, OUTCNT) = Val(CDec(WK1)).ToString("#,0.00000000")
                    ' 判定
                    HJERRW(246, OUTCNT) = If(dr("tb1_J0001") + 0 = WK1, "○", "×")

                    ' The format "#,0" shows whole numbers with thousands separators, for example
                    ' 12345 as 12,345. The equality test still uses the unrounded values, so a
                    ' fraction can give × while both shown numbers look the same.
                    HJERRW(7, OUTCNT) = "EJ72502"
                    ' 平成30年度実績値
                    HJERRW(87, OUTCNT) = Val(dr("tb1_J0021") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(167, OUTCNT) = Val(CDec(WK2)).ToString("#,0")
                    ' 判定
                    HJERRW(247, OUTCNT) = If(dr("tb1_J0021") + 0 = WK2, "○", "×")

                    ' J0022 is compared with WK3 (from tb2.J1502).
                    HJERRW(8, OUTCNT) = "EJ72503"
                    ' 平成30年度実績値
                    HJERRW(88, OUTCNT) = Val(dr("tb1_J0022") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(168, OUTCNT) = Val(CDec(WK3)).ToString("#,0")
                    ' 判定
                    HJERRW(248, OUTCNT) = If(dr("tb1_J0022") + 0 = WK3, "○", "×")

                    ' J0023 is compared with WK4 (from tb2.J1503). The same J0023 is tested again
                    ' for non-negativity in slot 26.
                    HJERRW(9, OUTCNT) = "EJ72504"
                    ' 平成30年度実績値
                    HJERRW(89, OUTCNT) = Val(dr("tb1_J0023") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(169, OUTCNT) = Val(CDec(WK4)).ToString("#,0")
                    ' 判定
                    HJERRW(249, OUTCNT) = If(dr("tb1_J0023") + 0 = WK4, "○", "×")

                    ' Slot 10 and its partners 90, 170 and 250 are set to empty strings rather
                    ' than left as Nothing. Consumers that read every slot of the block therefore
                    ' see text, and the EJ72505 code does not appear.
                    HJERRW(10, OUTCNT) = ""
                    ' 平成30年度実績値
                    HJERRW(90, OUTCNT) = ""
                    ' 平成30年度計画値
                    HJERRW(170, OUTCNT) = ""
                    ' 判定
                    HJERRW(250, OUTCNT) = ""
                    ' From here on the code suffix equals the slot number minus 5, while the WK
                    ' index lags by one because slot 10 was skipped. Slot 11 therefore compares
                    ' J0025 with WK5 (tb2.J1504).
                    HJERRW(11, OUTCNT) = "EJ72506"
                    ' 平成30年度実績値
                    HJERRW(91, OUTCNT) = Val(dr("tb1_J0025") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(171, OUTCNT) = Val(CDec(WK5)).ToString("#,0")
                    ' 判定
                    HJERRW(251, OUTCNT) = If(dr("tb1_J0025") + 0 = WK5, "○", "×")

                    ' J0026 is compared with WK6 (tb2.J1505).
                    HJERRW(12, OUTCNT) = "EJ72507"
                    ' 平成30年度実績値
                    HJERRW(92, OUTCNT) = Val(dr("tb1_J0026") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(172, OUTCNT) = Val(CDec(WK6)).ToString("#,0")
                    ' 判定
                    HJERRW(252, OUTCNT) = If(dr("tb1_J0026") + 0 = WK6, "○", "×")

                    ' J0027 is compared with WK7 (tb2.J1506). J0027 is also the threshold in slot
                    ' 31.
                    HJERRW(13, OUTCNT) = "EJ72508"
                    ' 平成30年度実績値
                    HJERRW(93, OUTCNT) = Val(dr("tb1_J0027") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(173, OUTCNT) = Val(CDec(WK7)).ToString("#,0")
                    ' 判定
                    HJERRW(253, OUTCNT) = If(dr("tb1_J0027") + 0 = WK7, "○", "×")

                    ' J0028 is compared with WK8 (tb2.J1508).
                    HJERRW(14, OUTCNT) = "EJ72509"
                    ' 平成30年度実績値
                    HJERRW(94, OUTCNT) = Val(dr("tb1_J0028") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(174, OUTCNT) = Val(CDec(WK8)).ToString("#,0")
                    ' 判定
                    HJERRW(254, OUTCNT) = If(dr("tb1_J0028") + 0 = WK8, "○", "×")

                    ' J0029 is compared with WK9 (tb2.J1509), which closes the first tb2 group.
                    HJERRW(15, OUTCNT) = "EJ72510"
                    ' 平成30年度実績値
                    HJERRW(95, OUTCNT) = Val(dr("tb1_J0029") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(175, OUTCNT) = Val(CDec(WK9)).ToString("#,0")
                    ' 判定
                    HJERRW(255, OUTCNT) = If(dr("tb1_J0029") + 0 = WK9, "○", "×")

                    ' The second tb2 group starts here. J0041 is compared with WK10 (tb2.J2501),
                    ' and the same J0041 also serves as the divisor for the W2 prefecture ratio.
                    HJERRW(16, OUTCNT) = "EJ72511"
                    ' 平成30年度実績値
                    HJERRW(96, OUTCNT) = Val(dr("tb1_J0041") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(176, OUTCNT) = Val(CDec(WK10)).ToString("#,0")
                    ' 判定
                    HJERRW(256, OUTCNT) = If(dr("tb1_J0041") + 0 = WK10, "○", "×")

                    ' J0042 is compared with WK11 (tb2.J2502).
                    HJERRW(17, OUTCNT) = "EJ72512"
                    ' 平成30年度実績値
                    HJERRW(97, OUTCNT) = Val(dr("tb1_J0042") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(177, OUTCNT) = Val(CDec(WK11)).ToString("#,0")
                    ' 判定
                    HJERRW(257, OUTCNT) = If(dr("tb1_J0042") + 0 = WK11, "○", "×")

                    ' J0043 is compared with WK12 (tb2.J2503), and J0043 is checked again for
                    ' non-negativity in slot 28.
                    HJERRW(18, OUTCNT) = "EJ72513"
                    ' 平成30年度実績値
                    HJERRW(98, OUTCNT) = Val(dr("tb1_J0043") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(178, OUTCNT) = Val(CDec(WK12)).ToString("#,0")
                    ' 判定
                    HJERRW(258, OUTCNT) = If(dr("tb1_J0043") + 0 = WK12, "○", "×")

                    ' Slot 19 and its partners are blanked the same way as slot 10. The EJ72514
                    ' code is never issued, and WK13 moves on to slot 20.
                    HJERRW(19, OUTCNT) = ""
                    ' 平成30年度実績値
                    HJERRW(99, OUTCNT) = ""
                    ' 平成30年度計画値
                    HJERRW(179, OUTCNT) = ""
                    ' 判定
                    HJERRW(259, OUTCNT) = ""

                    ' J0045 is compared with WK13 (tb2.J2504).
                    HJERRW(20, OUTCNT) = "EJ72515"
                    ' 平成30年度実績値
                    HJERRW(100, OUTCNT) = Val(dr("tb1_J0045") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(180, OUTCNT) = Val(CDec(WK13)).ToString("#,0")
                    ' 判定
                    HJERRW(260, OUTCNT) = If(dr("tb1_J0045") + 0 = WK13, "○", "×")

                    ' J0046 is compared with WK14 (tb2.J2505).
                    HJERRW(21, OUTCNT) = "EJ72516"
                    ' 平成30年度実績値
                    HJERRW(101, OUTCNT) = Val(dr("tb1_J0046") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(181, OUTCNT) = Val(CDec(WK14)).ToString("#,0")
                    ' 判定
                    HJERRW(261, OUTCNT) = If(dr("tb1_J0046") + 0 = WK14, "○", "×")

                    ' J0047 is compared with WK15 (tb2.J2506). J0047 is also the threshold in slot
                    ' 33.
                    HJERRW(22, OUTCNT) = "EJ72517"
                    ' 平成30年度実績値
                    HJERRW(102, OUTCNT) = Val(dr("tb1_J0047") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(182, OUTCNT) = Val(CDec(WK15)).ToString("#,0")
                    ' 判定
                    HJERRW(262, OUTCNT) = If(dr("tb1_J0047") + 0 = WK15, "○", "×")

                    ' J0048 is compared with WK16 (tb2.J2508).
                    HJERRW(23, OUTCNT) = "EJ72518"
                    ' 平成30年度実績値
                    HJERRW(103, OUTCNT) = Val(dr("tb1_J0048") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(183, OUTCNT) = Val(CDec(WK16)).ToString("#,0")
                    ' 判定
                    HJERRW(263, OUTCNT) = If(dr("tb1_J0048") + 0 = WK16, "○", "×")

                    ' J0049 is compared with WK17 (tb2.J2509), which closes the second tb2 group.
                    HJERRW(24, OUTCNT) = "EJ72519"
                    ' 平成30年度実績値
                    HJERRW(104, OUTCNT) = Val(dr("tb1_J0049") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(184, OUTCNT) = Val(CDec(WK17)).ToString("#,0")
                    ' 判定
                    HJERRW(264, OUTCNT) = If(dr("tb1_J0049") + 0 = WK17, "○", "×")

                    ' Slots 25 to 29 are sign checks on J0013, J0023, J0033, J0043 and J0053. The
                    ' compared value is shown as 0. Zero or more gives ○ and a negative value
                    ' gives △, so -1 is marked △. These use △ rather than ×.
                    HJERRW(25, OUTCNT) = "EJ72520"
                    ' 平成30年度実績値
                    HJERRW(105, OUTCNT) = Val(dr("tb1_J0013") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    ' 判定
                    HJERRW(265, OUTCNT) = If(dr("tb1_J0013") + 0 >= 0, "○", "△")

                    ' J0023 gets a sign check here in addition to its equality check in slot 9.
                    HJERRW(26, OUTCNT) = "EJ72521"
                    ' 平成30年度実績値
                    HJERRW(106, OUTCNT) = Val(dr("tb1_J0023") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    ' 判定
                    HJERRW(266, OUTCNT) = If(dr("tb1_J0023") + 0 >= 0, "○", "△")

                    ' J0033 is checked for sign only; it has no equality check against tb2.
                    HJERRW(27, OUTCNT) = "EJ72522"
                    ' 平成30年度実績値
                    HJERRW(107, OUTCNT) = Val(dr("tb1_J0033") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    ' 判定
                    HJERRW(267, OUTCNT) = If(dr("tb1_J0033") + 0 >= 0, "○", "△")

                    ' J0043 gets a sign check here in addition to its equality check in slot 18.
                    HJERRW(28, OUTCNT) = "EJ72523"
                    ' 平成30年度実績値
                    HJERRW(108, OUTCNT) = Val(dr("tb1_J0043") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    ' 判定
                    HJERRW(268, OUTCNT) = If(dr("tb1_J0043") + 0 >= 0, "○", "△")

                    ' J0053 is checked for sign only.
                    HJERRW(29, OUTCNT) = "EJ72524"
                    ' 平成30年度実績値
                    HJERRW(109, OUTCNT) = Val(dr("tb1_J0053") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    ' 判定
                    HJERRW(269, OUTCNT) = If(dr("tb1_J0053") + 0 >= 0, "○", "△")

                    ' Slots 30 to 34 compare each J00x1 count with the matching J00x7 column. ○
                    ' requires the count to be at least J00x7. For example, J0011 = 100 and J0017
                    ' = 120 give △, and equal values give ○.
                    HJERRW(30, OUTCNT) = "EJ72525"
                    ' 平成30年度実績値
                    HJERRW(110, OUTCNT) = Val(dr("tb1_J0011") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(190, OUTCNT) = Val(dr("tb1_J0017") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(270, OUTCNT) = If(dr("tb1_J0011") + 0 >= dr("tb1_J0017") + 0, "○", "△")

                    ' J0021 is compared with J0027.
                    HJERRW(31, OUTCNT) = "EJ72526"
                    ' 平成30年度実績値
                    HJERRW(111, OUTCNT) = Val(dr("tb1_J0021") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(191, OUTCNT) = Val(dr("tb1_J0027") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(271, OUTCNT) = If(dr("tb1_J0021") + 0 >= dr("tb1_J0027") + 0, "○", "△")

                    ' J0031 is compared with J0037.
                    HJERRW(32, OUTCNT) = "EJ72527"
                    ' 平成30年度実績値
                    HJERRW(112, OUTCNT) = Val(dr("tb1_J0031") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(192, OUTCNT) = Val(dr("tb1_J0037") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(272, OUTCNT) = If(dr("tb1_J0031") + 0 >= dr("tb1_J0037") + 0, "○", "△")

                    ' J0041 is compared with J0047.
                    HJERRW(33, OUTCNT) = "EJ72528"
                    ' 平成30年度実績値
                    HJERRW(113, OUTCNT) = Val(dr("tb1_J0041") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(193, OUTCNT) = Val(dr("tb1_J0047") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(273, OUTCNT) = If(dr("tb1_J0041") + 0 >= dr("tb1_J0047") + 0, "○", "△")

                    ' J0051 is compared with J0057.
                    HJERRW(34, OUTCNT) = "EJ72529"
                    ' 平成30年度実績値
                    HJERRW(114, OUTCNT) = Val(dr("tb1_J0051") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(194, OUTCNT) = Val(dr("tb1_J0057") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(274, OUTCNT) = If(dr("tb1_J0051") + 0 >= dr("tb1_J0057") + 0, "○", "△")

                    ' The third tb2 group begins here. J0081 is compared for equality with WK18
                    ' (tb2.J3501). J0081 and J0082 are compared with each other again in slot 50.
                    HJERRW(35, OUTCNT) = "EJ72530"
                    ' 平成30年度実績値
                    HJERRW(115, OUTCNT) = Val(dr("tb1_J0081") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(195, OUTCNT) = Val(CDec(WK18)).ToString("#,0")
                    ' 判定
                    HJERRW(275, OUTCNT) = If(dr("tb1_J0081") + 0 = WK18, "○", "×")

                    ' J0082 is compared with WK19 (tb2.J3502).
                    HJERRW(36, OUTCNT) = "EJ72531"
                    ' 平成30年度実績値
                    HJERRW(116, OUTCNT) = Val(dr("tb1_J0082") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(196, OUTCNT) = Val(CDec(WK19)).ToString("#,0")
                    ' 判定
                    HJERRW(276, OUTCNT) = If(dr("tb1_J0082") + 0 = WK19, "○", "×")

                    ' J0083 is compared with WK20 (tb2.J3503).
                    HJERRW(37, OUTCNT) = "EJ72532"
                    ' 平成30年度実績値
                    HJERRW(117, OUTCNT) = Val(dr("tb1_J0083") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(197, OUTCNT) = Val(CDec(WK20)).ToString("#,0")
                    ' 判定
                    HJERRW(277, OUTCNT) = If(dr("tb1_J0083") + 0 = WK20, "○", "×")

                    ' J0085 is compared with WK21 (tb2.J3504).
                    HJERRW(38, OUTCNT) = "EJ72533"
                    ' 平成30年度実績値
                    HJERRW(118, OUTCNT) = Val(dr("tb1_J0085") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(198, OUTCNT) = Val(CDec(WK21)).ToString("#,0")
                    ' 判定
                    HJERRW(278, OUTCNT) = If(dr("tb1_J0085") + 0 = WK21, "○", "×")

                    ' J0086 is compared with WK22 (tb2.J3505).
                    HJERRW(39, OUTCNT) = "EJ72534"
                    ' 平成30年度実績値
                    HJERRW(119, OUTCNT) = Val(dr("tb1_J0086") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(199, OUTCNT) = Val(CDec(WK22)).ToString("#,0")
                    ' 判定
                    HJERRW(279, OUTCNT) = If(dr("tb1_J0086") + 0 = WK22, "○", "×")

                    ' J0088 is compared with WK23 (tb2.J3508).
                    HJERRW(40, OUTCNT) = "EJ72535"
                    ' 平成30年度実績値
                    HJERRW(120, OUTCNT) = Val(dr("tb1_J0088") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(200, OUTCNT) = Val(CDec(WK23)).ToString("#,0")
                    ' 判定
                    HJERRW(280, OUTCNT) = If(dr("tb1_J0088") + 0 = WK23, "○", "×")

                    ' J0089 is compared with WK24 (tb2.J3509), which closes the third group.
                    HJERRW(41, OUTCNT) = "EJ72536"
                    ' 平成30年度実績値
                    HJERRW(121, OUTCNT) = Val(dr("tb1_J0089") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(201, OUTCNT) = Val(CDec(WK24)).ToString("#,0")
                    ' 判定
                    HJERRW(281, OUTCNT) = If(dr("tb1_J0089") + 0 = WK24, "○", "×")

                    ' The fourth tb2 group runs through slot 48. J0101 is compared with WK25
                    ' (tb2.J4501), and J0101/J0102 are compared with each other in slot 52.
                    HJERRW(42, OUTCNT) = "EJ72537"
                    ' 平成30年度実績値
                    HJERRW(122, OUTCNT) = Val(dr("tb1_J0101") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(202, OUTCNT) = Val(CDec(WK25)).ToString("#,0")
                    ' 判定
                    HJERRW(282, OUTCNT) = If(dr("tb1_J0101") + 0 = WK25, "○", "×")

                    ' J0102 is compared with WK26 (tb2.J4502).
                    HJERRW(43, OUTCNT) = "EJ72538"
                    ' 平成30年度実績値
                    HJERRW(123, OUTCNT) = Val(dr("tb1_J0102") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(203, OUTCNT) = Val(CDec(WK26)).ToString("#,0")
                    ' 判定
                    HJERRW(283, OUTCNT) = If(dr("tb1_J0102") + 0 = WK26, "○", "×")

                    ' J0103 is compared with WK27 (tb2.J4503).
                    HJERRW(44, OUTCNT) = "EJ72539"
                    ' 平成30年度実績値
                    HJERRW(124, OUTCNT) = Val(dr("tb1_J0103") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(204, OUTCNT) = Val(CDec(WK27)).ToString("#,0")
                    ' 判定
                    HJERRW(284, OUTCNT) = If(dr("tb1_J0103") + 0 = WK27, "○", "×")

                    ' J0105 is compared with WK28 (tb2.J4504).
                    HJERRW(45, OUTCNT) = "EJ72540"
                    ' 平成30年度実績値
                    HJERRW(125, OUTCNT) = Val(dr("tb1_J0105") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(205, OUTCNT) = Val(CDec(WK28)).ToString("#,0")
                    ' 判定
                    HJERRW(285, OUTCNT) = If(dr("tb1_J0105") + 0 = WK28, "○", "×")

                    ' J0106 is compared with WK29 (tb2.J4505).
                    HJERRW(46, OUTCNT) = "EJ72541"
                    ' 平成30年度実績値
                    HJERRW(126, OUTCNT) = Val(dr("tb1_J0106") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(206, OUTCNT) = Val(CDec(WK29)).ToString("#,0")
                    ' 判定
                    HJERRW(286, OUTCNT) = If(dr("tb1_J0106") + 0 = WK29, "○", "×")

                    ' J0108 is compared with WK30 (tb2.J4508).
                    HJERRW(47, OUTCNT) = "EJ72542"
                    ' 平成30年度実績値
                    HJERRW(127, OUTCNT) = Val(dr("tb1_J0108") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(207, OUTCNT) = Val(CDec(WK30)).ToString("#,0")
                    ' 判定
                    HJERRW(287, OUTCNT) = If(dr("tb1_J0108") + 0 = WK30, "○", "×")

                    ' J0109 is compared with WK31 (tb2.J4509), the last TTT value used.
                    HJERRW(48, OUTCNT) = "EJ72543"
                    ' 平成30年度実績値
                    HJERRW(128, OUTCNT) = Val(dr("tb1_J0109") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(208, OUTCNT) = Val(CDec(WK31)).ToString("#,0")
                    ' 判定
                    HJERRW(288, OUTCNT) = If(dr("tb1_J0109") + 0 = WK31, "○", "×")

                    ' In slots 49 to 53 the code is issued only when both columns are non-zero,
                    ' yet the values and mark are always written. The first column must be
                    ' strictly greater for ○. For example, 10 and 10 give △, and with 0 and 5 the
                    ' mark is still written but the code slot is empty.
                    HJERRW(49, OUTCNT) = If((dr("tb1_J0071") + 0 <> 0) And (dr("tb1_J0072") + 0 <> 0), "EJ72544", "")
                    ' 平成30年度実績値
                    HJERRW(129, OUTCNT) = Val(dr("tb1_J0071") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(209, OUTCNT) = Val(dr("tb1_J0072") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(289, OUTCNT) = If(dr("tb1_J0071") + 0 > dr("tb1_J0072") + 0, "○", "△")

                    ' This uses the same J0081/J0082 pair that slots 35 and 36 check against tb2.
                    HJERRW(50, OUTCNT) = If((dr("tb1_J0081") + 0 <> 0) And (dr("tb1_J0082") + 0 <> 0), "EJ72545", "")
                    ' 平成30年度実績値
                    HJERRW(130, OUTCNT) = Val(dr("tb1_J0081") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(210, OUTCNT) = Val(dr("tb1_J0082") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(290, OUTCNT) = If(dr("tb1_J0081") + 0 > dr("tb1_J0082") + 0, "○", "△")

                    ' J0091 is compared with J0092 under the same non-zero rule.
                    HJERRW(51, OUTCNT) = If((dr("tb1_J0091") + 0 <> 0) And (dr("tb1_J0092") + 0 <> 0), "EJ72546", "")
                    ' 平成30年度実績値
                    HJERRW(131, OUTCNT) = Val(dr("tb1_J0091") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(211, OUTCNT) = Val(dr("tb1_J0092") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(291, OUTCNT) = If(dr("tb1_J0091") + 0 > dr("tb1_J0092") + 0, "○", "△")

                    ' This uses the same J0101/J0102 pair as slots 42 and 43.
                    HJERRW(52, OUTCNT) = If((dr("tb1_J0101") + 0 <> 0) And (dr("tb1_J0102") + 0 <> 0), "EJ72547", "")
                    ' 平成30年度実績値
                    HJERRW(132, OUTCNT) = Val(dr("tb1_J0101") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(212, OUTCNT) = Val(dr("tb1_J0102") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(292, OUTCNT) = If(dr("tb1_J0101") + 0 > dr("tb1_J0102") + 0, "○", "△")

                    ' J0111 is compared with J0112 under the same non-zero rule.
                    HJERRW(53, OUTCNT) = If((dr("tb1_J0111") + 0 <> 0) And (dr("tb1_J0112") + 0 <> 0), "EJ72548", "")
                    ' 平成30年度実績値
                    HJERRW(133, OUTCNT) = Val(dr("tb1_J0111") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(213, OUTCNT) = Val(dr("tb1_J0112") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(293, OUTCNT) = If(dr("tb1_J0111") + 0 > dr("tb1_J0112") + 0, "○", "△")

                    ' J0191 must equal the sum of J0061, J0121, J0151 and J0181. For example,
                    ' parts 5, 3, 2 and 0 with J0191 = 10 give ○; any difference gives ×. The sum
                    ' is built with late-bound + on the reader values, and that same expression
                    ' appears both in the shown total and in the test.
                    HJERRW(54, OUTCNT) = "EJ72549"
                    ' 平成30年度実績値
                    HJERRW(134, OUTCNT) = Val(dr("tb1_J0191") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(214, OUTCNT) = Val(dr("tb1_J0061") + dr("tb1_J0121") + dr("tb1_J0151") + dr("tb1_J0181") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(294, OUTCNT) = If(dr("tb1_J0191") + 0 = (dr("tb1_J0061") + dr("tb1_J0121") + dr("tb1_J0151") + dr("tb1_J0181") + 0), "○", "×")

                    ' This is the same total check for the second column of each pair: J0192 must
                    ' equal J0062 + J0122 + J0152 + J0182.
                    HJERRW(55, OUTCNT) = "EJ72550"
                    ' 平成30年度実績値
                    HJERRW(135, OUTCNT) = Val(dr("tb1_J0192") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(215, OUTCNT) = Val(dr("tb1_J0062") + dr("tb1_J0122") + dr("tb1_J0152") + dr("tb1_J0182") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(295, OUTCNT) = If(dr("tb1_J0192") + 0 = (dr("tb1_J0062") + dr("tb1_J0122") + dr("tb1_J0152") + dr("tb1_J0182") + 0), "○", "×")

                    ' Slots 56 to 59 repeat the sign check of slots 25 to 29 on J0133, J0143,
                    ' J0163 and J0173.
                    HJERRW(56, OUTCNT) = "EJ72551"
                    ' 平成30年度実績値
                    HJERRW(136, OUTCNT) = Val(dr("tb1_J0133") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    ' 判定
                    HJERRW(296, OUTCNT) = If(dr("tb1_J0133") + 0 >= 0, "○", "△")

                    ' This is the sign check on J0143.
                    HJERRW(57, OUTCNT) = "EJ72552"
                    ' 平成30年度実績値
                    HJERRW(137, OUTCNT) = Val(dr("tb1_J0143") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    ' 判定
                    HJERRW(297, OUTCNT) = If(dr("tb1_J0143") + 0 >= 0, "○", "△")

                    ' This is the sign check on J0163.
                    HJERRW(58, OUTCNT) = "EJ72553"
                    ' 平成30年度実績値
                    HJERRW(138, OUTCNT) = Val(dr("tb1_J0163") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    ' 判定
                    HJERRW(298, OUTCNT) = If(dr("tb1_J0163") + 0 >= 0, "○", "△")

                    ' This is the sign check on J0173, and it ends the sign group.
                    HJERRW(59, OUTCNT) = "EJ72554"
                    ' 平成30年度実績値
                    HJERRW(139, OUTCNT) = Val(dr("tb1_J0173") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    ' 判定
                    HJERRW(299, OUTCNT) = If(dr("tb1_J0173") + 0 >= 0, "○", "△")

                    ' Slots 60 to 63 repeat the at-least comparison of slots 30 to 34 on the
                    ' J01x1/J01x7 pairs. Here J0131 must be at least J0137.
                    HJERRW(60, OUTCNT) = "EJ72555"
                    ' 平成30年度実績値
                    HJERRW(140, OUTCNT) = Val(dr("tb1_J0131") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(220, OUTCNT) = Val(dr("tb1_J0137") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(300, OUTCNT) = If(dr("tb1_J0131") + 0 >= dr("tb1_J0137") + 0, "○", "△")

                    ' J0141 must be at least J0147.
                    HJERRW(61, OUTCNT) = "EJ72556"
                    ' 平成30年度実績値
                    HJERRW(141, OUTCNT) = Val(dr("tb1_J0141") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(221, OUTCNT) = Val(dr("tb1_J0147") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(301, OUTCNT) = If(dr("tb1_J0141") + 0 >= dr("tb1_J0147") + 0, "○", "△")

                    ' J0161 must be at least J0167.
                    HJERRW(62, OUTCNT) = "EJ72557"
                    ' 平成30年度実績値
                    HJERRW(142, OUTCNT) = Val(dr("tb1_J0161") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(222, OUTCNT) = Val(dr("tb1_J0167") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(302, OUTCNT) = If(dr("tb1_J0161") + 0 >= dr("tb1_J0167") + 0, "○", "△")

                    ' J0171 must be at least J0177. Slots 64 to 71 and their +80/+160/+240
                    ' partners are not written anywhere in this method.
                    HJERRW(63, OUTCNT) = "EJ72558"
                    ' 平成30年度実績値
                    HJERRW(143, OUTCNT) = Val(dr("tb1_J0171") + 0).ToString("#,0")
                    ' 平成30年度計画値
                    HJERRW(223, OUTCNT) = Val(dr("tb1_J0177") + 0).ToString("#,0")
                    ' 判定
                    HJERRW(303, OUTCNT) = If(dr("tb1_J0171") + 0 >= dr("tb1_J0177") + 0, "○", "△")

                    ' Slots 72 to 85 are range checks on the ratios computed earlier. The code is
                    ' issued only when the divisor column is non-zero, and the ratio is shown with
                    ' two decimals. The window label is fixed text. ○ needs 0.80 ≤ ratio < 1.00.
                    ' For example, 0.80 passes, 1.00 gets △, and a zero-divisor ratio of 0 gets △
                    ' with an empty code.
                    HJERRW(72, OUTCNT) = If(dr("tb1_J0011") <> 0, "EJ72567", "")
                    ' 国実績値
                    HJERRW(152, OUTCNT) = Val(W1実施率_国 + 0).ToString("#,0.00")
                    ' 都道府県計画
                    HJERRW(232, OUTCNT) = "0.80 ～ 0.99"
                    ' 判定
                    HJERRW(312, OUTCNT) = If((CDec(W1実施率_国 + 0) >= 0.8) And (CDec(W1実施率_国 + 0) < 1.0), "○", "△")

                    ' This range-checks the J0022/J0021 ratio.
                    HJERRW(73, OUTCNT) = If(dr("tb1_J0021") <> 0, "EJ72568", "")
                    ' 国実績値
                    HJERRW(153, OUTCNT) = Val(W1実施率_都道府県 + 0).ToString("#,0.00")
                    ' 都道府県計画
                    HJERRW(233, OUTCNT) = "0.80 ～ 0.99"
                    ' 判定
                    HJERRW(313, OUTCNT) = If((CDec(W1実施率_都道府県 + 0) >= 0.8) And (CDec(W1実施率_都道府県 + 0) < 1.0), "○", "△")

                    ' This range-checks the J0032/J0031 ratio.
                    HJERRW(74, OUTCNT) = If(dr("tb1_J0031") <> 0, "EJ72569", "")
                    ' 国実績値
                    HJERRW(154, OUTCNT) = Val(W2実施率の伸び_国 + 0).ToString("#,0.00")
                    ' 都道府県計画
                    HJERRW(234, OUTCNT) = "0.80 ～ 0.99"
                    ' 判定
                    HJERRW(314, OUTCNT) = If((CDec(W2実施率の伸び_国 + 0) >= 0.8) And (CDec(W2実施率の伸び_国 + 0) < 1.0), "○", "△")

                    ' This range-checks the J0042/J0041 ratio.
                    HJERRW(75, OUTCNT) = If(dr("tb1_J0041") <> 0, "EJ72570", "")
                    ' 国実績値
                    HJERRW(155, OUTCNT) = Val(W2実施率の伸び_都道府県 + 0).ToString("#,0.00")
                    ' 都道府県計画
                    HJERRW(235, OUTCNT) = "0.80 ～ 0.99"
                    ' 判定
                    HJERRW(315, OUTCNT) = If((CDec(W2実施率の伸び_都道府県 + 0) >= 0.8) And (CDec(W2実施率の伸び_都道府県 + 0) < 1.0), "○", "△")

                    ' This range-checks the J0052/J0051 ratio.
                    HJERRW(76, OUTCNT) = If(dr("tb1_J0051") <> 0, "EJ72571", "")
                    ' 国実績値
                    HJERRW(156, OUTCNT) = Val(W3実施率の伸び_国 + 0).ToString("#,0.00")
                    ' 都道府県計画
                    HJERRW(236, OUTCNT) = "0.80 ～ 0.99"
                    ' 判定
                    HJERRW(316, OUTCNT) = If((CDec(W3実施率の伸び_国 + 0) >= 0.8) And (CDec(W3実施率の伸び_国 + 0) < 1.0), "○", "△")

                    ' Slots 77 to 81 and their partners are filled with empty strings, so no codes
                    ' from EJ72572 to EJ72576 are issued.
                    HJERRW(77, OUTCNT) = ""
                    ' 国実績値
                    HJERRW(157, OUTCNT) = ""
                    ' 都道府県計画
                    HJERRW(237, OUTCNT) = ""
                    ' 判定
                    HJERRW(317, OUTCNT) = ""

                    HJERRW(78, OUTCNT) = ""
                    ' 国実績値
                    HJERRW(158, OUTCNT) = ""
                    ' 都道府県計画
                    HJERRW(238, OUTCNT) = ""
                    ' 判定
                    HJERRW(318, OUTCNT) = ""

                    HJERRW(79, OUTCNT) = ""
                    ' 国実績値
                    HJERRW(159, OUTCNT) = ""
                    ' 都道府県計画
                    HJERRW(239, OUTCNT) = ""
                    ' 判定
                    HJERRW(319, OUTCNT) = ""

                    HJERRW(80, OUTCNT) = ""
                    ' 国実績値
                    HJERRW(160, OUTCNT) = ""
                    ' 都道府県計画
                    HJERRW(240, OUTCNT) = ""
                    ' 判定
                    HJERRW(320, OUTCNT) = ""

                    HJERRW(81, OUTCNT) = ""
                    ' 国実績値
                    HJERRW(161, OUTCNT) = ""
                    ' 都道府県計画
                    HJERRW(241, OUTCNT) = ""
                    ' 判定
                    HJERRW(321, OUTCNT) = ""

                    ' This range-checks the J0132/J0131 ratio held in W3実施率の伸び_都道府県.
                    HJERRW(82, OUTCNT) = If(dr("tb1_J0131") <> 0, "EJ72577", "")
                    ' 国実績値
                    HJERRW(162, OUTCNT) = Val(W3実施率の伸び_都道府県 + 0).ToString("#,0.00")
                    ' 都道府県計画
                    HJERRW(242, OUTCNT) = "0.80 ～ 0.99"
                    ' 判定
                    HJERRW(322, OUTCNT) = If((CDec(W3実施率の伸び_都道府県 + 0) >= 0.8) And (CDec(W3実施率の伸び_都道府県 + 0) < 1.0), "○", "△")

                    ' This range-checks the J0142/J0141 ratio.
                    HJERRW(83, OUTCNT) = If(dr("tb1_J0141") <> 0, "EJ72578", "")
                    ' 国実績値
                    HJERRW(163, OUTCNT) = Val(W4実施率 + 0).ToString("#,0.00")
                    ' 都道府県計画
                    HJERRW(243, OUTCNT) = "0.80 ～ 0.99"
                    ' 判定
                    HJERRW(323, OUTCNT) = If((CDec(W4実施率 + 0) >= 0.8) And (CDec(W4実施率 + 0) < 1.0), "○", "△")

                    ' This range-checks the J0162/J0161 ratio.
                    HJERRW(84, OUTCNT) = If(dr("tb1_J0161") <> 0, "EJ72579", "")
                    ' 国実績値
                    HJERRW(164, OUTCNT) = Val(W5実施率 + 0).ToString("#,0.00")
                    ' 都道府県計画
                    HJERRW(244, OUTCNT) = "0.80 ～ 0.99"
                    ' 判定
                    HJERRW(324, OUTCNT) = If((CDec(W5実施率 + 0) >= 0.8) And (CDec(W5実施率 + 0) < 1.0), "○", "△")

                    ' This range-checks the J0172/J0171 ratio, the last slot written for the row.
                    HJERRW(85, OUTCNT) = If(dr("tb1_J0171") <> 0, "EJ72580", "")
                    ' 国実績値
                    HJERRW(165, OUTCNT) = Val(W6利用者の割合_国 + 0).ToString("#,0.00")
                    ' 都道府県計画
                    HJERRW(245, OUTCNT) = "0.80 ～ 0.99"
                    ' 判定
                    HJERRW(325, OUTCNT) = If((CDec(W6利用者の割合_国 + 0) >= 0.8) And (CDec(W6利用者の割合_国 + 0) < 1.0), "○", "△")

                End While
            End If
            ' Setting dr to Nothing right after disposing keeps the Finally block from disposing
            ' the same reader a second time on the success path.
            dr.Dispose()
            dr = Nothing
        Catch ex As System.Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception. A caller running several check methods can tell which one
            ' failed and still reach the underlying error.
            Throw New System.Exception("J07025CHK " & ex.Message, ex)
        Finally
            ' This runs when the Try left early, before dr was cleared, so a reader opened before
            ' a failure is still released.
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try
        ' This is reached only after the Try completes without an exception. The Catch always
        ' rethrows, so it never falls through to here.
        J07025CHK = True
    End Function
End Class
