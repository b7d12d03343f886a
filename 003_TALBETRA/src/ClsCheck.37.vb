' Cross-checks one classification of a monthly report table against two rows of a detail table and
' appends the results to the shared array HJERRW. J070211CHK builds a single query over the report
' table (tb1), joining the detail table once on the same classification (tb2) and once on the
' classification passed as g区分Z (tb3). It then reads the rows one by one. For each row it adds one
' column to HJERRW, advancing the shared counter OUTCNT, and fills header cells plus up to 58
' checks, each stored as a code, a value, a comparison value and a mark. Option Strict Off is what
' lets the reader's Object values be added to numbers and compared directly, and any failure is
' rethrown with the classification code in its message.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports TALBETRA.TID
Imports TALBETRA.Word

Partial Public Class ClsCheck


    'add 2012/03/19
    ''' <summary>
    ''' 事業月報入力チェック　チェック種類    ★7-2(その1)(1/10)(1/10)
    ''' </summary>
    ''' <param name="g選択"></param>
    ''' <param name="g区分"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J070211CHK(ByVal g選択 As Integer, ByVal g区分 As String, ByVal g区分Z As String) As Boolean

        ' Starts as Nothing so the Finally block can test it even when ExecuteSql2 throws before a
        ' reader is assigned.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        ' Every column is aliased with its table prefix because the three tables share names
        ' (J0151 exists in tb1 and tb2, J1501 to J4509 in tb2 and tb3). The reader is indexed by
        ' these aliases further down, so renaming or dropping one here means changing the matching
        ' dr("...") lookup as well.
        sql = "SELECT "
        sql = sql + " tb1.NENDO As tb1_NENDO"
        sql = sql + ", tb1.TUKI As tb1_TUKI"
        sql = sql + ", tb1.TCD As tb1_TCD"
        sql = sql + ", tb1.HCD As tb1_HCD"
        sql = sql + ", tb1.KBN As tb1_KBN"
        ' J0001 and the J002x and J004x columns are compared for equality with detail totals.
        ' J0021, J0023, J0027, J0041, J0043 and J0047 are read again by the sign and
        ' greater-or-equal checks.
        sql = sql + ", tb1.J0001 As tb1_J0001"
        sql = sql + ", tb1.J0021 As tb1_J0021"
        sql = sql + ", tb1.J0022 As tb1_J0022"
        sql = sql + ", tb1.J0023 As tb1_J0023"
        sql = sql + ", tb1.J0025 As tb1_J0025"
        sql = sql + ", tb1.J0026 As tb1_J0026"
        sql = sql + ", tb1.J0027 As tb1_J0027"
        sql = sql + ", tb1.J0028 As tb1_J0028"
        sql = sql + ", tb1.J0029 As tb1_J0029"
        sql = sql + ", tb1.J0041 As tb1_J0041"
        sql = sql + ", tb1.J0042 As tb1_J0042"
        sql = sql + ", tb1.J0043 As tb1_J0043"
        sql = sql + ", tb1.J0045 As tb1_J0045"
        sql = sql + ", tb1.J0046 As tb1_J0046"
        sql = sql + ", tb1.J0047 As tb1_J0047"
        sql = sql + ", tb1.J0048 As tb1_J0048"
        sql = sql + ", tb1.J0049 As tb1_J0049"
        ' J0013, J0033 and J0053 are only checked for a non-negative sign. The J0011/J0017 through
        ' J0051/J0057 pairs feed the greater-or-equal checks 25 to 29.
        sql = sql + ", tb1.J0013 As tb1_J0013"
        sql = sql + ", tb1.J0033 As tb1_J0033"
        sql = sql + ", tb1.J0053 As tb1_J0053"
        sql = sql + ", tb1.J0011 As tb1_J0011"
        sql = sql + ", tb1.J0017 As tb1_J0017"
        sql = sql + ", tb1.J0031 As tb1_J0031"
        sql = sql + ", tb1.J0037 As tb1_J0037"
        sql = sql + ", tb1.J0051 As tb1_J0051"
        sql = sql + ", tb1.J0057 As tb1_J0057"
        ' J0081 to J0109 are compared with the totals built from the J35xx and J45xx detail
        ' columns in checks 30 to 43. J0081, J0082, J0101 and J0102 also take part in the pair
        ' checks 44 to 48.
        sql = sql + ", tb1.J0081 As tb1_J0081"
        sql = sql + ", tb1.J0082 As tb1_J0082"
        sql = sql + ", tb1.J0083 As tb1_J0083"
        sql = sql + ", tb1.J0085 As tb1_J0085"
        sql = sql + ", tb1.J0086 As tb1_J0086"
        sql = sql + ", tb1.J0088 As tb1_J0088"
        sql = sql + ", tb1.J0089 As tb1_J0089"
        sql = sql + ", tb1.J0101 As tb1_J0101"
        sql = sql + ", tb1.J0102 As tb1_J0102"
        sql = sql + ", tb1.J0103 As tb1_J0103"
        sql = sql + ", tb1.J0105 As tb1_J0105"
        sql = sql + ", tb1.J0106 As tb1_J0106"
        sql = sql + ", tb1.J0108 As tb1_J0108"
        sql = sql + ", tb1.J0109 As tb1_J0109"
        ' J0071/J0072, J0091/J0092 and J0111/J0112 are pairs used only by the strict greater-than
        ' checks 44, 46 and 48.
        sql = sql + ", tb1.J0071 As tb1_J0071"
        sql = sql + ", tb1.J0072 As tb1_J0072"
        sql = sql + ", tb1.J0091 As tb1_J0091"
        sql = sql + ", tb1.J0092 As tb1_J0092"
        sql = sql + ", tb1.J0111 As tb1_J0111"
        sql = sql + ", tb1.J0112 As tb1_J0112"
        ' J0191 and J0192 are totals that checks 49 and 50 compare with the sum of J0061, J0121,
        ' J0151 and J0181, and of J0062, J0122, J0152 and J0182, respectively.
        sql = sql + ", tb1.J0191 As tb1_J0191"
        sql = sql + ", tb1.J0061 As tb1_J0061"
        sql = sql + ", tb1.J0121 As tb1_J0121"
        sql = sql + ", tb1.J0151 As tb1_J0151"
        sql = sql + ", tb1.J0181 As tb1_J0181"
        sql = sql + ", tb1.J0192 As tb1_J0192"
        sql = sql + ", tb1.J0062 As tb1_J0062"
        sql = sql + ", tb1.J0122 As tb1_J0122"
        sql = sql + ", tb1.J0152 As tb1_J0152"
        sql = sql + ", tb1.J0182 As tb1_J0182"
        sql = sql + ", tb1.J0133 As tb1_J0133"
        sql = sql + ", tb1.J0143 As tb1_J0143"
        sql = sql + ", tb1.J0163 As tb1_J0163"
        sql = sql + ", tb1.J0173 As tb1_J0173"
        sql = sql + ", tb1.J0131 As tb1_J0131"
        sql = sql + ", tb1.J0137 As tb1_J0137"
        sql = sql + ", tb1.J0141 As tb1_J0141"
        sql = sql + ", tb1.J0147 As tb1_J0147"
        sql = sql + ", tb1.J0161 As tb1_J0161"
        sql = sql + ", tb1.J0167 As tb1_J0167"
        sql = sql + ", tb1.J0171 As tb1_J0171"
        sql = sql + ", tb1.J0177 As tb1_J0177"
        ' tb2.J0151 has no tb3 counterpart and is compared on its own with tb1.J0001 in check 1.
        ' It is unrelated to tb1.J0151, which only enters the sum of check 49.
        sql = sql + ", tb2.J0151 As tb2_J0151"
        ' The 30 detail columns come in four groups: J15xx and J25xx have eight columns each (01
        ' to 06, 08, 09), while J35xx and J45xx have seven (no 06). This order must match vv(1) to
        ' vv(30) below.
        sql = sql + ", tb2.J1501 As tb2_J1501"
        sql = sql + ", tb2.J1502 As tb2_J1502"
        sql = sql + ", tb2.J1503 As tb2_J1503"
        sql = sql + ", tb2.J1504 As tb2_J1504"
        sql = sql + ", tb2.J1505 As tb2_J1505"
        sql = sql + ", tb2.J1506 As tb2_J1506"
        sql = sql + ", tb2.J1508 As tb2_J1508"
        sql = sql + ", tb2.J1509 As tb2_J1509"
        sql = sql + ", tb2.J2501 As tb2_J2501"
        sql = sql + ", tb2.J2502 As tb2_J2502"
        sql = sql + ", tb2.J2503 As tb2_J2503"
        sql = sql + ", tb2.J2504 As tb2_J2504"
        sql = sql + ", tb2.J2505 As tb2_J2505"
        sql = sql + ", tb2.J2506 As tb2_J2506"
        sql = sql + ", tb2.J2508 As tb2_J2508"
        sql = sql + ", tb2.J2509 As tb2_J2509"
        sql = sql + ", tb2.J3501 As tb2_J3501"
        sql = sql + ", tb2.J3502 As tb2_J3502"
        sql = sql + ", tb2.J3503 As tb2_J3503"
        sql = sql + ", tb2.J3504 As tb2_J3504"
        sql = sql + ", tb2.J3505 As tb2_J3505"
        sql = sql + ", tb2.J3508 As tb2_J3508"
        sql = sql + ", tb2.J3509 As tb2_J3509"
        sql = sql + ", tb2.J4501 As tb2_J4501"
        sql = sql + ", tb2.J4502 As tb2_J4502"
        sql = sql + ", tb2.J4503 As tb2_J4503"
        sql = sql + ", tb2.J4504 As tb2_J4504"
        sql = sql + ", tb2.J4505 As tb2_J4505"
        sql = sql + ", tb2.J4508 As tb2_J4508"
        sql = sql + ", tb2.J4509 As tb2_J4509"
        ' tb3 repeats the same 30 columns in the same order, so they land in vv(31) to vv(60),
        ' each exactly 30 slots after its tb2 counterpart.
        sql = sql + ", tb3.J1501 As tb3_J1501"
        sql = sql + ", tb3.J1502 As tb3_J1502"
        sql = sql + ", tb3.J1503 As tb3_J1503"
        sql = sql + ", tb3.J1504 As tb3_J1504"
        sql = sql + ", tb3.J1505 As tb3_J1505"
        sql = sql + ", tb3.J1506 As tb3_J1506"
        sql = sql + ", tb3.J1508 As tb3_J1508"
        sql = sql + ", tb3.J1509 As tb3_J1509"
        sql = sql + ", tb3.J2501 As tb3_J2501"
        sql = sql + ", tb3.J2502 As tb3_J2502"
        sql = sql + ", tb3.J2503 As tb3_J2503"
        sql = sql + ", tb3.J2504 As tb3_J2504"
        sql = sql + ", tb3.J2505 As tb3_J2505"
        sql = sql + ", tb3.J2506 As tb3_J2506"
        sql = sql + ", tb3.J2508 As tb3_J2508"
        sql = sql + ", tb3.J2509 As tb3_J2509"
        sql = sql + ", tb3.J3501 As tb3_J3501"
        sql = sql + ", tb3.J3502 As tb3_J3502"
        sql = sql + ", tb3.J3503 As tb3_J3503"
        sql = sql + ", tb3.J3504 As tb3_J3504"
        sql = sql + ", tb3.J3505 As tb3_J3505"
        sql = sql + ", tb3.J3508 As tb3_J3508"
        sql = sql + ", tb3.J3509 As tb3_J3509"
        sql = sql + ", tb3.J4501 As tb3_J4501"
        sql = sql + ", tb3.J4502 As tb3_J4502"
        sql = sql + ", tb3.J4503 As tb3_J4503"
        sql = sql + ", tb3.J4504 As tb3_J4504"
        sql = sql + ", tb3.J4505 As tb3_J4505"
        sql = sql + ", tb3.J4508 As tb3_J4508"
        sql = sql + ", tb3.J4509 As tb3_J4509"
        ' tb1 drives the result. Both detail joins are LEFT JOINs, so a report row with no
        ' matching detail row still comes back, with all tb2 or tb3 columns NULL.
        sql = sql + " FROM JISY08K7 As tb1 "
        sql = sql + " LEFT JOIN JISY08KF722 As tb2"
        ' tb2 must match year, prefecture, insurer and the report row's own classification. If
        ' several detail rows match these four keys, the report row is returned once per match,
        ' and each copy gets its own HJERRW column.
        sql = sql + " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.KBN=tb1.KBN)"
        sql = sql + " LEFT JOIN JISY08KF722 As tb3"
        ' tb3 uses the same year, prefecture and insurer but takes its classification from g区分Z.
        ' Doubling single quotes keeps the value inside the SQL literal. If g区分Z equals g区分, tb2
        ' and tb3 are the same row and every total below counts it twice.
        sql = sql + " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.KBN = '" + Replace(g区分Z, "'", "''") + "')"
        ' Because AND binds tighter than OR, the test reads as (HCD is the current insurer and
        ' g選択=0) or (the insurer master's SEL is 1 and g選択=1). g選択 is inlined as a literal, so for
        ' example 0 keeps only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every insurer flagged SEL=1, and any other
        ' value matches nothing. Prefecture and insurer numbers are inserted unquoted via
        ' ToString. HCD is further limited to 300 through 887 inclusive, and tb1.KBN must equal
        ' g区分.
        sql = sql + " where tb1.NENDO='" & Replace(gﾈﾝﾄﾞ, "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND " _
                        & "((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR " _
                        & "(select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) " _
                        & "AND tb1.HCD between 300 AND 887 AND tb1.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' Sets the default result. It is replaced by True at the end, and only when no exception
        ' escapes the Try block.
        J070211CHK = False

        Try

            ' dbj is used only through ExecuteSql2, whose result is read here as an open
            ' OdbcDataReader over the query above.
            dr = dbj.ExecuteSql2(sql)

            ' When the query finds no rows, the loop is skipped, HJERRW and OUTCNT stay as they
            ' were, and the method still returns True.
            If dr.HasRows Then
                ' Each reader row produces exactly one new HJERRW column. The order of columns
                ' therefore follows the order in which the database returns the rows, since the
                ' query has no ORDER BY.
                Do While dr.Read = True
                    Dim wk年度 As Date = Nothing
                    wk年度 = dr("tb1_NENDO")
                    ' Holds the detail values as strings in 62 slots (indices 0 to 61). Every slot
                    ' is seeded with "0", so a NULL detail column, including every column of an
                    ' unmatched left join, counts as zero in the totals below.
                    Dim vv(61) As String
                    For ci As Integer = 0 To 61
                        vv(ci) = "0"
                    Next

                    ' Inside the loop a row has already been read, so this test always passes and
                    ' the copies below run for every row.
                    If dr.HasRows Then
                        If Not IsDBNull(dr("tb2_J0151")) Then
                            ' Slot 0 is filled from tb2 only and is not added to any tb3 value.
                            vv(0) = dr("tb2_J0151")
                        End If
                        If Not IsDBNull(dr("tb2_J1501")) Then
                            ' Slots 1 to 30 take the tb2 columns in SELECT order. Slot n is later
                            ' added to slot n+30, so inserting a column here shifts every later
                            ' pairing.
                            vv(1) = dr("tb2_J1501")
                        End If
                        If Not IsDBNull(dr("tb2_J1502")) Then
                            vv(2) = dr("tb2_J1502")
                        End If
                        If Not IsDBNull(dr("tb2_J1503")) Then
                            vv(3) = dr("tb2_J1503")
                        End If
                        If Not IsDBNull(dr("tb2_J1504")) Then
                            vv(4) = dr("tb2_J1504")
                        End If
                        If Not IsDBNull(dr("tb2_J1505")) Then
                            vv(5) = dr("tb2_J1505")
                        End If
                        If Not IsDBNull(dr("tb2_J1506")) Then
                            vv(6) = dr("tb2_J1506")
                        End If
                        If Not IsDBNull(dr("tb2_J1508")) Then
                            vv(7) = dr("tb2_J1508")
                        End If
                        If Not IsDBNull(dr("tb2_J1509")) Then
                            vv(8) = dr("tb2_J1509")
                        End If
                        If Not IsDBNull(dr("tb2_J2501")) Then
                            vv(9) = dr("tb2_J2501")
                        End If
                        If Not IsDBNull(dr("tb2_J2502")) Then
                            vv(10) = dr("tb2_J2502")
                        End If
                        If Not IsDBNull(dr("tb2_J2503")) Then
                            vv(11) = dr("tb2_J2503")
                        End If
                        If Not IsDBNull(dr("tb2_J2504")) Then
                            vv(12) = dr("tb2_J2504")
                        End If
                        If Not IsDBNull(dr("tb2_J2505")) Then
                            vv(13) = dr("tb2_J2505")
                        End If
                        If Not IsDBNull(dr("tb2_J2506")) Then
                            vv(14) = dr("tb2_J2506")
                        End If
                        If Not IsDBNull(dr("tb2_J2508")) Then
                            vv(15) = dr("tb2_J2508")
                        End If
                        If Not IsDBNull(dr("tb2_J2509")) Then
                            vv(16) = dr("tb2_J2509")
                        End If
                        If Not IsDBNull(dr("tb2_J3501")) Then
                            vv(17) = dr("tb2_J3501")
                        End If
                        If Not IsDBNull(dr("tb2_J3502")) Then
                            vv(18) = dr("tb2_J3502")
                        End If
                        If Not IsDBNull(dr("tb2_J3503")) Then
                            vv(19) = dr("tb2_J3503")
                        End If
                        If Not IsDBNull(dr("tb2_J3504")) Then
                            vv(20) = dr("tb2_J3504")
                        End If
                        If Not IsDBNull(dr("tb2_J3505")) Then
                            vv(21) = dr("tb2_J3505")
                        End If
                        If Not IsDBNull(dr("tb2_J3508")) Then
                            vv(22) = dr("tb2_J3508")
                        End If
                        If Not IsDBNull(dr("tb2_J3509")) Then
                            vv(23) = dr("tb2_J3509")
                        End If
                        If Not IsDBNull(dr("tb2_J4501")) Then
                            vv(24) = dr("tb2_J4501")
                        End If
                        If Not IsDBNull(dr("tb2_J4502")) Then
                            vv(25) = dr("tb2_J4502")
                        End If
                        If Not IsDBNull(dr("tb2_J4503")) Then
                            vv(26) = dr("tb2_J4503")
                        End If
                        If Not IsDBNull(dr("tb2_J4504")) Then
                            vv(27) = dr("tb2_J4504")
                        End If
                        If Not IsDBNull(dr("tb2_J4505")) Then
                            vv(28) = dr("tb2_J4505")
                        End If
                        If Not IsDBNull(dr("tb2_J4508")) Then
                            vv(29) = dr("tb2_J4508")
                        End If
                        If Not IsDBNull(dr("tb2_J4509")) Then
                            vv(30) = dr("tb2_J4509")
                        End If

                        ' Slots 31 to 60 take the tb3 columns in the same order, so vv(31) pairs
                        ' with vv(1) and vv(60) with vv(30). Any new detail column has to be added
                        ' in both halves at matching offsets.
                        If Not IsDBNull(dr("tb3_J1501")) Then
                            vv(31) = dr("tb3_J1501")
                        End If
                        If Not IsDBNull(dr("tb3_J1502")) Then
                            vv(32) = dr("tb3_J1502")
                        End If
                        If Not IsDBNull(dr("tb3_J1503")) Then
                            vv(33) = dr("tb3_J1503")
                        End If
                        If Not IsDBNull(dr("tb3_J1504")) Then
                            vv(34) = dr("tb3_J1504")
                        End If
                        If Not IsDBNull(dr("tb3_J1505")) Then
                            vv(35) = dr("tb3_J1505")
                        End If
                        If Not IsDBNull(dr("tb3_J1506")) Then
                            vv(36) = dr("tb3_J1506")
                        End If
                        If Not IsDBNull(dr("tb3_J1508")) Then
                            vv(37) = dr("tb3_J1508")
                        End If
                        If Not IsDBNull(dr("tb3_J1509")) Then
                            vv(38) = dr("tb3_J1509")
                        End If
                        If Not IsDBNull(dr("tb3_J2501")) Then
                            vv(39) = dr("tb3_J2501")
                        End If
                        If Not IsDBNull(dr("tb3_J2502")) Then
                            vv(40) = dr("tb3_J2502")
                        End If
                        If Not IsDBNull(dr("tb3_J2503")) Then
                            vv(41) = dr("tb3_J2503")
                        End If
                        If Not IsDBNull(dr("tb3_J2504")) Then
                            vv(42) = dr("tb3_J2504")
                        End If
                        If Not IsDBNull(dr("tb3_J2505")) Then
                            vv(43) = dr("tb3_J2505")
                        End If
                        If Not IsDBNull(dr("tb3_J2506")) Then
                            vv(44) = dr("tb3_J2506")
                        End If
                        If Not IsDBNull(dr("tb3_J2508")) Then
                            vv(45) = dr("tb3_J2508")
                        End If
                        If Not IsDBNull(dr("tb3_J2509")) Then
                            vv(46) = dr("tb3_J2509")
                        End If
                        If Not IsDBNull(dr("tb3_J3501")) Then
                            vv(47) = dr("tb3_J3501")
                        End If
                        If Not IsDBNull(dr("tb3_J3502")) Then
                            vv(48) = dr("tb3_J3502")
                        End If
                        If Not IsDBNull(dr("tb3_J3503")) Then
                            vv(49) = dr("tb3_J3503")
                        End If
                        If Not IsDBNull(dr("tb3_J3504")) Then
                            vv(50) = dr("tb3_J3504")
                        End If
                        If Not IsDBNull(dr("tb3_J3505")) Then
                            vv(51) = dr("tb3_J3505")
                        End If
                        If Not IsDBNull(dr("tb3_J3508")) Then
                            vv(52) = dr("tb3_J3508")
                        End If
                        If Not IsDBNull(dr("tb3_J3509")) Then
                            vv(53) = dr("tb3_J3509")
                        End If
                        If Not IsDBNull(dr("tb3_J4501")) Then
                            vv(54) = dr("tb3_J4501")
                        End If
                        If Not IsDBNull(dr("tb3_J4502")) Then
                            vv(55) = dr("tb3_J4502")
                        End If
                        If Not IsDBNull(dr("tb3_J4503")) Then
                            vv(56) = dr("tb3_J4503")
                        End If
                        If Not IsDBNull(dr("tb3_J4504")) Then
                            vv(57) = dr("tb3_J4504")
                        End If
                        If Not IsDBNull(dr("tb3_J4505")) Then
                            vv(58) = dr("tb3_J4505")
                        End If
                        If Not IsDBNull(dr("tb3_J4508")) Then
                            vv(59) = dr("tb3_J4508")
                        End If
                        If Not IsDBNull(dr("tb3_J4509")) Then
                            vv(60) = dr("tb3_J4509")
                        End If

                    End If

                    ' Val reads a string as a Double, using the period as the decimal mark and
                    ' stopping at the first character it cannot read. The result is then widened
                    ' to Decimal for the comparisons below.
                    Dim val0 As Decimal = Val(vv(0))
                    ' val1 to val30 combine the same detail column from both classifications. For
                    ' example, tb2.J1501 = 120 with no tb3 row gives vv(1) = "120" and vv(31) =
                    ' "0", so val1 = 120, which check 2 then compares with tb1.J0021.
                    Dim val1 As Decimal = Val(vv(1)) + Val(vv(31))
                    Dim val2 As Decimal = Val(vv(2)) + Val(vv(32))
                    Dim val3 As Decimal = Val(vv(3)) + Val(vv(33))
                    Dim val4 As Decimal = Val(vv(4)) + Val(vv(34))
                    Dim val5 As Decimal = Val(vv(5)) + Val(vv(35))
                    Dim val6 As Decimal = Val(vv(6)) + Val(vv(36))
                    Dim val7 As Decimal = Val(vv(7)) + Val(vv(37))
                    Dim val8 As Decimal = Val(vv(8)) + Val(vv(38))
                    Dim val9 As Decimal = Val(vv(9)) + Val(vv(39))
                    Dim val10 As Decimal = Val(vv(10)) + Val(vv(40))
                    Dim val11 As Decimal = Val(vv(11)) + Val(vv(41))
                    Dim val12 As Decimal = Val(vv(12)) + Val(vv(42))
                    Dim val13 As Decimal = Val(vv(13)) + Val(vv(43))
                    Dim val14 As Decimal = Val(vv(14)) + Val(vv(44))
                    Dim val15 As Decimal = Val(vv(15)) + Val(vv(45))
                    Dim val16 As Decimal = Val(vv(16)) + Val(vv(46))
                    Dim val17 As Decimal = Val(vv(17)) + Val(vv(47))
                    Dim val18 As Decimal = Val(vv(18)) + Val(vv(48))
                    Dim val19 As Decimal = Val(vv(19)) + Val(vv(49))
                    Dim val20 As Decimal = Val(vv(20)) + Val(vv(50))
                    Dim val21 As Decimal = Val(vv(21)) + Val(vv(51))
                    Dim val22 As Decimal = Val(vv(22)) + Val(vv(52))
                    Dim val23 As Decimal = Val(vv(23)) + Val(vv(53))
                    Dim val24 As Decimal = Val(vv(24)) + Val(vv(54))
                    Dim val25 As Decimal = Val(vv(25)) + Val(vv(55))
                    Dim val26 As Decimal = Val(vv(26)) + Val(vv(56))
                    Dim val27 As Decimal = Val(vv(27)) + Val(vv(57))
                    Dim val28 As Decimal = Val(vv(28)) + Val(vv(58))
                    Dim val29 As Decimal = Val(vv(29)) + Val(vv(59))
                    Dim val30 As Decimal = Val(vv(30)) + Val(vv(60))

                    ' OUTCNT is shared class state that this method never resets, so successive
                    ' calls keep appending. It is incremented before the resize; if it is 0 on
                    ' entry, the first row goes to column 1.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so the first dimension
                    ' stays fixed at 401 cells (0 to 400) per result. Cells 0 to 5 are the header,
                    ' check n uses kk+n for its code, kk+n+80 for its value, kk+n+160 for its
                    ' comparison and kk+n+240 for its mark. The highest index used here, 5+58+240
                    ' = 303, stays inside the bound.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    '年度
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")
                    '月
                    If Not IsDBNull(dr("tb1_TUKI")) Then
                        ' The month may be NULL in the report table, and an empty string is stored
                        ' in that case. Year, prefecture and insurer are copied without such a
                        ' test.
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    '都道府県
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")


                    '保険者番号
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")

                    ' The prefix for every check code in this row is two digits appended to it,
                    ' for example "EJ72B" + "03". It stays at "EJ72A" when the classification is
                    ' not one of the cases below.
                    Dim wk資料 As String = "EJ72A"
                    ' Classifications "7211" to "7219" and "721A" each choose a prefix, a number
                    ' in cell 4 (156 rising by 3 to 183) and a form label in cell 5.
                    Select Case g区分
                        Case "7211"
                            wk資料 = "EJ72A"
                            HJERRW(4, OUTCNT) = 156
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－１）"
                        Case "7212"
                            wk資料 = "EJ72B"
                            HJERRW(4, OUTCNT) = 159
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－２）"
                        Case "7213"
                            wk資料 = "EJ72G"
                            HJERRW(4, OUTCNT) = 162
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－３）"
                        Case "7214"
                            wk資料 = "EJ72I"
                            HJERRW(4, OUTCNT) = 165
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－４）"
                        Case "7215"
                            wk資料 = "EJ72K"
                            HJERRW(4, OUTCNT) = 168
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－５）"
                        Case "7216"
                            wk資料 = "EJ72M"
                            HJERRW(4, OUTCNT) = 171
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－６）"
                        Case "7217"
                            wk資料 = "EJ72O"
                            HJERRW(4, OUTCNT) = 174
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－７）"
                        Case "7218"
                            wk資料 = "EJ72Q"
                            HJERRW(4, OUTCNT) = 177
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－８）"
                        Case "7219"
                            wk資料 = "EJ72S"
                            HJERRW(4, OUTCNT) = 180
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－９）"
                        Case "721A"
                            wk資料 = "EJ72U"
                            HJERRW(4, OUTCNT) = 183
                            HJERRW(5, OUTCNT) = "様式第７－２（その１－１０）"
                        ' An unknown classification leaves cells 4 and 5 empty, but all checks are
                        ' still written, using the default prefix.
                        Case Else
                            HJERRW(4, OUTCNT) = ""
                            HJERRW(5, OUTCNT) = ""
                    End Select

                    ' Offset of the check block. With kk = 5, check 25 uses cells 30 (code), 110
                    ' (value), 190 (comparison) and 270 (mark).
                    Dim kk As Integer = 5

                    'チェック項目 比較元
                    '201
                    'チェック番号 1
                    'チェック項目
                    HJERRW(kk + 1, OUTCNT) = wk資料 + "01"
                    'チェック項目数値
                    HJERRW(kk + 1 + 80, OUTCNT) =
                    Val(dr("tb1_J0001") + 0).ToString("#,0.00000000")
                    'チェック項目 比較先
                    HJERRW(kk + 1 + 80 * 2, OUTCNT) =
                         Val(val0).ToString("#,0.00000000")

                    'チェック項目 判定
                    If dr("tb1_J0001") + 0 = val0 Then
                        ' Check 1 compares tb1.J0001 with tb2.J0151 alone and shows both with
                        ' eight decimals (0.5 becomes "0.50000000"). The shown text goes through
                        ' Val as a Double, while the mark compares the raw value plus 0 with the
                        ' Decimal val0. Equality gives ○, anything else ×.
                        HJERRW(kk + 1 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 1 + 80 * 3, OUTCNT) = "×"
                    End If

                    'チェック番号 2
                    'チェック項目
                    HJERRW(kk + 2, OUTCNT) = wk資料 + "02"
                    'チェック項目数値
                    HJERRW(kk + 2 + 80, OUTCNT) =
                    Val(dr("tb1_J0021") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 2 + 80 * 2, OUTCNT) =
                         Val(val1).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0021") + 0 = val1 Then
                        ' Checks 2 to 4, 6 to 13 and 15 to 19 compare a report column with a
                        ' tb2+tb3 total. "#,0" rounds to a whole number with group separators, for
                        ' example 1234567.6 becomes "1,234,568". The mark, however, compares
                        ' unrounded values, so two cells that print alike can still get ×.
                        HJERRW(kk + 2 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 2 + 80 * 3, OUTCNT) = "×"
                    End If


                    'チェック番号 3
                    'チェック項目
                    HJERRW(kk + 3, OUTCNT) = wk資料 + "03"
                    'チェック項目数値
                    HJERRW(kk + 3 + 80, OUTCNT) =
                    Val(dr("tb1_J0022") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 3 + 80 * 2, OUTCNT) =
                         Val(val2).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0022") + 0 = val2 Then
                        HJERRW(kk + 3 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 3 + 80 * 3, OUTCNT) = "×"
                    End If

                    'チェック番号 4
                    'チェック項目
                    HJERRW(kk + 4, OUTCNT) = wk資料 + "04"
                    'チェック項目数値
                    HJERRW(kk + 4 + 80, OUTCNT) =
                    Val(dr("tb1_J0023") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 4 + 80 * 2, OUTCNT) =
                         Val(val3).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0023") + 0 = val3 Then
                        ' Check 4 covers J0023 against the J1503 totals. The same column is
                        ' checked again for its sign in check 21.
                        HJERRW(kk + 4 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 4 + 80 * 3, OUTCNT) = "×"
                    End If

                    'チェック番号 5
                    'チェック項目
                    HJERRW(kk + 5, OUTCNT) = ""
                    'チェック項目数値
                    HJERRW(kk + 5 + 80, OUTCNT) = ""
                    'チェック項目 比較先
                    HJERRW(kk + 5 + 80 * 2, OUTCNT) = ""
                    'チェック項目 判定
                    HJERRW(kk + 5 + 80 * 3, OUTCNT) = ""

                    '6
                    'チェック項目
                    HJERRW(kk + 6, OUTCNT) = wk資料 + "06"
                    'チェック項目数値
                    HJERRW(kk + 6 + 80, OUTCNT) =
                    Val(dr("tb1_J0025") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 6 + 80 * 2, OUTCNT) =
                         Val(val4).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0025") + 0 = val4 Then
                        ' The block for check 5 just above writes four empty strings, and the code
                        ' sequence skips "05", so that slot is blank for every classification.
                        ' From check 6 to check 13, check n uses val(n-2), here J0025 against the
                        ' J1504 totals.
                        HJERRW(kk + 6 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 6 + 80 * 3, OUTCNT) = "×"
                    End If

                    '7
                    'チェック項目
                    HJERRW(kk + 7, OUTCNT) = wk資料 + "07"
                    'チェック項目数値
                    HJERRW(kk + 7 + 80, OUTCNT) =
                    Val(dr("tb1_J0026") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 7 + 80 * 2, OUTCNT) =
                         Val(val5).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0026") + 0 = val5 Then
                        HJERRW(kk + 7 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 7 + 80 * 3, OUTCNT) = "×"
                    End If

                    '8
                    'チェック項目
                    HJERRW(kk + 8, OUTCNT) = wk資料 + "08"
                    'チェック項目数値
                    HJERRW(kk + 8 + 80, OUTCNT) =
                    Val(dr("tb1_J0027") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 8 + 80 * 2, OUTCNT) =
                         Val(val6).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0027") + 0 = val6 Then
                        HJERRW(kk + 8 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 8 + 80 * 3, OUTCNT) = "×"
                    End If

                    '9
                    'チェック項目
                    HJERRW(kk + 9, OUTCNT) = wk資料 + "09"
                    'チェック項目数値
                    HJERRW(kk + 9 + 80, OUTCNT) =
                    Val(dr("tb1_J0028") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 9 + 80 * 2, OUTCNT) =
                         Val(val7).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0028") + 0 = val7 Then
                        HJERRW(kk + 9 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 9 + 80 * 3, OUTCNT) = "×"
                    End If

                    '10
                    'チェック項目
                    HJERRW(kk + 10, OUTCNT) = wk資料 + "10"
                    'チェック項目数値
                    HJERRW(kk + 10 + 80, OUTCNT) =
                    Val(dr("tb1_J0029") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 10 + 80 * 2, OUTCNT) =
                         Val(val8).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0029") + 0 = val8 Then
                        HJERRW(kk + 10 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 10 + 80 * 3, OUTCNT) = "×"
                    End If

                    '11
                    'チェック項目
                    HJERRW(kk + 11, OUTCNT) = wk資料 + "11"
                    'チェック項目数値
                    HJERRW(kk + 11 + 80, OUTCNT) =
                    Val(dr("tb1_J0041") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 11 + 80 * 2, OUTCNT) =
                         Val(val9).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0041") + 0 = val9 Then
                        ' Checks 11 to 13 switch to the J004x report columns and the J25xx totals,
                        ' starting with J0041 against val9 (J2501 from tb2 plus tb3).
                        HJERRW(kk + 11 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 11 + 80 * 3, OUTCNT) = "×"
                    End If

                    '12
                    'チェック項目
                    HJERRW(kk + 12, OUTCNT) = wk資料 + "12"
                    'チェック項目数値
                    HJERRW(kk + 12 + 80, OUTCNT) =
                    Val(dr("tb1_J0042") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 12 + 80 * 2, OUTCNT) =
                         Val(val10).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0042") + 0 = val10 Then
                        HJERRW(kk + 12 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 12 + 80 * 3, OUTCNT) = "×"
                    End If

                    '13
                    'チェック項目
                    HJERRW(kk + 13, OUTCNT) = wk資料 + "13"
                    'チェック項目数値
                    HJERRW(kk + 13 + 80, OUTCNT) =
                    Val(dr("tb1_J0043") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 13 + 80 * 2, OUTCNT) =
                         Val(val11).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0043") + 0 = val11 Then
                        HJERRW(kk + 13 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 13 + 80 * 3, OUTCNT) = "×"
                    End If

                    '14
                    'チェック項目
                    HJERRW(kk + 14, OUTCNT) = ""
                    'チェック項目数値
                    HJERRW(kk + 14 + 80, OUTCNT) = ""
                    'チェック項目 比較先
                    HJERRW(kk + 14 + 80 * 2, OUTCNT) = ""
                    'チェック項目 判定
                    HJERRW(kk + 14 + 80 * 3, OUTCNT) = ""

                    '15
                    'チェック項目
                    HJERRW(kk + 15, OUTCNT) = wk資料 + "15"
                    'チェック項目数値
                    HJERRW(kk + 15 + 80, OUTCNT) =
                    Val(dr("tb1_J0045") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 15 + 80 * 2, OUTCNT) =
                         Val(val12).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0045") + 0 = val12 Then
                        ' Slot 14 above is also left blank, with no "14" code. From check 15 to
                        ' check 19, check n uses val(n-3), here J0045 against the J2504 totals.
                        HJERRW(kk + 15 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 15 + 80 * 3, OUTCNT) = "×"
                    End If

                    '16
                    'チェック項目
                    HJERRW(kk + 16, OUTCNT) = wk資料 + "16"
                    'チェック項目数値
                    HJERRW(kk + 16 + 80, OUTCNT) =
                    Val(dr("tb1_J0046") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 16 + 80 * 2, OUTCNT) =
                         Val(val13).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0046") + 0 = val13 Then
                        HJERRW(kk + 16 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 16 + 80 * 3, OUTCNT) = "×"
                    End If

                    '17
                    'チェック項目
                    HJERRW(kk + 17, OUTCNT) = wk資料 + "17"
                    'チェック項目数値
                    HJERRW(kk + 17 + 80, OUTCNT) =
                    Val(dr("tb1_J0047") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 17 + 80 * 2, OUTCNT) =
                         Val(val14).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0047") + 0 = val14 Then
                        HJERRW(kk + 17 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 17 + 80 * 3, OUTCNT) = "×"
                    End If

                    '18
                    'チェック項目
                    HJERRW(kk + 18, OUTCNT) = wk資料 + "18"
                    'チェック項目数値
                    HJERRW(kk + 18 + 80, OUTCNT) =
                    Val(dr("tb1_J0048") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 18 + 80 * 2, OUTCNT) =
                         Val(val15).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0048") + 0 = val15 Then
                        HJERRW(kk + 18 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 18 + 80 * 3, OUTCNT) = "×"
                    End If

                    '19
                    'チェック項目
                    HJERRW(kk + 19, OUTCNT) = wk資料 + "19"
                    'チェック項目数値
                    HJERRW(kk + 19 + 80, OUTCNT) =
                    Val(dr("tb1_J0049") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 19 + 80 * 2, OUTCNT) =
                         Val(val16).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0049") + 0 = val16 Then
                        HJERRW(kk + 19 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 19 + 80 * 3, OUTCNT) = "×"
                    End If

                    '20 
                    'チェック項目
                    HJERRW(kk + 20, OUTCNT) = wk資料 + "20"
                    'チェック項目数値
                    HJERRW(kk + 20 + 80, OUTCNT) =
                    Val(dr("tb1_J0013") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 20 + 80 * 2, OUTCNT) =
                         Val(0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0013") + 0 >= 0 Then
                        ' Checks 20 to 24 test only that a value is not negative. The comparison
                        ' cell always shows "0", and a negative value is marked △ instead of ×,
                        ' for example -3 gives △ while 0 gives ○.
                        HJERRW(kk + 20 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 20 + 80 * 3, OUTCNT) = "△"
                    End If

                    '21
                    'チェック項目
                    HJERRW(kk + 21, OUTCNT) = wk資料 + "21"
                    'チェック項目数値
                    HJERRW(kk + 21 + 80, OUTCNT) =
                    Val(dr("tb1_J0023") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 21 + 80 * 2, OUTCNT) =
                         Val(0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0023") + 0 >= 0 Then
                        ' Check 21 reads J0023 again, this time only for its sign, after check 4
                        ' compared it with the J1503 totals.
                        HJERRW(kk + 21 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 21 + 80 * 3, OUTCNT) = "△"
                    End If

                    '22
                    'チェック項目
                    HJERRW(kk + 22, OUTCNT) = wk資料 + "22"
                    'チェック項目数値
                    HJERRW(kk + 22 + 80, OUTCNT) =
                    Val(dr("tb1_J0033") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 22 + 80 * 2, OUTCNT) =
                         Val(0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0033") + 0 >= 0 Then
                        HJERRW(kk + 22 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 22 + 80 * 3, OUTCNT) = "△"
                    End If

                    '23
                    'チェック項目
                    HJERRW(kk + 23, OUTCNT) = wk資料 + "23"
                    'チェック項目数値
                    HJERRW(kk + 23 + 80, OUTCNT) =
                    Val(dr("tb1_J0043") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 23 + 80 * 2, OUTCNT) =
                         Val(0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0043") + 0 >= 0 Then
                        ' Check 23 likewise re-reads J0043, already compared with the J2503 totals
                        ' in check 13.
                        HJERRW(kk + 23 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 23 + 80 * 3, OUTCNT) = "△"
                    End If

                    '24
                    'チェック項目
                    HJERRW(kk + 24, OUTCNT) = wk資料 + "24"
                    'チェック項目数値
                    HJERRW(kk + 24 + 80, OUTCNT) =
                    Val(dr("tb1_J0053") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 24 + 80 * 2, OUTCNT) =
                         Val(0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0053") + 0 >= 0 Then
                        HJERRW(kk + 24 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 24 + 80 * 3, OUTCNT) = "△"
                    End If

                    '25
                    'チェック項目
                    HJERRW(kk + 25, OUTCNT) = wk資料 + "25"
                    'チェック項目数値
                    HJERRW(kk + 25 + 80, OUTCNT) =
                    Val(dr("tb1_J0011") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 25 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0017") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0011") + 0 >= dr("tb1_J0017") + 0 Then
                        ' Checks 25 to 29 require the first column to be at least the second, with
                        ' equality counted as passing. For example, J0011 = 10 and J0017 = 10 give
                        ' ○, while J0011 = 9 gives △.
                        HJERRW(kk + 25 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 25 + 80 * 3, OUTCNT) = "△"
                    End If

                    '26
                    'チェック項目
                    HJERRW(kk + 26, OUTCNT) = wk資料 + "26"
                    'チェック項目数値
                    HJERRW(kk + 26 + 80, OUTCNT) =
                    Val(dr("tb1_J0021") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 26 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0027") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0021") + 0 >= dr("tb1_J0027") + 0 Then
                        ' Check 26 pairs J0021 and J0027, the same columns that checks 2 and 8
                        ' compare with the J1501 and J1506 totals.
                        HJERRW(kk + 26 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 26 + 80 * 3, OUTCNT) = "△"
                    End If

                    '27
                    'チェック項目
                    HJERRW(kk + 27, OUTCNT) = wk資料 + "27"
                    'チェック項目数値
                    HJERRW(kk + 27 + 80, OUTCNT) =
                    Val(dr("tb1_J0031") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 27 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0037") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0031") + 0 >= dr("tb1_J0037") + 0 Then
                        HJERRW(kk + 27 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 27 + 80 * 3, OUTCNT) = "△"
                    End If

                    '28
                    'チェック項目
                    HJERRW(kk + 28, OUTCNT) = wk資料 + "28"
                    'チェック項目数値
                    HJERRW(kk + 28 + 80, OUTCNT) =
                    Val(dr("tb1_J0041") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 28 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0047") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0041") + 0 >= dr("tb1_J0047") + 0 Then
                        HJERRW(kk + 28 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 28 + 80 * 3, OUTCNT) = "△"
                    End If

                    '29
                    'チェック項目
                    HJERRW(kk + 29, OUTCNT) = wk資料 + "29"
                    'チェック項目数値
                    HJERRW(kk + 29 + 80, OUTCNT) =
                    Val(dr("tb1_J0051") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 29 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0057") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0051") + 0 >= dr("tb1_J0057") + 0 Then
                        HJERRW(kk + 29 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 29 + 80 * 3, OUTCNT) = "△"
                    End If

                    '30
                    'チェック項目
                    HJERRW(kk + 30, OUTCNT) = wk資料 + "30"
                    'チェック項目数値
                    HJERRW(kk + 30 + 80, OUTCNT) =
                    Val(dr("tb1_J0081") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 30 + 80 * 2, OUTCNT) =
                         Val(val17).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0081") + 0 = val17 Then
                        ' Checks 30 to 43 return to equality with the tb2+tb3 totals of the J35xx
                        ' and J45xx groups, with check n using val(n-13). A mismatch is marked ×,
                        ' and the same rounding-versus-exact note as check 2 applies.
                        HJERRW(kk + 30 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 30 + 80 * 3, OUTCNT) = "×"
                    End If

                    '31
                    'チェック項目
                    HJERRW(kk + 31, OUTCNT) = wk資料 + "31"
                    'チェック項目数値
                    HJERRW(kk + 31 + 80, OUTCNT) =
                    Val(dr("tb1_J0082") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 31 + 80 * 2, OUTCNT) =
                         Val(val18).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0082") + 0 = val18 Then
                        HJERRW(kk + 31 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 31 + 80 * 3, OUTCNT) = "×"
                    End If

                    '32
                    'チェック項目
                    HJERRW(kk + 32, OUTCNT) = wk資料 + "32"
                    'チェック項目数値
                    HJERRW(kk + 32 + 80, OUTCNT) =
                    Val(dr("tb1_J0083") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 32 + 80 * 2, OUTCNT) =
                         Val(val19).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0083") + 0 = val19 Then
                        HJERRW(kk + 32 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 32 + 80 * 3, OUTCNT) = "×"
                    End If

                    '33
                    'チェック項目
                    HJERRW(kk + 33, OUTCNT) = wk資料 + "33"
                    'チェック項目数値
                    HJERRW(kk + 33 + 80, OUTCNT) =
                    Val(dr("tb1_J0085") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 33 + 80 * 2, OUTCNT) =
                         Val(val20).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0085") + 0 = val20 Then
                        HJERRW(kk + 33 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 33 + 80 * 3, OUTCNT) = "×"
                    End If

                    '34
                    'チェック項目
                    HJERRW(kk + 34, OUTCNT) = wk資料 + "34"
                    'チェック項目数値
                    HJERRW(kk + 34 + 80, OUTCNT) =
                    Val(dr("tb1_J0086") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 34 + 80 * 2, OUTCNT) =
                         Val(val21).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0086") + 0 = val21 Then
                        ' Check 34 compares J0086 with the J3505 totals. The next check jumps to
                        ' J0088 and J3508 because the J35xx group has no 06 column in this query.
                        HJERRW(kk + 34 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 34 + 80 * 3, OUTCNT) = "×"
                    End If

                    '35
                    'チェック項目
                    HJERRW(kk + 35, OUTCNT) = wk資料 + "35"
                    'チェック項目数値
                    HJERRW(kk + 35 + 80, OUTCNT) =
                    Val(dr("tb1_J0088") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 35 + 80 * 2, OUTCNT) =
                         Val(val22).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0088") + 0 = val22 Then
                        HJERRW(kk + 35 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 35 + 80 * 3, OUTCNT) = "×"
                    End If

                    '36
                    'チェック項目
                    HJERRW(kk + 36, OUTCNT) = wk資料 + "36"
                    'チェック項目数値
                    HJERRW(kk + 36 + 80, OUTCNT) =
                    Val(dr("tb1_J0089") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 36 + 80 * 2, OUTCNT) =
                         Val(val23).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0089") + 0 = val23 Then
                        HJERRW(kk + 36 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 36 + 80 * 3, OUTCNT) = "×"
                    End If

                    '37
                    'チェック項目
                    HJERRW(kk + 37, OUTCNT) = wk資料 + "37"
                    'チェック項目数値
                    HJERRW(kk + 37 + 80, OUTCNT) =
                    Val(dr("tb1_J0101") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 37 + 80 * 2, OUTCNT) =
                         Val(val24).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0101") + 0 = val24 Then
                        ' Check 37 starts the J45xx group: J0101 against the J4501 totals,
                        ' continuing in step up to J0109 in check 43.
                        HJERRW(kk + 37 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 37 + 80 * 3, OUTCNT) = "×"
                    End If

                    '38
                    'チェック項目
                    HJERRW(kk + 38, OUTCNT) = wk資料 + "38"
                    'チェック項目数値
                    HJERRW(kk + 38 + 80, OUTCNT) =
                    Val(dr("tb1_J0102") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 38 + 80 * 2, OUTCNT) =
                         Val(val25).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0102") + 0 = val25 Then
                        HJERRW(kk + 38 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 38 + 80 * 3, OUTCNT) = "×"
                    End If

                    '39
                    'チェック項目
                    HJERRW(kk + 39, OUTCNT) = wk資料 + "39"
                    'チェック項目数値
                    HJERRW(kk + 39 + 80, OUTCNT) =
                    Val(dr("tb1_J0103") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 39 + 80 * 2, OUTCNT) =
                         Val(val26).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0103") + 0 = val26 Then
                        HJERRW(kk + 39 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 39 + 80 * 3, OUTCNT) = "×"
                    End If

                    '40
                    'チェック項目
                    HJERRW(kk + 40, OUTCNT) = wk資料 + "40"
                    'チェック項目数値
                    HJERRW(kk + 40 + 80, OUTCNT) =
                    Val(dr("tb1_J0105") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 40 + 80 * 2, OUTCNT) =
                         Val(val27).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0105") + 0 = val27 Then
                        HJERRW(kk + 40 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 40 + 80 * 3, OUTCNT) = "×"
                    End If

                    '41
                    'チェック項目
                    HJERRW(kk + 41, OUTCNT) = wk資料 + "41"
                    'チェック項目数値
                    HJERRW(kk + 41 + 80, OUTCNT) =
                    Val(dr("tb1_J0106") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 41 + 80 * 2, OUTCNT) =
                         Val(val28).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0106") + 0 = val28 Then
                        HJERRW(kk + 41 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 41 + 80 * 3, OUTCNT) = "×"
                    End If

                    '42
                    'チェック項目
                    HJERRW(kk + 42, OUTCNT) = wk資料 + "42"
                    'チェック項目数値
                    HJERRW(kk + 42 + 80, OUTCNT) =
                    Val(dr("tb1_J0108") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 42 + 80 * 2, OUTCNT) =
                         Val(val29).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0108") + 0 = val29 Then
                        HJERRW(kk + 42 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 42 + 80 * 3, OUTCNT) = "×"
                    End If

                    '43
                    'チェック項目
                    HJERRW(kk + 43, OUTCNT) = wk資料 + "43"
                    'チェック項目数値
                    HJERRW(kk + 43 + 80, OUTCNT) =
                    Val(dr("tb1_J0109") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 43 + 80 * 2, OUTCNT) =
                         Val(val30).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0109") + 0 = val30 Then
                        HJERRW(kk + 43 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 43 + 80 * 3, OUTCNT) = "×"
                    End If

                    '44
                    'チェック項目
                    HJERRW(kk + 44, OUTCNT) =
                    If(dr("tb1_J0071") + 0 <> 0 _
                    And dr("tb1_J0072") + 0 <> 0,
                    wk資料 + "44", "")
                    'チェック項目数値
                    HJERRW(kk + 44 + 80, OUTCNT) =
                    Val(dr("tb1_J0071") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 44 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0072") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0071") + 0 > dr("tb1_J0072") + 0 Then
                        ' Checks 44 to 48 store their code only when both columns are non-zero,
                        ' and use And, so both sides are always evaluated. Value, comparison and
                        ' mark are written either way. The mark needs a strictly greater first
                        ' value, so equal values get △. For example, J0071 = 0 and J0072 = 5 give
                        ' an empty code with "0", "5" and △.
                        HJERRW(kk + 44 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 44 + 80 * 3, OUTCNT) = "△"
                    End If

                    '45
                    'チェック項目
                    HJERRW(kk + 45, OUTCNT) =
                    If(dr("tb1_J0081") + 0 <> 0 _
                    And dr("tb1_J0082") + 0 <> 0,
                    wk資料 + "45", "")
                    'チェック項目数値
                    HJERRW(kk + 45 + 80, OUTCNT) =
                    Val(dr("tb1_J0081") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 45 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0082") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0081") + 0 > dr("tb1_J0082") + 0 Then
                        ' Check 45 reuses J0081 and J0082, which checks 30 and 31 have already
                        ' compared with the J3501 and J3502 totals.
                        HJERRW(kk + 45 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 45 + 80 * 3, OUTCNT) = "△"
                    End If

                    '46
                    'チェック項目
                    HJERRW(kk + 46, OUTCNT) =
                    If(dr("tb1_J0091") + 0 <> 0 _
                    And dr("tb1_J0092") + 0 <> 0,
                    wk資料 + "46", "")
                    'チェック項目数値
                    HJERRW(kk + 46 + 80, OUTCNT) =
                    Val(dr("tb1_J0091") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 46 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0092") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0091") + 0 > dr("tb1_J0092") + 0 Then
                        ' Check 46 is the only place J0091 and J0092 are read.
                        HJERRW(kk + 46 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 46 + 80 * 3, OUTCNT) = "△"
                    End If

                    '47
                    'チェック項目
                    HJERRW(kk + 47, OUTCNT) =
                    If(dr("tb1_J0101") + 0 <> 0 _
                    And dr("tb1_J0102") + 0 <> 0,
                    wk資料 + "47", "")
                    'チェック項目数値
                    HJERRW(kk + 47 + 80, OUTCNT) =
                    Val(dr("tb1_J0101") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 47 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0102") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0101") + 0 > dr("tb1_J0102") + 0 Then
                        ' Check 47 reuses J0101 and J0102 from checks 37 and 38.
                        HJERRW(kk + 47 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 47 + 80 * 3, OUTCNT) = "△"
                    End If

                    '48
                    'チェック項目
                    HJERRW(kk + 48, OUTCNT) =
                    If(dr("tb1_J0111") + 0 <> 0 _
                    And dr("tb1_J0112") + 0 <> 0,
                    wk資料 + "48", "")
                    'チェック項目数値
                    HJERRW(kk + 48 + 80, OUTCNT) =
                    Val(dr("tb1_J0111") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 48 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0112") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0111") + 0 > dr("tb1_J0112") + 0 Then
                        HJERRW(kk + 48 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 48 + 80 * 3, OUTCNT) = "△"
                    End If

                    '49
                    'チェック項目
                    HJERRW(kk + 49, OUTCNT) = wk資料 + "49"
                    'チェック項目数値
                    HJERRW(kk + 49 + 80, OUTCNT) =
                    Val(dr("tb1_J0191") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 49 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0061") + dr("tb1_J0121") _
                         + dr("tb1_J0151") + dr("tb1_J0181") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0191") + 0 = dr("tb1_J0061") _
                                                + dr("tb1_J0121") _
                                                + dr("tb1_J0151") _
                                                + dr("tb1_J0181") + 0 Then
                        ' Check 49 requires J0191 to equal the sum of four report columns, for
                        ' example 10 + 20 + 30 + 40 = 100. The addition is late-bound over the
                        ' reader's Object values, and + 0 makes the result numeric before Val
                        ' formats it. Any difference is marked ×.
                        HJERRW(kk + 49 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 49 + 80 * 3, OUTCNT) = "×"
                    End If

                    '50
                    'チェック項目
                    HJERRW(kk + 50, OUTCNT) = wk資料 + "50"
                    'チェック項目数値
                    HJERRW(kk + 50 + 80, OUTCNT) =
                    Val(dr("tb1_J0192") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 50 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0062") + dr("tb1_J0122") _
                         + dr("tb1_J0152") + dr("tb1_J0182") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0192") + 0 = dr("tb1_J0062") _
                                                + dr("tb1_J0122") _
                                                + dr("tb1_J0152") _
                                                + dr("tb1_J0182") + 0 Then
                        ' Check 50 applies the same four-column total rule to J0192 and the J0062,
                        ' J0122, J0152 and J0182 columns.
                        HJERRW(kk + 50 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 50 + 80 * 3, OUTCNT) = "×"
                    End If

                    '51
                    'チェック項目
                    HJERRW(kk + 51, OUTCNT) = wk資料 + "51"
                    'チェック項目数値
                    HJERRW(kk + 51 + 80, OUTCNT) =
                    Val(dr("tb1_J0133") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 51 + 80 * 2, OUTCNT) =
                         Val(0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0133") + 0 >= 0 Then
                        ' Checks 51 to 54 repeat the non-negative sign rule of checks 20 to 24 for
                        ' J0133, J0143, J0163 and J0173, marking negatives with △.
                        HJERRW(kk + 51 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 51 + 80 * 3, OUTCNT) = "△"
                    End If

                    '52
                    'チェック項目
                    HJERRW(kk + 52, OUTCNT) = wk資料 + "52"
                    'チェック項目数値
                    HJERRW(kk + 52 + 80, OUTCNT) =
                    Val(dr("tb1_J0143") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 52 + 80 * 2, OUTCNT) =
                         Val(0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0143") + 0 >= 0 Then
                        HJERRW(kk + 52 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 52 + 80 * 3, OUTCNT) = "△"
                    End If

                    '53
                    'チェック項目
                    HJERRW(kk + 53, OUTCNT) = wk資料 + "53"
                    'チェック項目数値
                    HJERRW(kk + 53 + 80, OUTCNT) =
                    Val(dr("tb1_J0163") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 53 + 80 * 2, OUTCNT) =
                         Val(0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0163") + 0 >= 0 Then
                        HJERRW(kk + 53 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 53 + 80 * 3, OUTCNT) = "△"
                    End If

                    '54
                    'チェック項目
                    HJERRW(kk + 54, OUTCNT) = wk資料 + "54"
                    'チェック項目数値
                    HJERRW(kk + 54 + 80, OUTCNT) =
                    Val(dr("tb1_J0173") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 54 + 80 * 2, OUTCNT) =
                         Val(0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0173") + 0 >= 0 Then
                        HJERRW(kk + 54 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 54 + 80 * 3, OUTCNT) = "△"
                    End If

                    '55
                    'チェック項目
                    HJERRW(kk + 55, OUTCNT) = wk資料 + "55"
                    'チェック項目数値
                    HJERRW(kk + 55 + 80, OUTCNT) =
                    Val(dr("tb1_J0131") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 55 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0137") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0131") + 0 >= dr("tb1_J0137") + 0 Then
                        ' Checks 55 to 58 repeat the greater-or-equal rule of checks 25 to 29 for
                        ' the J01x1/J01x7 pairs.
                        HJERRW(kk + 55 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 55 + 80 * 3, OUTCNT) = "△"
                    End If

                    '56
                    'チェック項目
                    HJERRW(kk + 56, OUTCNT) = wk資料 + "56"
                    'チェック項目数値
                    HJERRW(kk + 56 + 80, OUTCNT) =
                    Val(dr("tb1_J0141") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 56 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0147") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0141") + 0 >= dr("tb1_J0147") + 0 Then
                        HJERRW(kk + 56 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 56 + 80 * 3, OUTCNT) = "△"
                    End If

                    '57
                    'チェック項目
                    HJERRW(kk + 57, OUTCNT) = wk資料 + "57"
                    'チェック項目数値
                    HJERRW(kk + 57 + 80, OUTCNT) =
                    Val(dr("tb1_J0161") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 57 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0167") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0161") + 0 >= dr("tb1_J0167") + 0 Then
                        HJERRW(kk + 57 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 57 + 80 * 3, OUTCNT) = "△"
                    End If

                    '58
                    'チェック項目
                    HJERRW(kk + 58, OUTCNT) = wk資料 + "58"
                    'チェック項目数値
                    HJERRW(kk + 58 + 80, OUTCNT) =
                    Val(dr("tb1_J0171") + 0).ToString("#,0")
                    'チェック項目 比較先
                    HJERRW(kk + 58 + 80 * 2, OUTCNT) =
                         Val(dr("tb1_J0177") + 0).ToString("#,0")

                    'チェック項目 判定
                    If dr("tb1_J0171") + 0 >= dr("tb1_J0177") + 0 Then
                        ' Check 58 is the last one written, at cells 63, 143, 223 and 303. Cells
                        ' 64 to 85 and the matching positions in the other bands are not touched
                        ' by this method.
                        HJERRW(kk + 58 + 80 * 3, OUTCNT) = "○"
                    Else
                        HJERRW(kk + 58 + 80 * 3, OUTCNT) = "△"
                    End If

                Loop
            End If
            ' On the normal path the reader is disposed and the variable cleared, so the Finally
            ' block finds Nothing and does not dispose it a second time.
            dr.Dispose()
            dr = Nothing

        Catch ex As Exception
            ' Wraps any failure in a new exception whose message starts with the method name and
            ' classification, keeping the original as InnerException. A row that fails partway has
            ' already advanced OUTCNT and left its HJERRW column partly filled.
            Throw New Exception("J070211CHK(" _
                                & g区分 & ") " _
                                & ex.Message, ex)
        Finally
            ' Runs on both paths. After an exception, dr still holds the reader, and this is where
            ' it is disposed.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' Reached only when the query and every row completed. Failures never produce False,
        ' because they leave the method as the exception thrown above.
        J070211CHK = True

    End Function


End Class
