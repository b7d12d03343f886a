' Checks form 7-4 (part 1) against four related tables, either for the current insurer or for
' every selected insurer, and records each result as a new column of the HJERRW array. J07041CHK
' builds one query from the shared gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values and runs it
' through dbj.ExecuteSql2. For each row it copies the related-table values into a string buffer
' and turns them, along with some ratios, into numbers. It then writes a code, the reported value,
' the expected value and a mark for each item. HJERRW and OUTCNT are not declared here and keep
' their contents between calls, so each call adds columns after the ones already there. Any
' failure comes back to the caller as an exception that carries the method name.
Partial Public Class ClsCheck
#Region "集計"        '-- 05011 --
    '------------------------------------------------------------------------------------
    '   チェック存在有無
    '   <<様式第７－４（その１）>>
    '------------------------------------------------------------------------------------
    Public Function J07041CHK(ByVal g選択 As Integer) As Boolean

        ' Checks form 7-4 (part 1) for the current year and prefecture. Each insurer row found
        ' becomes one new column of HJERRW holding 80 check items. g選択 = 0 checks only the current
        ' insurer, 1 checks every insurer whose master SEL is 1, and any other value matches no
        ' rows.
        Dim rsj07041 As Odbc.OdbcDataReader = Nothing
        ' The query text is built by plain concatenation, and every column gets a table-prefixed
        ' alias. tb1 and tb2 both have a J0151 column, and the aliases tb1_J0151 and tb2_J0151
        ' keep the two apart when the reader looks columns up by name below.
        Dim SSQL As String = ""

        ' The loop reads tb1 columns straight from the reader by alias, but copies every tb2–tb5
        ' column into the Wkstr buffer first. If an alias is renamed here, each lookup of it must
        ' be renamed too. Otherwise the reader throws at run time and the Catch rethrows the
        ' error.
        SSQL = "SELECT "
        SSQL += " tb1.NENDO As tb1_NENDO"
        SSQL += ", tb1.TUKI As tb1_TUKI"
        SSQL += ", tb1.TCD As tb1_TCD"
        SSQL += ", tb1.HCD As tb1_HCD"
        SSQL += ", tb1.J0001 As tb1_J0001"
        SSQL += ", tb1.J0011 As tb1_J0011"
        SSQL += ", tb1.J0012 As tb1_J0012"
        SSQL += ", tb1.J0013 As tb1_J0013"
        SSQL += ", tb1.J0017 As tb1_J0017"
        SSQL += ", tb1.J0021 As tb1_J0021"
        SSQL += ", tb1.J0022 As tb1_J0022"
        SSQL += ", tb1.J0023 As tb1_J0023"
        SSQL += ", tb1.J0025 As tb1_J0025"
        SSQL += ", tb1.J0026 As tb1_J0026"
        SSQL += ", tb1.J0027 As tb1_J0027"
        SSQL += ", tb1.J0028 As tb1_J0028"
        SSQL += ", tb1.J0029 As tb1_J0029"
        SSQL += ", tb1.J0031 As tb1_J0031"
        SSQL += ", tb1.J0032 As tb1_J0032"
        SSQL += ", tb1.J0033 As tb1_J0033"
        SSQL += ", tb1.J0037 As tb1_J0037"
        SSQL += ", tb1.J0041 As tb1_J0041"
        SSQL += ", tb1.J0042 As tb1_J0042"
        SSQL += ", tb1.J0043 As tb1_J0043"
        SSQL += ", tb1.J0045 As tb1_J0045"
        SSQL += ", tb1.J0046 As tb1_J0046"
        SSQL += ", tb1.J0047 As tb1_J0047"
        SSQL += ", tb1.J0048 As tb1_J0048"
        SSQL += ", tb1.J0049 As tb1_J0049"
        SSQL += ", tb1.J0051 As tb1_J0051"
        SSQL += ", tb1.J0052 As tb1_J0052"
        SSQL += ", tb1.J0053 As tb1_J0053"
        SSQL += ", tb1.J0057 As tb1_J0057"
        SSQL += ", tb1.J0061 As tb1_J0061"
        SSQL += ", tb1.J0062 As tb1_J0062"
        SSQL += ", tb1.J0071 As tb1_J0071"
        SSQL += ", tb1.J0072 As tb1_J0072"
        SSQL += ", tb1.J0081 As tb1_J0081"
        SSQL += ", tb1.J0082 As tb1_J0082"
        SSQL += ", tb1.J0083 As tb1_J0083"
        SSQL += ", tb1.J0085 As tb1_J0085"
        SSQL += ", tb1.J0086 As tb1_J0086"
        SSQL += ", tb1.J0088 As tb1_J0088"
        SSQL += ", tb1.J0089 As tb1_J0089"
        SSQL += ", tb1.J0091 As tb1_J0091"
        SSQL += ", tb1.J0092 As tb1_J0092"
        SSQL += ", tb1.J0101 As tb1_J0101"
        SSQL += ", tb1.J0102 As tb1_J0102"
        SSQL += ", tb1.J0103 As tb1_J0103"
        SSQL += ", tb1.J0105 As tb1_J0105"
        SSQL += ", tb1.J0106 As tb1_J0106"
        SSQL += ", tb1.J0108 As tb1_J0108"
        SSQL += ", tb1.J0109 As tb1_J0109"
        SSQL += ", tb1.J0111 As tb1_J0111"
        SSQL += ", tb1.J0112 As tb1_J0112"
        SSQL += ", tb1.J0121 As tb1_J0121"
        SSQL += ", tb1.J0122 As tb1_J0122"
        SSQL += ", tb1.J0131 As tb1_J0131"
        SSQL += ", tb1.J0132 As tb1_J0132"
        SSQL += ", tb1.J0133 As tb1_J0133"
        SSQL += ", tb1.J0137 As tb1_J0137"
        SSQL += ", tb1.J0141 As tb1_J0141"
        SSQL += ", tb1.J0142 As tb1_J0142"
        SSQL += ", tb1.J0143 As tb1_J0143"
        SSQL += ", tb1.J0147 As tb1_J0147"
        SSQL += ", tb1.J0151 As tb1_J0151"
        SSQL += ", tb1.J0152 As tb1_J0152"
        SSQL += ", tb1.J0161 As tb1_J0161"
        SSQL += ", tb1.J0162 As tb1_J0162"
        SSQL += ", tb1.J0163 As tb1_J0163"
        SSQL += ", tb1.J0167 As tb1_J0167"
        SSQL += ", tb1.J0171 As tb1_J0171"
        SSQL += ", tb1.J0172 As tb1_J0172"
        SSQL += ", tb1.J0173 As tb1_J0173"
        SSQL += ", tb1.J0177 As tb1_J0177"
        SSQL += ", tb1.J0181 As tb1_J0181"
        SSQL += ", tb1.J0182 As tb1_J0182"
        SSQL += ", tb1.J0191 As tb1_J0191"
        SSQL += ", tb1.J0192 As tb1_J0192"
        ' This is tb2's J0151, not tb1's. It goes into Wkstr(0), becomes W047, and is the expected
        ' value for EJ74101, which compares it with tb1 J0001.
        SSQL += ", tb2.J0151 As tb2_J0151"          '---- 2014/11/05（共済組合）
        ' tb2 J1501–J1509 (there is no 07) fill Wkstr 1–8 in this order. They are the expected
        ' values for EJ74102–EJ74110; for example, J1501 is checked against tb1 J0021 and J1509
        ' against tb1 J0029.
        SSQL += ", tb2.J1501 As tb2_J1501"
        SSQL += ", tb2.J1502 As tb2_J1502"
        SSQL += ", tb2.J1503 As tb2_J1503"
        SSQL += ", tb2.J1504 As tb2_J1504"
        SSQL += ", tb2.J1505 As tb2_J1505"
        SSQL += ", tb2.J1506 As tb2_J1506"
        SSQL += ", tb2.J1508 As tb2_J1508"
        SSQL += ", tb2.J1509 As tb2_J1509"
        ' J2501–J2509 (no 07) fill Wkstr 9–16. They back EJ74111–EJ74119, which compare tb1
        ' J0041–J0043 and J0045–J0049 with them in the same order.
        SSQL += ", tb2.J2501 As tb2_J2501"          '---- 2014/11/05（共済組合）
        SSQL += ", tb2.J2502 As tb2_J2502"
        SSQL += ", tb2.J2503 As tb2_J2503"
        SSQL += ", tb2.J2504 As tb2_J2504"
        SSQL += ", tb2.J2505 As tb2_J2505"
        SSQL += ", tb2.J2506 As tb2_J2506"
        SSQL += ", tb2.J2508 As tb2_J2508"
        SSQL += ", tb2.J2509 As tb2_J2509"
        ' The J35xx group has neither 06 nor 07, so it is seven columns long. These columns back
        ' EJ74130–EJ74136 against tb1 J0081–J0083, J0085, J0086, J0088 and J0089.
        SSQL += ", tb2.J3501 As tb2_J3501"          '---- 2014/11/05（共済組合）
        SSQL += ", tb2.J3502 As tb2_J3502"
        SSQL += ", tb2.J3503 As tb2_J3503"
        SSQL += ", tb2.J3504 As tb2_J3504"
        SSQL += ", tb2.J3505 As tb2_J3505"
        SSQL += ", tb2.J3508 As tb2_J3508"
        SSQL += ", tb2.J3509 As tb2_J3509"
        ' The seven J45xx columns back EJ74137–EJ74143 against tb1 J0101–J0103, J0105, J0106,
        ' J0108 and J0109. The last of them, J4509, is the one that ends up in W301.
        SSQL += ", tb2.J4501 As tb2_J4501"          '---- 2014/11/05（共済組合）
        SSQL += ", tb2.J4502 As tb2_J4502"
        SSQL += ", tb2.J4503 As tb2_J4503"
        SSQL += ", tb2.J4504 As tb2_J4504"
        SSQL += ", tb2.J4505 As tb2_J4505"
        SSQL += ", tb2.J4508 As tb2_J4508"
        SSQL += ", tb2.J4509 As tb2_J4509"
        ' These sums and differences are computed in SQL. If either operand is NULL the whole
        ' value is NULL, and the slot falls back to 0.
        SSQL += ", tb3.J4012-tb3.J4022 As tb3_J4012W"          '---- 2014/11/05（共済組合）
        ' tb3_J4022W becomes W306. That is the expected total for EJ74163, and for EJ74164 after
        ' W311 is subtracted. tb3_J4062W becomes W312 and plays the same role for EJ74165 and
        ' EJ74166.
        SSQL += ", tb3.J4022+tb3.J4032 As tb3_J4022W"
        SSQL += ", tb3.J4062+tb3.J4082 As tb3_J4062W"
        ' Three tb4 differences and sums become, in order, W303 (J0493 − J0503), W311 (J0503 +
        ' J0513) and W313 (J0543 + J0563). Each is subtracted from an expected total only for
        ' insurers 300–887.
        SSQL += ", tb4.J0493-tb4.J0503 As tb4_J0493W"
        SSQL += ", tb4.J0503+tb4.J0513 As tb4_J0503W"
        SSQL += ", tb4.J0543+tb4.J0563 As tb4_J0543W"
        ' tb4 J0759 becomes W304 and tb5 J4019 becomes W305. These are the two inputs to the floor
        ' tested by EJ74161 and EJ74162.
        SSQL += ", tb4.J0759 As tb4_J0759"          '---- 2014/11/05（共済組合）
        SSQL += ", tb5.J4019 As tb5_J4019"          '---- 2014/11/05（共済組合）
        ' tb1 drives the query. Each of its rows that passes the WHERE clause gives one output
        ' column, whether or not the joined tables have a matching row.
        SSQL += " FROM JISY0814 As tb1 "            '保険者全部負担金モード
        ' All related tables are LEFT JOINed on year, prefecture and insurer, so a missing row
        ' gives NULLs instead of dropping the insurer. Those NULLs become "0" in Wkstr below, so a
        ' missing table compares as zeros.
        SSQL += " LEFT JOIN JISY08F42 As tb2"
        ' If a related table held two rows for one year, prefecture and insurer, the join would
        ' return that tb1 row twice, and the insurer would get two columns.
        SSQL += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        SSQL += " LEFT JOIN JISNC11 As tb3"
        SSQL += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        SSQL += " LEFT JOIN JISKT224 As tb4"
        SSQL += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        SSQL += " LEFT JOIN JISNC12 As tb5"         '---- 2014/11/05（共済組合）
        SSQL += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        ' AND binds tighter than OR, so this reads as (single insurer AND mode 0) OR (SEL = 1 AND
        ' mode 1). An insurer with no master row gives NULL from the subquery and is never picked
        ' in mode 1. The HCD bounds 1–887 match the 1–299 / 300–887 split below, so every row
        ' falls into exactly one group.
        SSQL += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0" _
             & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" _
             & " AND tb1.HCD between 001 AND 887 "

        ' This default is never what the caller sees. The function either reaches the final True
        ' or leaves through the rethrow in Catch.
        J07041CHK = False

        ' Everything from running the query to disposing the reader is inside the Try. Any failure
        ' on the way, including a wrong column name or a value that cannot be converted, therefore
        ' ends in the Catch below.
        Try

            ' The returned reader stays open for the whole loop. Its rows are read once, in order,
            ' and each column is fetched by its alias.
            rsj07041 = dbj.ExecuteSql2(SSQL)

            ' When no rows match, nothing is added to HJERRW and OUTCNT keeps its value, yet the
            ' function still finishes by returning True.
            If rsj07041.HasRows = True Then

                ' Each Read moves on to the next insurer row. All the work for a row, from the
                ' buffer to the marks, is done before the next Read, because the reader cannot go
                ' back.
                Do While rsj07041.Read()

                    Dim dNENDO As Date = rsj07041("tb1_NENDO")

                    'J07041個別項目
                    Dim Wkstr(43) As String
                    ' These hold one insurer's expected values. They are declared inside the loop,
                    ' so each row starts from fresh values.
                    Dim W034, W037, W041, W043, W044, W033, W042, W045, W046 As Decimal
                    Dim W047, W048, W049, W051, W052, W054 As Decimal
                    ' W201–W229 hold tb2 values from slots 6–29. W301–W306 hold the last tb2 value
                    ' and the tb3/tb4/tb5 figures, and W311–W313 hold further tb3/tb4 figures.
                    ' Which slot feeds each name is set only in the Val assignments below.
                    Dim W201, W202, W203, W204, W205, W206, W208, W209 As Decimal
                    Dim W211, W212, W213, W214, W215, W216, W218, W219 As Decimal
                    Dim W221, W222, W223, W224, W225, W226, W228, W229 As Decimal '---- 2014/10/31（共済組合）
                    Dim W301, W302, W303, W304, W305, W306 As Decimal
                    Dim W311, W312, W313 As Decimal

                    Dim Wi As Integer = 0
                    ' Wkstr(43) has 44 elements, indices 0 to 43, and this loop sets every one of
                    ' them.
                    For Wi = 0 To 43
                        ' Every slot starts as "0", so a NULL or unjoined related column counts as
                        ' zero in the comparisons.
                        Wkstr(Wi) = "0"
                    Next

                    If rsj07041.HasRows = True Then
                        '---- 2014/11/05（共済組合 Start）
                        If Not IsDBNull(rsj07041("tb2_J0151")) Then Wkstr(0) = rsj07041("tb2_J0151")
                        ' Slots 1–30 receive the tb2 columns in select order, one slot per column.
                        ' For a NULL, the If leaves the "0" default in place, and an insurer with
                        ' no tb2 row gets the same result.
                        If Not IsDBNull(rsj07041("tb2_J1501")) Then Wkstr(1) = rsj07041("tb2_J1501")
                        If Not IsDBNull(rsj07041("tb2_J1502")) Then Wkstr(2) = rsj07041("tb2_J1502")
                        If Not IsDBNull(rsj07041("tb2_J1503")) Then Wkstr(3) = rsj07041("tb2_J1503")
                        If Not IsDBNull(rsj07041("tb2_J1504")) Then Wkstr(4) = rsj07041("tb2_J1504")
                        If Not IsDBNull(rsj07041("tb2_J1505")) Then Wkstr(5) = rsj07041("tb2_J1505")
                        If Not IsDBNull(rsj07041("tb2_J1506")) Then Wkstr(6) = rsj07041("tb2_J1506")
                        If Not IsDBNull(rsj07041("tb2_J1508")) Then Wkstr(7) = rsj07041("tb2_J1508")
                        If Not IsDBNull(rsj07041("tb2_J1509")) Then Wkstr(8) = rsj07041("tb2_J1509")
                        If Not IsDBNull(rsj07041("tb2_J2501")) Then Wkstr(9) = rsj07041("tb2_J2501")
                        If Not IsDBNull(rsj07041("tb2_J2502")) Then Wkstr(10) = rsj07041("tb2_J2502")
                        If Not IsDBNull(rsj07041("tb2_J2503")) Then Wkstr(11) = rsj07041("tb2_J2503")
                        If Not IsDBNull(rsj07041("tb2_J2504")) Then Wkstr(12) = rsj07041("tb2_J2504")
                        If Not IsDBNull(rsj07041("tb2_J2505")) Then Wkstr(13) = rsj07041("tb2_J2505")
                        If Not IsDBNull(rsj07041("tb2_J2506")) Then Wkstr(14) = rsj07041("tb2_J2506")
                        If Not IsDBNull(rsj07041("tb2_J2508")) Then Wkstr(15) = rsj07041("tb2_J2508")
                        If Not IsDBNull(rsj07041("tb2_J2509")) Then Wkstr(16) = rsj07041("tb2_J2509")
                        ' Slot 17 begins the seven-column J35xx group (slots 17–23), and J45xx
                        ' follows in 24–30. Inserting a column into any group shifts every later
                        ' slot and every W name that reads it.
                        If Not IsDBNull(rsj07041("tb2_J3501")) Then Wkstr(17) = rsj07041("tb2_J3501")
                        If Not IsDBNull(rsj07041("tb2_J3502")) Then Wkstr(18) = rsj07041("tb2_J3502")
                        If Not IsDBNull(rsj07041("tb2_J3503")) Then Wkstr(19) = rsj07041("tb2_J3503")
                        If Not IsDBNull(rsj07041("tb2_J3504")) Then Wkstr(20) = rsj07041("tb2_J3504")
                        If Not IsDBNull(rsj07041("tb2_J3505")) Then Wkstr(21) = rsj07041("tb2_J3505")
                        If Not IsDBNull(rsj07041("tb2_J3508")) Then Wkstr(22) = rsj07041("tb2_J3508")
                        If Not IsDBNull(rsj07041("tb2_J3509")) Then Wkstr(23) = rsj07041("tb2_J3509")
                        If Not IsDBNull(rsj07041("tb2_J4501")) Then Wkstr(24) = rsj07041("tb2_J4501")
                        If Not IsDBNull(rsj07041("tb2_J4502")) Then Wkstr(25) = rsj07041("tb2_J4502")
                        If Not IsDBNull(rsj07041("tb2_J4503")) Then Wkstr(26) = rsj07041("tb2_J4503")
                        If Not IsDBNull(rsj07041("tb2_J4504")) Then Wkstr(27) = rsj07041("tb2_J4504")
                        If Not IsDBNull(rsj07041("tb2_J4505")) Then Wkstr(28) = rsj07041("tb2_J4505")
                        If Not IsDBNull(rsj07041("tb2_J4508")) Then Wkstr(29) = rsj07041("tb2_J4508")
                        If Not IsDBNull(rsj07041("tb2_J4509")) Then Wkstr(30) = rsj07041("tb2_J4509")
                        ' Slots 31–38 are not in column order. 31 = tb3 J4012W, 32 = tb4 J0493W,
                        ' 33 = tb4 J0759, 34 = tb5 J4019, 35 = tb3 J4022W, 36 = tb4 J0503W, 37 =
                        ' tb3 J4062W, 38 = tb4 J0543W. The W302–W313 assignments below depend on
                        ' this exact order.
                        If Not IsDBNull(rsj07041("tb3_J4012W")) Then Wkstr(31) = rsj07041("tb3_J4012W")
                        If Not IsDBNull(rsj07041("tb4_J0493W")) Then Wkstr(32) = rsj07041("tb4_J0493W")
                        If Not IsDBNull(rsj07041("tb4_J0759")) Then Wkstr(33) = rsj07041("tb4_J0759")
                        If Not IsDBNull(rsj07041("tb5_J4019")) Then Wkstr(34) = rsj07041("tb5_J4019")
                        If Not IsDBNull(rsj07041("tb3_J4022W")) Then Wkstr(35) = rsj07041("tb3_J4022W")
                        If Not IsDBNull(rsj07041("tb4_J0503W")) Then Wkstr(36) = rsj07041("tb4_J0503W")
                        If Not IsDBNull(rsj07041("tb3_J4062W")) Then Wkstr(37) = rsj07041("tb3_J4062W")
                        If Not IsDBNull(rsj07041("tb4_J0543W")) Then Wkstr(38) = rsj07041("tb4_J0543W")
                        '---- 2014/11/05（共済組合 End）
                    End If

                    ' Each ratio is rounded to 2 places with midpoint mode 0 (round half to even).
                    ' A zero denominator gives a ratio of 0 instead of a division error, e.g.
                    ' J0012 = 880 over J0011 = 1,000 gives 0.88.
                    W034 = If(rsj07041("tb1_J0011") <> 0, Round(rsj07041("tb1_J0012") / rsj07041("tb1_J0011"), 2, 0), 0)
                    ' W037 is J0022 over J0021 and is judged in EJ74168. The next three follow the
                    ' same pattern: W041 is J0032/J0031 (EJ74169), W043 is J0042/J0041 (EJ74170)
                    ' and W044 is J0052/J0051 (EJ74171).
                    W037 = If(rsj07041("tb1_J0021") <> 0, Round(rsj07041("tb1_J0022") / rsj07041("tb1_J0021"), 2, 0), 0)
                    W041 = If(rsj07041("tb1_J0031") <> 0, Round(rsj07041("tb1_J0032") / rsj07041("tb1_J0031"), 2, 0), 0) '---- 2014/10/31（共済組合 追加）
                    W043 = If(rsj07041("tb1_J0041") <> 0, Round(rsj07041("tb1_J0042") / rsj07041("tb1_J0041"), 2, 0), 0) '---- 2014/10/31（共済組合 追加）
                    W044 = If(rsj07041("tb1_J0051") <> 0, Round(rsj07041("tb1_J0052") / rsj07041("tb1_J0051"), 2, 0), 0) '---- 2014/10/31（共済組合 追加）
                    ' W033, W042, W045 and W046 are the same ratio for the J013x, J014x, J016x and
                    ' J017x columns and are checked in EJ74177–EJ74180. For example, J0132 = 750
                    ' over J0131 = 1,000 gives 0.75.
                    W033 = If(rsj07041("tb1_J0131") <> 0, Round(rsj07041("tb1_J0132") / rsj07041("tb1_J0131"), 2, 0), 0) '---- 2014/10/31（共済組合 追加）
                    W042 = If(rsj07041("tb1_J0141") <> 0, Round(rsj07041("tb1_J0142") / rsj07041("tb1_J0141"), 2, 0), 0) '---- 2014/10/31（共済組合 追加）
                    W045 = If(rsj07041("tb1_J0161") <> 0, Round(rsj07041("tb1_J0162") / rsj07041("tb1_J0161"), 2, 0), 0) '---- 2014/10/31（共済組合 追加）
                    W046 = If(rsj07041("tb1_J0171") <> 0, Round(rsj07041("tb1_J0172") / rsj07041("tb1_J0171"), 2, 0), 0) '---- 2014/10/31（共済組合 追加）
                    ' Val reads the leading numeric part of the slot text. Slots left at the
                    ' default "0" therefore give 0, and the Double result is stored as Decimal.
                    W047 = Val(Wkstr(0))                                        '---- 2014/10/30（共済組合 修正）
                    ' Slots 1–5 become W048, W049, W051, W052 and W054. The gaps in the suffixes
                    ' are names that do not exist; no slots are skipped.
                    W048 = Val(Wkstr(1))                                        '---- 2014/10/30（共済組合 修正）
                    W049 = Val(Wkstr(2))                                        '---- 2014/10/30（共済組合 修正）
                    W051 = Val(Wkstr(3))                                        '---- 2014/10/30（共済組合 修正）
                    W052 = Val(Wkstr(4))                                        '---- 2014/10/30（共済組合 修正）
                    W054 = Val(Wkstr(5))                                        '---- 2014/10/30（共済組合 修正）
                    ' From slot 6 on, the names switch to W2xx. W201–W203 take slots 6–8, which
                    ' are the last three J15xx columns.
                    W201 = Val(Wkstr(6))                                        '---- 2014/10/30（共済組合 修正）
                    W202 = Val(Wkstr(7))                                        '---- 2014/10/30（共済組合 修正）
                    W203 = Val(Wkstr(8))                                        '---- 2014/10/30（共済組合 修正）
                    W204 = Val(Wkstr(9))                                        '---- 2014/10/30（共済組合 修正）
                    W205 = Val(Wkstr(10))                                       '---- 2014/10/30（共済組合 修正）
                    W206 = Val(Wkstr(11))                                       '---- 2014/10/30（共済組合 修正）
                    W208 = Val(Wkstr(12))                                       '---- 2014/10/30（共済組合 修正）
                    W209 = Val(Wkstr(13))                                       '---- 2014/10/30（共済組合 修正）
                    W211 = Val(Wkstr(14))                                       '---- 2014/10/30（共済組合 修正）
                    W212 = Val(Wkstr(15))                                       '---- 2014/10/30（共済組合 修正）
                    W213 = Val(Wkstr(16))                                       '---- 2014/10/30（共済組合 修正）
                    W214 = Val(Wkstr(17))                                       '---- 2014/10/30（共済組合 修正）
                    W215 = Val(Wkstr(18))                                       '---- 2014/10/30（共済組合 修正）
                    W216 = Val(Wkstr(19))                                       '---- 2014/10/30（共済組合 修正）
                    W218 = Val(Wkstr(20))                                       '---- 2014/10/30（共済組合 修正）
                    W219 = Val(Wkstr(21))                                       '---- 2014/10/30（共済組合 修正）
                    W221 = Val(Wkstr(22))                                       '---- 2014/10/30（共済組合 修正）
                    W222 = Val(Wkstr(23))                                       '---- 2014/10/30（共済組合 修正）
                    W223 = Val(Wkstr(24))                                       '---- 2014/10/30（共済組合 修正）
                    W224 = Val(Wkstr(25))                                       '---- 2014/10/30（共済組合 修正）
                    W225 = Val(Wkstr(26))                                       '---- 2014/10/30（共済組合 修正）
                    W226 = Val(Wkstr(27))                                       '---- 2014/10/30（共済組合 修正）
                    W228 = Val(Wkstr(28))                                       '---- 2014/10/30（共済組合 修正）
                    W229 = Val(Wkstr(29))                                       '---- 2014/10/30（共済組合 修正）
                    '---- 2014/10/31（共済組合 Start）
                    W301 = Val(Wkstr(30))
                    ' W302 is tb3 J4012 − J4022 as computed in SQL, and W303 is tb4 J0493 − J0503.
                    ' Together they give the expected totals for EJ74159 and EJ74160.
                    W302 = Val(Wkstr(31))
                    W303 = Val(Wkstr(32))
                    ' W305 is read before W304. The order makes no difference, because each one
                    ' reads its own fixed slot: W305 is tb5 J4019 (slot 34) and W304 is tb4 J0759
                    ' (slot 33).
                    W305 = Val(Wkstr(34))
                    W304 = Val(Wkstr(33))
                    ' W306 takes slot 35, which holds tb3 J4022 + J4032.
                    W306 = Val(Wkstr(35))
                    '---- 2014/10/31（共済組合 End）
                    W311 = Val(Wkstr(36))                                       '---- 2014/10/30（共済組合 修正）
                    W312 = Val(Wkstr(37))                                       '---- 2014/10/30（共済組合 修正）
                    W313 = Val(Wkstr(38))                                       '---- 2014/10/30（共済組合 修正）

                    ' OUTCNT is never reset in this function, so each call adds its columns after
                    ' whatever HJERRW already holds.
                    OUTCNT = OUTCNT + 1
                    ' Only the last dimension can change under ReDim Preserve, so the first bound
                    ' must stay 400 in every routine that grows HJERRW or the call fails. Rows
                    ' live in the second index, and OUTCNT is bumped before the write so each
                    ' insurer gets a fresh column.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Slots 0–5 identify the column: year, month, prefecture, insurer, the fixed
                    ' number 552 and the form name. The item data begin at slot 6.
                    HJERRW(0, OUTCNT) = rsj07041("tb1_NENDO")                       '年度
                    ' A missing month is stored as an empty string rather than DBNull.
                    If Not IsDBNull(rsj07041("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = rsj07041("tb1_TUKI")                '月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    ' The insurer code stored here is the same value that is tested against 1–299
                    ' and 300–887 to decide which item of each pair receives its code.
                    HJERRW(2, OUTCNT) = rsj07041("tb1_TCD")                         '都道府県コード
                    HJERRW(3, OUTCNT) = rsj07041("tb1_HCD")                         '保険者コード
                    HJERRW(4, OUTCNT) = 552                                        'コード
                    HJERRW(5, OUTCNT) = "様式第７－４（その１）"                      '様式名
                    ' Item codes fill slots 6–85. The last item, EJ74180, uses 165, 245 and 325
                    ' for its value, expected value and mark, so the highest slot written is 325
                    ' of the 400 allowed.
                    HJERRW(6, OUTCNT) = "EJ74101"
                    ' Each item occupies four slots spaced 80 apart: code at n, reported value at
                    ' n+80, expected value at n+160, mark at n+240. For example EJ74101 uses 6,
                    ' 86, 166 and 246. This item is shown with eight decimals. The other value
                    ' items are shown with "#,0", which rounds only the display, while the mark
                    ' compares the raw values.
                    HJERRW(86, OUTCNT) = Val(rsj07041("tb1_J0001") + 0).ToString("#,0.00000000")
                    ' W047 comes from slot 0, which is tb2 J0151. EJ74101 therefore compares tb1
                    ' J0001 with the related table's J0151, and a missing tb2 row makes the
                    ' expected value 0.
                    HJERRW(166, OUTCNT) = Val(W047).ToString("#,0.00000000")
                    ' Marks are "○" for a match, "×" for a mismatch and "△" for a warning.
                    HJERRW(246, OUTCNT) = If(rsj07041("tb1_J0001") + 0 = W047, "○", "×")

                    ' EJ74102–EJ74104 compare tb1 J0021, J0022 and J0023 with tb2 J1501, J1502 and
                    ' J1503 (W048, W049 and W051). Any difference, even of 1, gives ×.
                    HJERRW(7, OUTCNT) = "EJ74102"
                    HJERRW(87, OUTCNT) = Val(rsj07041("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(W048).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(rsj07041("tb1_J0021") + 0 = W048, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ74103"
                    HJERRW(88, OUTCNT) = Val(rsj07041("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(W049).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(rsj07041("tb1_J0022") + 0 = W049, "○", "×")

                    HJERRW(9, OUTCNT) = "EJ74104"
                    ' J0023 is checked twice: here for equality with tb2 J1503, and again in
                    ' EJ74121 for being non-negative. One value can therefore earn two separate
                    ' marks.
                    HJERRW(89, OUTCNT) = Val(rsj07041("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(W051).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(rsj07041("tb1_J0023") + 0 = W051, "○", "×")

                    ' The code in slot n is EJ741 followed by n − 5 (slot 6 = EJ74101, slot 85 =
                    ' EJ74180). Slot 10 would be EJ74105. It has no check on this form and is
                    ' filled with empty strings to keep that alignment.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""

                    ' EJ74106–EJ74110 continue the pattern, comparing tb1 J0025–J0029 with tb2
                    ' J1504, J1505, J1506, J1508 and J1509.
                    HJERRW(11, OUTCNT) = "EJ74106"
                    HJERRW(91, OUTCNT) = Val(rsj07041("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(W052).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(rsj07041("tb1_J0025") + 0 = W052, "○", "×")

                    HJERRW(12, OUTCNT) = "EJ74107"
                    HJERRW(92, OUTCNT) = Val(rsj07041("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(W054).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(rsj07041("tb1_J0026") + 0 = W054, "○", "×")

                    HJERRW(13, OUTCNT) = "EJ74108"
                    HJERRW(93, OUTCNT) = Val(rsj07041("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(W201).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(rsj07041("tb1_J0027") + 0 = W201, "○", "×")

                    HJERRW(14, OUTCNT) = "EJ74109"
                    HJERRW(94, OUTCNT) = Val(rsj07041("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(W202).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(rsj07041("tb1_J0028") + 0 = W202, "○", "×")

                    HJERRW(15, OUTCNT) = "EJ74110"
                    HJERRW(95, OUTCNT) = Val(rsj07041("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(W203).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(rsj07041("tb1_J0029") + 0 = W203, "○", "×")

                    ' EJ74111–EJ74113 compare tb1 J0041–J0043 with tb2 J2501–J2503. J0041 also
                    ' feeds EJ74128 and is the denominator of W043.
                    HJERRW(16, OUTCNT) = "EJ74111"
                    HJERRW(96, OUTCNT) = Val(rsj07041("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(W204).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(rsj07041("tb1_J0041") + 0 = W204, "○", "×")

                    HJERRW(17, OUTCNT) = "EJ74112"
                    HJERRW(97, OUTCNT) = Val(rsj07041("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(W205).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(rsj07041("tb1_J0042") + 0 = W205, "○", "×")

                    HJERRW(18, OUTCNT) = "EJ74113"
                    ' J0043 comes back in EJ74123, which tests it only for sign.
                    HJERRW(98, OUTCNT) = Val(rsj07041("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(W206).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(rsj07041("tb1_J0043") + 0 = W206, "○", "×")

                    ' Slot 19 (EJ74114) has no check here and is blanked the same way.
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""

                    ' EJ74115–EJ74119 compare tb1 J0045–J0049 with tb2 J2504, J2505, J2506, J2508
                    ' and J2509.
                    HJERRW(20, OUTCNT) = "EJ74115"
                    HJERRW(100, OUTCNT) = Val(rsj07041("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(W208).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(rsj07041("tb1_J0045") + 0 = W208, "○", "×")

                    HJERRW(21, OUTCNT) = "EJ74116"
                    HJERRW(101, OUTCNT) = Val(rsj07041("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(W209).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(rsj07041("tb1_J0046") + 0 = W209, "○", "×")

                    HJERRW(22, OUTCNT) = "EJ74117"
                    HJERRW(102, OUTCNT) = Val(rsj07041("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(W211).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(rsj07041("tb1_J0047") + 0 = W211, "○", "×")

                    HJERRW(23, OUTCNT) = "EJ74118"
                    HJERRW(103, OUTCNT) = Val(rsj07041("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(W212).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(rsj07041("tb1_J0048") + 0 = W212, "○", "×")

                    HJERRW(24, OUTCNT) = "EJ74119"
                    HJERRW(104, OUTCNT) = Val(rsj07041("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(W213).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(rsj07041("tb1_J0049") + 0 = W213, "○", "×")

                    ' EJ74120 reads J0013, a column that is selected only for this test.
                    HJERRW(25, OUTCNT) = "EJ74120"
                    HJERRW(105, OUTCNT) = Val(rsj07041("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    ' EJ74120–EJ74124 only warn on a negative value. Zero passes, and the expected
                    ' column shows a fixed 0.
                    HJERRW(265, OUTCNT) = If(rsj07041("tb1_J0013") + 0 >= 0, "○", "△")

                    ' J0023 and, in EJ74123, J0043 are tested here a second time. J0033 and J0053
                    ' appear only in these sign tests.
                    HJERRW(26, OUTCNT) = "EJ74121"
                    HJERRW(106, OUTCNT) = Val(rsj07041("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(rsj07041("tb1_J0023") + 0 >= 0, "○", "△")

                    HJERRW(27, OUTCNT) = "EJ74122"
                    HJERRW(107, OUTCNT) = Val(rsj07041("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(rsj07041("tb1_J0033") + 0 >= 0, "○", "△")

                    HJERRW(28, OUTCNT) = "EJ74123"
                    HJERRW(108, OUTCNT) = Val(rsj07041("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(rsj07041("tb1_J0043") + 0 >= 0, "○", "△")

                    HJERRW(29, OUTCNT) = "EJ74124"
                    HJERRW(109, OUTCNT) = Val(rsj07041("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(rsj07041("tb1_J0053") + 0 >= 0, "○", "△")

                    ' The expected column shows J0017 itself rather than a derived figure, so the
                    ' display sets the two raw columns side by side. For example, 1,000 against
                    ' 1,200 gives △.
                    HJERRW(30, OUTCNT) = "EJ74125"
                    HJERRW(110, OUTCNT) = Val(rsj07041("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(rsj07041("tb1_J0017") + 0).ToString("#,0")
                    ' EJ74125–EJ74129 warn when J0x1 is below J0x7. Equal values pass because the
                    ' test is "not less than".
                    HJERRW(270, OUTCNT) = If(rsj07041("tb1_J0011") + 0 >= rsj07041("tb1_J0017") + 0, "○", "△")

                    HJERRW(31, OUTCNT) = "EJ74126"
                    HJERRW(111, OUTCNT) = Val(rsj07041("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(rsj07041("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(rsj07041("tb1_J0021") + 0 >= rsj07041("tb1_J0027") + 0, "○", "△")

                    HJERRW(32, OUTCNT) = "EJ74127"
                    HJERRW(112, OUTCNT) = Val(rsj07041("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(rsj07041("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(rsj07041("tb1_J0031") + 0 >= rsj07041("tb1_J0037") + 0, "○", "△")

                    HJERRW(33, OUTCNT) = "EJ74128"
                    HJERRW(113, OUTCNT) = Val(rsj07041("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(rsj07041("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(rsj07041("tb1_J0041") + 0 >= rsj07041("tb1_J0047") + 0, "○", "△")

                    HJERRW(34, OUTCNT) = "EJ74129"
                    HJERRW(114, OUTCNT) = Val(rsj07041("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(rsj07041("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(rsj07041("tb1_J0051") + 0 >= rsj07041("tb1_J0057") + 0, "○", "△")

                    ' EJ74130 compares tb1 J0081 with tb2 J3501 (W214). J0081 and J0082 are also
                    ' paired with each other in EJ74145.
                    HJERRW(35, OUTCNT) = "EJ74130"
                    HJERRW(115, OUTCNT) = Val(rsj07041("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(W214).ToString("#,0")
                    ' EJ74130–EJ74143 compare tb1 columns one-to-one with tb2 values in Wkstr
                    ' order 14 through 30. Moving a Wkstr slot shifts which column each item
                    ' checks.
                    HJERRW(275, OUTCNT) = If(rsj07041("tb1_J0081") + 0 = W214, "○", "×")

                    HJERRW(36, OUTCNT) = "EJ74131"
                    HJERRW(116, OUTCNT) = Val(rsj07041("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(W215).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(rsj07041("tb1_J0082") + 0 = W215, "○", "×")

                    HJERRW(37, OUTCNT) = "EJ74132"
                    HJERRW(117, OUTCNT) = Val(rsj07041("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(W216).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(rsj07041("tb1_J0083") + 0 = W216, "○", "×")

                    HJERRW(38, OUTCNT) = "EJ74133"
                    HJERRW(118, OUTCNT) = Val(rsj07041("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(W218).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(rsj07041("tb1_J0085") + 0 = W218, "○", "×")

                    HJERRW(39, OUTCNT) = "EJ74134"
                    HJERRW(119, OUTCNT) = Val(rsj07041("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(W219).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(rsj07041("tb1_J0086") + 0 = W219, "○", "×")

                    HJERRW(40, OUTCNT) = "EJ74135"
                    HJERRW(120, OUTCNT) = Val(rsj07041("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(W221).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(rsj07041("tb1_J0088") + 0 = W221, "○", "×")

                    HJERRW(41, OUTCNT) = "EJ74136"
                    HJERRW(121, OUTCNT) = Val(rsj07041("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(W222).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(rsj07041("tb1_J0089") + 0 = W222, "○", "×")

                    ' EJ74137 compares tb1 J0101 with tb2 J4501 (W223). J0101 and J0102 are also
                    ' paired with each other in EJ74147.
                    HJERRW(42, OUTCNT) = "EJ74137"
                    HJERRW(122, OUTCNT) = Val(rsj07041("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(W223).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(rsj07041("tb1_J0101") + 0 = W223, "○", "×")

                    HJERRW(43, OUTCNT) = "EJ74138"
                    HJERRW(123, OUTCNT) = Val(rsj07041("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(W224).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(rsj07041("tb1_J0102") + 0 = W224, "○", "×")

                    HJERRW(44, OUTCNT) = "EJ74139"
                    HJERRW(124, OUTCNT) = Val(rsj07041("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(W225).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(rsj07041("tb1_J0103") + 0 = W225, "○", "×")

                    HJERRW(45, OUTCNT) = "EJ74140"
                    HJERRW(125, OUTCNT) = Val(rsj07041("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(W226).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(rsj07041("tb1_J0105") + 0 = W226, "○", "×")

                    HJERRW(46, OUTCNT) = "EJ74141"
                    HJERRW(126, OUTCNT) = Val(rsj07041("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(W228).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(rsj07041("tb1_J0106") + 0 = W228, "○", "×")

                    HJERRW(47, OUTCNT) = "EJ74142"
                    HJERRW(127, OUTCNT) = Val(rsj07041("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(W229).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(rsj07041("tb1_J0108") + 0 = W229, "○", "×")

                    ' EJ74143's expected value is W301, which holds the last tb2 column, J4509,
                    ' even though it carries a W3xx name.
                    HJERRW(48, OUTCNT) = "EJ74143"
                    HJERRW(128, OUTCNT) = Val(rsj07041("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(W301).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(rsj07041("tb1_J0109") + 0 = W301, "○", "×")

                    '---- 2014/10/30（共済組合 Start）
                    HJERRW(49, OUTCNT) = If(rsj07041("tb1_J0071") + 0 <> 0 And rsj07041("tb1_J0072") + 0 <> 0, "EJ74144", "")
                    ' The code is given only when both columns are nonzero. The test is strict, so
                    ' equal values, e.g. 40 and 40, get "△".
                    HJERRW(129, OUTCNT) = Val(rsj07041("tb1_J0071") + 0).ToString("#,0")
                    ' The values and the mark are written even when the code is blank because one
                    ' column is 0. With both columns at 0 the item still gets △, since 0 > 0 is
                    ' false.
                    HJERRW(209, OUTCNT) = Val(rsj07041("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If(rsj07041("tb1_J0071") + 0 > rsj07041("tb1_J0072") + 0, "○", "△")

                    ' EJ74145–EJ74148 apply the same strict greater-than test to J0081/J0082,
                    ' J0091/J0092, J0101/J0102 and J0111/J0112.
                    HJERRW(50, OUTCNT) = If(rsj07041("tb1_J0081") + 0 <> 0 And rsj07041("tb1_J0082") + 0 <> 0, "EJ74145", "")
                    HJERRW(130, OUTCNT) = Val(rsj07041("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(rsj07041("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(rsj07041("tb1_J0081") + 0 > rsj07041("tb1_J0082") + 0, "○", "△")

                    HJERRW(51, OUTCNT) = If(rsj07041("tb1_J0091") + 0 <> 0 And rsj07041("tb1_J0092") + 0 <> 0, "EJ74146", "")
                    HJERRW(131, OUTCNT) = Val(rsj07041("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(rsj07041("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(rsj07041("tb1_J0091") + 0 > rsj07041("tb1_J0092") + 0, "○", "△")

                    HJERRW(52, OUTCNT) = If(rsj07041("tb1_J0101") + 0 <> 0 And rsj07041("tb1_J0102") + 0 <> 0, "EJ74147", "")
                    HJERRW(132, OUTCNT) = Val(rsj07041("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(rsj07041("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(rsj07041("tb1_J0101") + 0 > rsj07041("tb1_J0102") + 0, "○", "△")

                    HJERRW(53, OUTCNT) = If(rsj07041("tb1_J0111") + 0 <> 0 And rsj07041("tb1_J0112") + 0 <> 0, "EJ74148", "")
                    HJERRW(133, OUTCNT) = Val(rsj07041("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(rsj07041("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(rsj07041("tb1_J0111") + 0 > rsj07041("tb1_J0112") + 0, "○", "△")

                    HJERRW(54, OUTCNT) = "EJ74149"
                    HJERRW(134, OUTCNT) = Val(rsj07041("tb1_J0191") + 0).ToString("#,0")
                    ' The J0151 here is tb1's own column, not the tb2 J0151 used in EJ74101. The
                    ' expected slot shows the four-column total, and slot 134 shows J0191.
                    HJERRW(214, OUTCNT) = Val(rsj07041("tb1_J0061") + rsj07041("tb1_J0121") + rsj07041("tb1_J0151") + rsj07041("tb1_J0181") + 0).ToString("#,0")
                    ' J0191 must equal J0061 + J0121 + J0151 + J0181 exactly, e.g. 10 + 20 + 30 +
                    ' 40 = 100, or the item gets "×".
                    HJERRW(294, OUTCNT) = If(rsj07041("tb1_J0191") + 0 = rsj07041("tb1_J0061") + rsj07041("tb1_J0121") + rsj07041("tb1_J0151") + rsj07041("tb1_J0181") + 0, "○", "×")
                    '---- 2014/10/30（共済組合 End）

                    HJERRW(55, OUTCNT) = "EJ74150"
                    ' EJ74150 applies the same rule to the second column of each group. For
                    ' example, J0062 + J0122 + J0152 + J0182 = 5 + 0 + 12 + 3 = 20 means J0192
                    ' must be exactly 20.
                    HJERRW(135, OUTCNT) = Val(rsj07041("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(rsj07041("tb1_J0062") + rsj07041("tb1_J0122") + rsj07041("tb1_J0152") + rsj07041("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(rsj07041("tb1_J0192") + 0 = rsj07041("tb1_J0062") + rsj07041("tb1_J0122") + rsj07041("tb1_J0152") + rsj07041("tb1_J0182") + 0, "○", "×")

                    '---- 2014/10/31（共済組合 Start）
                    HJERRW(56, OUTCNT) = "EJ74151"
                    ' EJ74151–EJ74158 repeat the non-negative and "not less than" tests for the
                    ' J013x–J017x columns.
                    HJERRW(136, OUTCNT) = Val(rsj07041("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    ' As in EJ74120–EJ74124, only a negative value raises a warning: −1 gives △
                    ' and 0 gives ○.
                    HJERRW(296, OUTCNT) = If(rsj07041("tb1_J0133") + 0 >= 0, "○", "△")

                    HJERRW(57, OUTCNT) = "EJ74152"
                    HJERRW(137, OUTCNT) = Val(rsj07041("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(rsj07041("tb1_J0143") + 0 >= 0, "○", "△")

                    HJERRW(58, OUTCNT) = "EJ74153"
                    HJERRW(138, OUTCNT) = Val(rsj07041("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(rsj07041("tb1_J0163") + 0 >= 0, "○", "△")

                    HJERRW(59, OUTCNT) = "EJ74154"
                    HJERRW(139, OUTCNT) = Val(rsj07041("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(rsj07041("tb1_J0173") + 0 >= 0, "○", "△")

                    ' EJ74155–EJ74158 pair J0131 with J0137, J0141 with J0147, J0161 with J0167
                    ' and J0171 with J0177. For example, 500 against 500 passes and 499 against
                    ' 500 warns.
                    HJERRW(60, OUTCNT) = "EJ74155"
                    HJERRW(140, OUTCNT) = Val(rsj07041("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(rsj07041("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(rsj07041("tb1_J0131") + 0 >= rsj07041("tb1_J0137") + 0, "○", "△")

                    HJERRW(61, OUTCNT) = "EJ74156"
                    HJERRW(141, OUTCNT) = Val(rsj07041("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(rsj07041("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(rsj07041("tb1_J0141") + 0 >= rsj07041("tb1_J0147") + 0, "○", "△")

                    HJERRW(62, OUTCNT) = "EJ74157"
                    HJERRW(142, OUTCNT) = Val(rsj07041("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(rsj07041("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(rsj07041("tb1_J0161") + 0 >= rsj07041("tb1_J0167") + 0, "○", "△")

                    HJERRW(63, OUTCNT) = "EJ74158"
                    HJERRW(143, OUTCNT) = Val(rsj07041("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(rsj07041("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(rsj07041("tb1_J0171") + 0 >= rsj07041("tb1_J0177") + 0, "○", "△")

                    '---- 2014/10/30（共済組合 End）

                    HJERRW(64, OUTCNT) = If(rsj07041("tb1_HCD") >= 1 And rsj07041("tb1_HCD") <= 299, "EJ74159", "")
                    ' Both items of each HCD pair are always filled with values and a mark. Only
                    ' the code slot is blanked for the group the insurer is not in, so exactly one
                    ' of EJ74159/EJ74160 carries a code.
                    HJERRW(144, OUTCNT) = Val(rsj07041("tb1_J0012") + rsj07041("tb1_J0022") + rsj07041("tb1_J0032") _
                                              + rsj07041("tb1_J0042") + rsj07041("tb1_J0052") + rsj07041("tb1_J0162") + rsj07041("tb1_J0172") + 0).ToString("#,0") '---- 2014/10/30（共済組合 修正）
                    ' EJ74159's expected value is W302 alone, which is tb3 J4012 − J4022; for
                    ' example, 1,000 − 200 = 800 means the seven-column sum must be exactly 800.
                    HJERRW(224, OUTCNT) = Val(W302 + 0).ToString("#,0") '---- 2014/10/30（共済組合 修正）
                    HJERRW(304, OUTCNT) = If(rsj07041("tb1_J0012") + rsj07041("tb1_J0022") + rsj07041("tb1_J0032") + rsj07041("tb1_J0042") _
                                              + rsj07041("tb1_J0052") + rsj07041("tb1_J0162") + rsj07041("tb1_J0172") + 0 = W302 + 0, "○", "×") '---- 2014/10/30（共済組合 修正）

                    '---- 2014/10/30（共済組合 Start）
                    HJERRW(65, OUTCNT) = If(rsj07041("tb1_HCD") >= 300 And rsj07041("tb1_HCD") <= 887, "EJ74160", "")
                    ' The seven columns in the sum, J0012, J0022, J0032, J0042, J0052, J0162 and
                    ' J0172, are the numerators of W034, W037, W041, W043, W044, W045 and W046.
                    ' J0132 and J0142 are summed separately in EJ74165 and EJ74166.
                    HJERRW(145, OUTCNT) = Val(rsj07041("tb1_J0012") + rsj07041("tb1_J0022") + rsj07041("tb1_J0032") _
                                              + rsj07041("tb1_J0042") + rsj07041("tb1_J0052") + rsj07041("tb1_J0162") + rsj07041("tb1_J0172") + 0).ToString("#,0")
                    ' Insurers 300–887 expect the tb3 total less the tb4 amount, e.g. W302 = 1,000
                    ' and W303 = 150 give 850. Insurers 1–299 (item EJ74159) expect W302 alone.
                    HJERRW(225, OUTCNT) = Val(W302 - W303 + 0).ToString("#,0") '---- 2014/10/30（共済組合 修正）
                    HJERRW(305, OUTCNT) = If(rsj07041("tb1_J0012") + rsj07041("tb1_J0022") + rsj07041("tb1_J0032") + rsj07041("tb1_J0042") _
                                              + rsj07041("tb1_J0052") + rsj07041("tb1_J0162") + rsj07041("tb1_J0172") + 0 = W302 - W303 + 0, "○", "×") '---- 2014/10/30（共済組合 修正）

                    ' The nine columns in the sum are the J0xx7 and J01x7 columns that
                    ' EJ74125–EJ74129 and EJ74155–EJ74158 compare against J0xx1 and J01x1.
                    HJERRW(66, OUTCNT) = If(rsj07041("tb1_HCD") >= 1 And rsj07041("tb1_HCD") <= 299, "EJ74161", "")
                    HJERRW(146, OUTCNT) = Val(rsj07041("tb1_J0017") + rsj07041("tb1_J0027") + rsj07041("tb1_J0037") + rsj07041("tb1_J0047") _
                                              + rsj07041("tb1_J0057") + rsj07041("tb1_J0137") + rsj07041("tb1_J0147") + rsj07041("tb1_J0167") + rsj07041("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(226, OUTCNT) = Val(W305 + 0).ToString("#,0") '---- 2014/10/30（共済組合 修正）
                    ' This is a "not less than" test, yet a failure is marked "×", not "△". The
                    ' expected side is W305 (tb5 J4019), reduced by W304 (tb4 J0759) for insurers
                    ' 300–887.
                    HJERRW(306, OUTCNT) = If(rsj07041("tb1_J0017") + rsj07041("tb1_J0027") + rsj07041("tb1_J0037") + rsj07041("tb1_J0047") _
                                              + rsj07041("tb1_J0057") + rsj07041("tb1_J0137") + rsj07041("tb1_J0147") + rsj07041("tb1_J0167") _
                                              + rsj07041("tb1_J0177") + 0 >= W305 + 0, "○", "×") '---- 2014/10/30（共済組合 修正）

                    '---- 2014/10/30（共済組合 Start）
                    HJERRW(67, OUTCNT) = If(rsj07041("tb1_HCD") >= 300 And rsj07041("tb1_HCD") <= 887, "EJ74162", "")
                    HJERRW(147, OUTCNT) = Val(rsj07041("tb1_J0017") + rsj07041("tb1_J0027") + rsj07041("tb1_J0037") + rsj07041("tb1_J0047") _
                                              + rsj07041("tb1_J0057") + rsj07041("tb1_J0137") + rsj07041("tb1_J0147") + rsj07041("tb1_J0167") _
                                              + rsj07041("tb1_J0177") + 0).ToString("#,0")
                    ' For insurers 300–887, W304 lowers the floor. For example, W305 = 2,000 and
                    ' W304 = 300 give 1,700, so a nine-column sum of 1,750 gets ○ and 1,650 gets
                    ' ×.
                    HJERRW(227, OUTCNT) = Val(W305 - W304 + 0).ToString("#,0") '---- 2014/10/30（共済組合 修正）
                    HJERRW(307, OUTCNT) = If(rsj07041("tb1_J0017") + rsj07041("tb1_J0027") + rsj07041("tb1_J0037") + rsj07041("tb1_J0047") _
                                              + rsj07041("tb1_J0057") + rsj07041("tb1_J0137") + rsj07041("tb1_J0147") + rsj07041("tb1_J0167") _
                                              + rsj07041("tb1_J0177") + 0 >= W305 - W304 + 0, "○", "×") '---- 2014/10/30（共済組合 修正）

                    HJERRW(68, OUTCNT) = If(rsj07041("tb1_HCD") >= 1 And rsj07041("tb1_HCD") <= 299, "EJ74163", "")
                    ' The five columns in the sum are the second columns of the EJ74144–EJ74148
                    ' pairs: J0072, J0082, J0092, J0102 and J0112.
                    HJERRW(148, OUTCNT) = Val(rsj07041("tb1_J0072") + rsj07041("tb1_J0082") + rsj07041("tb1_J0092") _
                                              + rsj07041("tb1_J0102") + rsj07041("tb1_J0112") + 0).ToString("#,0")
                    ' W306 is tb3 J4022 + J4032. Insurers 300–887 subtract W311 (tb4 J0503 +
                    ' J0513), e.g. 500 − 120 = 380 must equal the five-column sum.
                    HJERRW(228, OUTCNT) = Val(W306 + 0).ToString("#,0")
                    HJERRW(308, OUTCNT) = If(rsj07041("tb1_J0072") + rsj07041("tb1_J0082") + rsj07041("tb1_J0092") _
                                              + rsj07041("tb1_J0102") + rsj07041("tb1_J0112") + 0 = W306 + 0, "○", "×")

                    HJERRW(69, OUTCNT) = If(rsj07041("tb1_HCD") >= 300 And rsj07041("tb1_HCD") <= 887, "EJ74164", "")
                    HJERRW(149, OUTCNT) = Val(rsj07041("tb1_J0072") + rsj07041("tb1_J0082") + rsj07041("tb1_J0092") _
                                              + rsj07041("tb1_J0102") + rsj07041("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(229, OUTCNT) = Val(W306 - W311 + 0).ToString("#,0")
                    HJERRW(309, OUTCNT) = If(rsj07041("tb1_J0072") + rsj07041("tb1_J0082") + rsj07041("tb1_J0092") _
                                              + rsj07041("tb1_J0102") + rsj07041("tb1_J0112") + 0 = W306 - W311 + 0, "○", "×")

                    HJERRW(70, OUTCNT) = If(rsj07041("tb1_HCD") >= 1 And rsj07041("tb1_HCD") <= 299, "EJ74165", "")
                    ' J0132 and J0142 are the numerators of W033 and W042, and this is the only
                    ' item that sums them.
                    HJERRW(150, OUTCNT) = Val(rsj07041("tb1_J0132") + rsj07041("tb1_J0142") + 0).ToString("#,0")
                    ' W312 is tb3 J4062 + J4082. Insurers 300–887 subtract W313 (tb4 J0543 +
                    ' J0563).
                    HJERRW(230, OUTCNT) = Val(W312 + 0).ToString("#,0")
                    HJERRW(310, OUTCNT) = If(rsj07041("tb1_J0132") + rsj07041("tb1_J0142") + 0 = W312 + 0, "○", "×")

                    HJERRW(71, OUTCNT) = If(rsj07041("tb1_HCD") >= 300 And rsj07041("tb1_HCD") <= 887, "EJ74166", "")
                    HJERRW(151, OUTCNT) = Val(rsj07041("tb1_J0132") + rsj07041("tb1_J0142") + 0).ToString("#,0")
                    ' For insurers 300–887 with, for example, W312 = 900 and W313 = 100, J0132 +
                    ' J0142 must total exactly 800.
                    HJERRW(231, OUTCNT) = Val(W312 - W313 + 0).ToString("#,0")
                    HJERRW(311, OUTCNT) = If(rsj07041("tb1_J0132") + rsj07041("tb1_J0142") + 0 = W312 - W313 + 0, "○", "×")

                    ' The item code is blank when the denominator is 0. The forced ratio of 0
                    ' still fails the range test, so the result column holds "△" for that case.
                    HJERRW(72, OUTCNT) = If(rsj07041("tb1_J0011") <> 0, "EJ74167", "")
                    ' The two-decimal format matches W034's rounding, so the ratio shown is the
                    ' same number the range test uses.
                    HJERRW(152, OUTCNT) = Val(W034 + 0).ToString("#,0.00")
                    ' The range text is only displayed. The bounds that are actually tested are
                    ' written out in the mark line below.
                    HJERRW(232, OUTCNT) = "0.70 ～ 0.89"
                    ' The upper bound is exclusive although the label reads "0.89". A ratio of
                    ' 0.88 gets ○, but 900 / 1,000 = 0.90 gets △, and 0.895 rounds half to even to
                    ' 0.90 and also gets △.
                    HJERRW(312, OUTCNT) = If(W034 + 0 >= 0.7 And W034 + 0 < 0.9, "○", "△")

                    ' EJ74168–EJ74171 repeat the range test for W037, W041, W043 and W044. Each
                    ' code is blanked when its own denominator (J0021, J0031, J0041 or J0051) is
                    ' 0.
                    HJERRW(73, OUTCNT) = If(rsj07041("tb1_J0021") <> 0, "EJ74168", "")
                    HJERRW(153, OUTCNT) = Val(W037 + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.70 ～ 0.89"
                    ' The lower bound is inclusive and is applied after rounding. For example, 699
                    ' / 1,000 = 0.699 rounds to 0.70 and gets ○, while 0.694 rounds to 0.69 and
                    ' gets △.
                    HJERRW(313, OUTCNT) = If(W037 + 0 >= 0.7 And W037 + 0 < 0.9, "○", "△")

                    HJERRW(74, OUTCNT) = If(rsj07041("tb1_J0031") <> 0, "EJ74169", "")
                    HJERRW(154, OUTCNT) = Val(W041 + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(314, OUTCNT) = If(W041 + 0 >= 0.7 And W041 + 0 < 0.9, "○", "△")

                    HJERRW(75, OUTCNT) = If(rsj07041("tb1_J0041") <> 0, "EJ74170", "")
                    HJERRW(155, OUTCNT) = Val(W043 + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(315, OUTCNT) = If(W043 + 0 >= 0.7 And W043 + 0 < 0.9, "○", "△")

                    HJERRW(76, OUTCNT) = If(rsj07041("tb1_J0051") <> 0, "EJ74171", "")
                    HJERRW(156, OUTCNT) = Val(W044 + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(316, OUTCNT) = If(W044 + 0 >= 0.7 And W044 + 0 < 0.9, "○", "△")

                    ' Slots 77–81 (EJ74172–EJ74176) have no check on this form and are blanked, so
                    ' EJ74177–EJ74180 stay in slots 82–85.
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

                    ' EJ74177–EJ74180 apply the same test to W033, W042, W045 and W046. J0131,
                    ' J0141, J0161 and J0171 are the denominators that decide whether each code is
                    ' given.
                    HJERRW(82, OUTCNT) = If(rsj07041("tb1_J0131") <> 0, "EJ74177", "")
                    HJERRW(162, OUTCNT) = Val(W033 + 0).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(322, OUTCNT) = If(W033 + 0 >= 0.7 And W033 + 0 < 0.9, "○", "△")

                    HJERRW(83, OUTCNT) = If(rsj07041("tb1_J0141") <> 0, "EJ74178", "")
                    HJERRW(163, OUTCNT) = Val(W042 + 0).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(323, OUTCNT) = If(W042 + 0 >= 0.7 And W042 + 0 < 0.9, "○", "△")

                    HJERRW(84, OUTCNT) = If(rsj07041("tb1_J0161") <> 0, "EJ74179", "")
                    HJERRW(164, OUTCNT) = Val(W045 + 0).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(324, OUTCNT) = If(W045 + 0 >= 0.7 And W045 + 0 < 0.9, "○", "△")

                    HJERRW(85, OUTCNT) = If(rsj07041("tb1_J0171") <> 0, "EJ74180", "")
                    HJERRW(165, OUTCNT) = Val(W046 + 0).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(325, OUTCNT) = If(W046 + 0 >= 0.7 And W046 + 0 < 0.9, "○", "△")

                    '---- 2014/10/30（共済組合 End）
                Loop
            End If

            ' The reader is released before the function returns True, so the connection behind
            ' ExecuteSql2 is not held while results are displayed.
            rsj07041.Dispose()
            rsj07041 = Nothing

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one. The caller gets an exception, never a False result.
            Throw New Exception("J07041CHK " + ex.Message, ex)
        Finally
            ' On success the reader was already disposed and set to Nothing above, so this only
            ' runs when an error interrupted the loop.
            If rsj07041 IsNot Nothing Then
                rsj07041.Dispose()
            End If
        End Try
        J07041CHK = True
    End Function
#End Region

End Class
