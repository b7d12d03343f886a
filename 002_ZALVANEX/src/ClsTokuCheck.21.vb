' Checks one month's figures in the monthly report tables. A single query reads the chosen month's
' GETUF0 row for each matching HCD. Alongside it come same-key rows from GETUF04 and GETUF05, and
' earlier-month rows from GETUB0, GETUE0 and GETUF0. Each result row becomes one new column in the
' class-level GETUERRW grid, and OUTCNT counts those columns. Within a column, slot 6 onward holds
' check codes, with the current value 84 slots later, the value it is checked against 168 slots
' later, and a mark of ○ when the condition holds or △ when it does not 252 slots later. gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call, since they go straight into the
' query.
Partial Public Class ClsTokuCheck

    ''' <summary>
    ''' 特定健診チェック
    ''' </summary>
    ''' <param name="g選択"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CHKGF11_3(ByVal g選択 As Integer) As Boolean

        ' The reader is declared outside the Try so that the Finally block can dispose of it if an
        ' exception is raised partway through reading.
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Every column is aliased as table_column, so the same column read from two joined copies
        ' of a table (tb4/tb5, tb6/tb7) stays distinct when it is read by name below.
        strSQL = "SELECT "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TUKI As tb1_TUKI"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.G0F115 As tb1_G0F115"
        strSQL &= ", tb1.G0F116 As tb1_G0F116"
        strSQL &= ", tb1.G0F025 As tb1_G0F025"
        strSQL &= ", tb1.G0F026 As tb1_G0F026"
        strSQL &= ", tb1.G0F027 As tb1_G0F027"
        strSQL &= ", tb1.G0F030 As tb1_G0F030"
        strSQL &= ", tb1.G0F036 As tb1_G0F036"
        strSQL &= ", tb1.G0F048 As tb1_G0F048"
        strSQL &= ", tb1.G0F031 As tb1_G0F031"
        strSQL &= ", tb1.G0F032 As tb1_G0F032"
        strSQL &= ", tb1.G0F033 As tb1_G0F033"
        strSQL &= ", tb1.G0F034 As tb1_G0F034"
        strSQL &= ", tb1.G0F035 As tb1_G0F035"
        strSQL &= ", tb1.G0F043 As tb1_G0F043"
        strSQL &= ", tb1.G0F044 As tb1_G0F044"
        strSQL &= ", tb1.G0F045 As tb1_G0F045"
        strSQL &= ", tb1.G0F046 As tb1_G0F046"
        strSQL &= ", tb1.G0F047 As tb1_G0F047"
        strSQL &= ", tb1.G0F064 As tb1_G0F064"
        strSQL &= ", tb1.G0F110 As tb1_G0F110"
        strSQL &= ", tb1.G0F021 As tb1_G0F021"

        strSQL &= ", tb2.G0F372 As tb2_G0F372"
        strSQL &= ", tb2.G0F373 As tb2_G0F373"
        strSQL &= ", tb2.G0F374 As tb2_G0F374"
        strSQL &= ", tb2.G0F377 As tb2_G0F377"
        strSQL &= ", tb2.G0F450 As tb2_G0F450"
        strSQL &= ", tb2.G0F451 As tb2_G0F451"
        strSQL &= ", tb2.G0F452 As tb2_G0F452"
        strSQL &= ", tb2.G0F453 As tb2_G0F453"
        strSQL &= ", tb2.G0F454 As tb2_G0F454"
        strSQL &= ", tb2.G0F455 As tb2_G0F455"
        strSQL &= ", tb2.G0F462 As tb2_G0F462"
        strSQL &= ", tb2.G0F463 As tb2_G0F463"
        strSQL &= ", tb2.G0F464 As tb2_G0F464"
        strSQL &= ", tb2.G0F465 As tb2_G0F465"
        strSQL &= ", tb2.G0F466 As tb2_G0F466"
        strSQL &= ", tb2.G0F467 As tb2_G0F467"

        strSQL &= ", tb3.G0F562 As tb3_G0F562"
        strSQL &= ", tb3.G0F565 As tb3_G0F565"


        strSQL &= ", tb4.G0B082 As tb4_G0B082"
        strSQL &= ", tb5.G0B082 As tb5_G0B082"

        strSQL &= ", tb6.G0E071 As tb6_G0E071"
        strSQL &= ", tb6.G0E081 As tb6_G0E081"
        strSQL &= ", tb6.G0E140 As tb6_G0E140"
        strSQL &= ", tb6.G0E086 As tb6_G0E086"
        strSQL &= ", tb7.G0E071 As tb7_G0E071"
        strSQL &= ", tb7.G0E081 As tb7_G0E081"
        strSQL &= ", tb7.G0E140 As tb7_G0E140"
        strSQL &= ", tb7.G0E086 As tb7_G0E086"

        strSQL &= ", tb8.G0F003 As tb8_G0F003"

        ' tb2 and tb3 join on the full key of NENDO, TUKI, TCD and HCD. Because these are LEFT
        ' JOINs, the tb1 row is kept even when a companion row is missing, and that row's columns
        ' then come back null.
        strSQL &= " FROM GETUF0 As tb1 "
        strSQL &= " LEFT JOIN GETUF04 As tb2"
        strSQL &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        strSQL &= " LEFT JOIN GETUF05 As tb3"
        strSQL &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TUKI=tb1.TUKI AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"

        ' tb4/tb5 and tb6/tb7 read GETUB0 and GETUE0 for two and three months before tb1.TUKI,
        ' found by date arithmetic on TUKI. Because NENDO must also match, an earlier month stored
        ' under a different NENDO finds no row.
        strSQL &= " LEFT JOIN GETUB0 As tb4"
        strSQL &= " ON(tb1.NENDO=tb4.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.TUKI=(tb1.TUKI + interval '-2 month'))"

        strSQL &= " LEFT JOIN GETUB0 As tb5"
        strSQL &= " ON(tb1.NENDO=tb5.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.TUKI=(tb1.TUKI + interval '-3 month'))"

        strSQL &= " LEFT JOIN GETUE0 As tb6"
        strSQL &= " ON(tb1.NENDO=tb6.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD AND tb6.TUKI=(tb1.TUKI + interval '-2 month'))"

        strSQL &= " LEFT JOIN GETUE0 As tb7"
        strSQL &= " ON(tb1.NENDO=tb7.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD AND tb7.TUKI=(tb1.TUKI + interval '-3 month'))"

        ' tb8 is GETUF0 joined to itself for the month before, so that the previous month's G0F003
        ' can be subtracted in wVAL1.
        strSQL &= " LEFT JOIN GETUF0 As tb8"
        strSQL &= " ON(tb1.NENDO=tb8.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD AND tb8.TUKI=(tb1.TUKI + interval '-1 month'))"


        ' The filter takes tb1.TUKI from gﾈﾝｹﾞﾂ and TCD from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. These values, and
        ' g選択, are concatenated directly into the SQL text, so they must already be in a form the
        ' database accepts as literals.
        strSQL &= " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ("
        ' g選択 chooses the scope: 0 limits rows to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes
        ' every HCD whose 保険者マスタ row has SEL = 1. Any other value makes both branches false, so no
        ' rows are returned.
        strSQL &= "(" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR "
        ' The subquery finds the 保険者マスタ row with the same TCD and HCD as the tb1 row. If there is
        ' no such row, the comparison yields null and that tb1 row is left out.
        strSQL &= "(" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)"
        strSQL &= ") "

        ' The result is set to False first, but the only normal exit is the Return True at the
        ' end. Callers therefore get True whenever no exception escapes, even when no rows
        ' matched.
        CHKGF11_3 = False
        Try
            ' ExecuteSql2 on dbj returns an OdbcDataReader for the query. When it has no rows the
            ' loop is skipped, and GETUERRW and OUTCNT are left unchanged.
            dbReader = dbj.ExecuteSql2(strSQL)
            If dbReader.HasRows = True Then

                Do Until dbReader.Read = False
                    Dim wNENDO As Date = dbReader("tb1_NENDO")

                    ' wG0F holds the text of each companion column at a fixed index: 0-15 from
                    ' tb2, 16-17 from tb3, 18-19 from tb4/tb5, 20-27 from tb6/tb7 and 28 from tb8.
                    ' The A to H values below read from these indices.
                    Dim wG0F As String() = New String(29) {}
                    '初期化
                    For i As Integer = 0 To 29
                        ' Every slot starts as "0", so a null from a missing LEFT JOIN row turns
                        ' into 0 through Val below.
                        wG0F(i) = "0"
                    Next

                    If dbReader.HasRows Then
                        ' Each column is copied only when it is not DBNull, so a null leaves the
                        ' default "0" in place.
                        If IsDBNull(dbReader("tb2_G0F372")) = False Then wG0F(0) = dbReader("tb2_G0F372")
                        If IsDBNull(dbReader("tb2_G0F373")) = False Then wG0F(1) = dbReader("tb2_G0F373")
                        If IsDBNull(dbReader("tb2_G0F374")) = False Then wG0F(2) = dbReader("tb2_G0F374")
                        If IsDBNull(dbReader("tb2_G0F377")) = False Then wG0F(3) = dbReader("tb2_G0F377")

                        If IsDBNull(dbReader("tb2_G0F450")) = False Then wG0F(4) = dbReader("tb2_G0F450")
                        If IsDBNull(dbReader("tb2_G0F451")) = False Then wG0F(5) = dbReader("tb2_G0F451")
                        If IsDBNull(dbReader("tb2_G0F452")) = False Then wG0F(6) = dbReader("tb2_G0F452")
                        If IsDBNull(dbReader("tb2_G0F453")) = False Then wG0F(7) = dbReader("tb2_G0F453")
                        If IsDBNull(dbReader("tb2_G0F454")) = False Then wG0F(8) = dbReader("tb2_G0F454")
                        If IsDBNull(dbReader("tb2_G0F455")) = False Then wG0F(9) = dbReader("tb2_G0F455")
                        If IsDBNull(dbReader("tb2_G0F462")) = False Then wG0F(10) = dbReader("tb2_G0F462")
                        If IsDBNull(dbReader("tb2_G0F463")) = False Then wG0F(11) = dbReader("tb2_G0F463")
                        If IsDBNull(dbReader("tb2_G0F464")) = False Then wG0F(12) = dbReader("tb2_G0F464")
                        If IsDBNull(dbReader("tb2_G0F465")) = False Then wG0F(13) = dbReader("tb2_G0F465")
                        If IsDBNull(dbReader("tb2_G0F466")) = False Then wG0F(14) = dbReader("tb2_G0F466")
                        If IsDBNull(dbReader("tb2_G0F467")) = False Then wG0F(15) = dbReader("tb2_G0F467")

                        If IsDBNull(dbReader("tb3_G0F562")) = False Then wG0F(16) = dbReader("tb3_G0F562")
                        If IsDBNull(dbReader("tb3_G0F565")) = False Then wG0F(17) = dbReader("tb3_G0F565")

                        If IsDBNull(dbReader("tb4_G0B082")) = False Then wG0F(18) = dbReader("tb4_G0B082")
                        If IsDBNull(dbReader("tb5_G0B082")) = False Then wG0F(19) = dbReader("tb5_G0B082")

                        If IsDBNull(dbReader("tb6_G0E071")) = False Then wG0F(20) = dbReader("tb6_G0E071")
                        If IsDBNull(dbReader("tb6_G0E081")) = False Then wG0F(21) = dbReader("tb6_G0E081")
                        If IsDBNull(dbReader("tb6_G0E140")) = False Then wG0F(22) = dbReader("tb6_G0E140")
                        If IsDBNull(dbReader("tb6_G0E086")) = False Then wG0F(23) = dbReader("tb6_G0E086")

                        If IsDBNull(dbReader("tb7_G0E071")) = False Then wG0F(24) = dbReader("tb7_G0E071")
                        If IsDBNull(dbReader("tb7_G0E081")) = False Then wG0F(25) = dbReader("tb7_G0E081")
                        If IsDBNull(dbReader("tb7_G0E140")) = False Then wG0F(26) = dbReader("tb7_G0E140")
                        If IsDBNull(dbReader("tb7_G0E086")) = False Then wG0F(27) = dbReader("tb7_G0E086")

                        If IsDBNull(dbReader("tb8_G0F003")) = False Then wG0F(28) = dbReader("tb8_G0F003")
                    End If

                    ' wTUKI is the two-digit month of tb1.TUKI, for example "07" for a July date.
                    ' It picks both the formula for wVAL2-wVAL4 and the check codes in slots
                    ' 30-33.
                    Dim wTUKI As String = Date.Parse(dbReader("tb1_TUKI")).ToString("MM")
                    ' Val parses the leading number of each string into a Double, which is then
                    ' stored as Decimal; text with no leading number gives 0.
                    Dim AVAL1 As Decimal = Val(wG0F(0))
                    Dim AVAL2 As Decimal = Val(wG0F(1))
                    Dim AVAL3 As Decimal = Val(wG0F(2))
                    Dim AVAL4 As Decimal = Val(wG0F(3))
                    Dim BVAL1 As Decimal = Val(wG0F(16))
                    Dim BVAL2 As Decimal = Val(wG0F(17))
                    Dim CVAL1 As Decimal = Val(wG0F(4))
                    Dim CVAL2 As Decimal = Val(wG0F(5))
                    Dim CVAL3 As Decimal = Val(wG0F(6))
                    Dim CVAL4 As Decimal = Val(wG0F(7))
                    Dim CVAL5 As Decimal = Val(wG0F(8))
                    Dim CVAL6 As Decimal = Val(wG0F(9))
                    Dim CVAL7 As Decimal = Val(wG0F(10))
                    Dim CVAL8 As Decimal = Val(wG0F(11))
                    Dim CVAL9 As Decimal = Val(wG0F(12))
                    Dim CVAL10 As Decimal = Val(wG0F(13))
                    Dim CVAL11 As Decimal = Val(wG0F(14))
                    Dim CVAL12 As Decimal = Val(wG0F(15))

                    Dim DVAL1 As Decimal = Val(wG0F(18))
                    Dim DVAL2 As Decimal = Val(wG0F(19))
                    Dim EVAL1 As Decimal = Val(wG0F(20))
                    Dim EVAL2 As Decimal = Val(wG0F(24))
                    Dim EVAL3 As Decimal = Val(wG0F(28))
                    Dim FVAL1 As Decimal = Val(wG0F(21))
                    Dim FVAL2 As Decimal = Val(wG0F(25))
                    Dim GVAL1 As Decimal = Val(wG0F(22))
                    Dim GVAL2 As Decimal = Val(wG0F(26))
                    Dim HVAL1 As Decimal = Val(wG0F(23))
                    Dim HVAL2 As Decimal = Val(wG0F(27))

                    ' wVAL1 takes the two-months-back G0E071 and subtracts both the
                    ' three-months-back G0E071 and the previous month's G0F003. For example, 100 -
                    ' 40 - 25 = 35, and any missing row counts as 0.
                    Dim wVAL1 As Decimal = EVAL1 - EVAL2 - EVAL3
                    ' In month "06" the two-months-back figure is used on its own; in any other
                    ' month the three-months-back figure is subtracted from it. So with F values
                    ' 50 and 30, July gives 20 while June gives 50. wVAL3 and wVAL4 follow the
                    ' same rule for G0E140 and G0E086.
                    Dim wVAL2 As Decimal = If(wTUKI = "06", FVAL1, FVAL1 - FVAL2)
                    Dim wVAL3 As Decimal = If(wTUKI = "06", GVAL1, GVAL1 - GVAL2)
                    Dim wVAL4 As Decimal = If(wTUKI = "06", HVAL1, HVAL1 - HVAL2)


                    ' OUTCNT is advanced before the resize, so column OUTCNT is the new one. ReDim
                    ' Preserve can only grow the last dimension, so the first bound must stay 400
                    ' here to keep the earlier columns.
                    OUTCNT += 1
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Slots 0-3 identify the source row: NENDO and TUKI formatted as yyyy/MM/dd,
                    ' then the raw TCD and HCD values.
                    GETUERRW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If IsDBNull(dbReader("tb1_TUKI")) = False Then
                        GETUERRW(1, OUTCNT) = Date.Parse(dbReader("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = dbReader("tb1_TCD")
                    GETUERRW(3, OUTCNT) = dbReader("tb1_HCD")

                    ' Slots 4-6 label the column with the fixed value 61, the form name and the
                    ' first check code.
                    GETUERRW(4, OUTCNT) = 61
                    GETUERRW(5, OUTCNT) = "事業月報Ｆ表（１）"
                    GETUERRW(6, OUTCNT) = "EGF1001"

                    ' Check EGF1001: slot 90 shows G0F115 and slot 174 shows G0F116 from the same
                    ' row, and slot 258 is ○ only when the two are equal.
                    GETUERRW(90, OUTCNT) = Val(dbReader("tb1_G0F115")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(dbReader("tb1_G0F116")).ToString("#,0")
                    GETUERRW(258, OUTCNT) = If(dbReader("tb1_G0F115") = dbReader("tb1_G0F116"), "○", "△")

                    ' From here each check uses the code at n, the current value at n+84, the
                    ' expected value at n+168 and the mark at n+252. EGF1053 passes when G0F025 is
                    ' at least the tb2 value in AVAL1, so 120 against 100 gives ○ and 90 against
                    ' 100 gives △.
                    GETUERRW(10, OUTCNT) = "EGF1053"
                    GETUERRW(94, OUTCNT) = Val(dbReader("tb1_G0F025")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = AVAL1.ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(dbReader("tb1_G0F025") >= AVAL1, "○", "△")

                    GETUERRW(11, OUTCNT) = "EGF1054"
                    GETUERRW(95, OUTCNT) = Val(dbReader("tb1_G0F026")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = AVAL2.ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(dbReader("tb1_G0F026") >= AVAL2, "○", "△")

                    GETUERRW(12, OUTCNT) = "EGF1055"
                    GETUERRW(96, OUTCNT) = Val(dbReader("tb1_G0F027")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = AVAL3.ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(dbReader("tb1_G0F027") >= AVAL3, "○", "△")

                    GETUERRW(13, OUTCNT) = "EGF1056"
                    GETUERRW(97, OUTCNT) = Val(dbReader("tb1_G0F030")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = AVAL4.ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(dbReader("tb1_G0F030") >= AVAL4, "○", "△")

                    ' EGF1057 and EGF1058 compare against the tb3 values in BVAL1 and BVAL2
                    ' instead of tb2.
                    GETUERRW(14, OUTCNT) = "EGF1057"
                    GETUERRW(98, OUTCNT) = Val(dbReader("tb1_G0F036")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = BVAL1.ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(dbReader("tb1_G0F036") >= BVAL1, "○", "△")

                    GETUERRW(15, OUTCNT) = "EGF1058"
                    GETUERRW(99, OUTCNT) = Val(dbReader("tb1_G0F048")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = BVAL2.ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(dbReader("tb1_G0F048") >= BVAL2, "○", "△")

                    ' EGF1059 to EGF1074 compare the current-row columns against the twelve tb2
                    ' values held in CVAL1 to CVAL12, taken in order from wG0F 4 to 15.
                    GETUERRW(16, OUTCNT) = "EGF1059"
                    GETUERRW(100, OUTCNT) = Val(dbReader("tb1_G0F031")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = CVAL1.ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(dbReader("tb1_G0F031") >= CVAL1, "○", "△")

                    GETUERRW(17, OUTCNT) = "EGF1060"
                    GETUERRW(101, OUTCNT) = Val(dbReader("tb1_G0F032")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = CVAL2.ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(dbReader("tb1_G0F032") >= CVAL2, "○", "△")

                    GETUERRW(18, OUTCNT) = "EGF1061"
                    GETUERRW(102, OUTCNT) = Val(dbReader("tb1_G0F033")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = CVAL3.ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(dbReader("tb1_G0F033") >= CVAL3, "○", "△")

                    GETUERRW(19, OUTCNT) = "EGF1062"
                    GETUERRW(103, OUTCNT) = Val(dbReader("tb1_G0F034")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = CVAL4.ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(dbReader("tb1_G0F034") >= CVAL4, "○", "△")

                    GETUERRW(20, OUTCNT) = "EGF1064"
                    GETUERRW(104, OUTCNT) = Val(dbReader("tb1_G0F035")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = CVAL5.ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(dbReader("tb1_G0F035") >= CVAL5, "○", "△")

                    GETUERRW(21, OUTCNT) = "EGF1066"
                    GETUERRW(105, OUTCNT) = Val(dbReader("tb1_G0F036")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = CVAL6.ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(dbReader("tb1_G0F036") >= CVAL6, "○", "△")

                    GETUERRW(22, OUTCNT) = "EGF1067"
                    GETUERRW(106, OUTCNT) = Val(dbReader("tb1_G0F043")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = CVAL7.ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(dbReader("tb1_G0F043") >= CVAL7, "○", "△")

                    GETUERRW(23, OUTCNT) = "EGF1068"
                    GETUERRW(107, OUTCNT) = Val(dbReader("tb1_G0F044")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = CVAL8.ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(dbReader("tb1_G0F044") >= CVAL8, "○", "△")

                    GETUERRW(24, OUTCNT) = "EGF1069"
                    GETUERRW(108, OUTCNT) = Val(dbReader("tb1_G0F045")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = CVAL9.ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(dbReader("tb1_G0F045") >= CVAL9, "○", "△")

                    GETUERRW(25, OUTCNT) = "EGF1070"
                    GETUERRW(109, OUTCNT) = Val(dbReader("tb1_G0F046")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = CVAL10.ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(dbReader("tb1_G0F046") >= CVAL10, "○", "△")

                    GETUERRW(26, OUTCNT) = "EGF1072"
                    GETUERRW(110, OUTCNT) = Val(dbReader("tb1_G0F047")).ToString("#,0")
                    GETUERRW(194, OUTCNT) = CVAL11.ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(dbReader("tb1_G0F047") >= CVAL11, "○", "△")

                    GETUERRW(27, OUTCNT) = "EGF1074"
                    GETUERRW(111, OUTCNT) = Val(dbReader("tb1_G0F048")).ToString("#,0")
                    GETUERRW(195, OUTCNT) = CVAL12.ToString("#,0")
                    GETUERRW(279, OUTCNT) = If(dbReader("tb1_G0F048") >= CVAL12, "○", "△")

                    ' Slot 28 holds EGF1075 only when G0F034 is above 0 and is blank otherwise.
                    ' Its expected value is always shown as 0, and the mark tests G0F064 > 0
                    ' whether or not the code was set.
                    GETUERRW(28, OUTCNT) = If(dbReader("tb1_G0F034") > 0, "EGF1075", "")
                    GETUERRW(112, OUTCNT) = Val(dbReader("tb1_G0F064")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = (0).ToString("#,0")
                    GETUERRW(280, OUTCNT) = If(dbReader("tb1_G0F064") > 0, "○", "△")

                    ' Slot 29 and its three matching slots are written as blank for every column.
                    GETUERRW(29, OUTCNT) = ""
                    GETUERRW(113, OUTCNT) = ""
                    GETUERRW(197, OUTCNT) = ""
                    GETUERRW(281, OUTCNT) = ""

                    ' The slot 30 code depends on the month, stepping by five per month from
                    ' EGF1089 in July to EGF1139 in May. June gets no code, but its value,
                    ' expected value and mark are still written.
                    GETUERRW(30, OUTCNT) = If(wTUKI = "06", "",
                                          If(wTUKI = "07", "EGF1089",
                                          If(wTUKI = "08", "EGF1094",
                                          If(wTUKI = "09", "EGF1099",
                                          If(wTUKI = "10", "EGF1104",
                                          If(wTUKI = "11", "EGF1109",
                                          If(wTUKI = "12", "EGF1114",
                                          If(wTUKI = "01", "EGF1119",
                                          If(wTUKI = "02", "EGF1124",
                                          If(wTUKI = "03", "EGF1129",
                                          If(wTUKI = "04", "EGF1134",
                                          If(wTUKI = "05", "EGF1139", ""))))))))))))

                    ' Slot 114 shows G0F110 and slot 198 the derived wVAL1. The mark needs exact
                    ' equality, not the at-least rule used by the earlier checks.
                    GETUERRW(114, OUTCNT) = Val(dbReader("tb1_G0F110")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(wVAL1).ToString("#,0")
                    GETUERRW(282, OUTCNT) = If(dbReader("tb1_G0F110") = wVAL1, "○", "△")

                    ' Slots 31-33 use the same monthly stepping but include June, so for month
                    ' "08" they hold EGF1095, EGF1096 and EGF1097.
                    GETUERRW(31, OUTCNT) = If(wTUKI = "06", "EGF1085",
                                          If(wTUKI = "07", "EGF1090",
                                          If(wTUKI = "08", "EGF1095",
                                          If(wTUKI = "09", "EGF1100",
                                          If(wTUKI = "10", "EGF1105",
                                          If(wTUKI = "11", "EGF1110",
                                          If(wTUKI = "12", "EGF1115",
                                          If(wTUKI = "01", "EGF1120",
                                          If(wTUKI = "02", "EGF1125",
                                          If(wTUKI = "03", "EGF1130",
                                          If(wTUKI = "04", "EGF1135",
                                          If(wTUKI = "05", "EGF1140", ""))))))))))))


                    ' G0F021 must equal wVAL2, the month-dependent G0E081 figure.
                    GETUERRW(115, OUTCNT) = Val(dbReader("tb1_G0F021")).ToString("#,0")
                    GETUERRW(199, OUTCNT) = Val(wVAL2).ToString("#,0")
                    GETUERRW(283, OUTCNT) = If(dbReader("tb1_G0F021") = wVAL2, "○", "△")

                    GETUERRW(32, OUTCNT) = If(wTUKI = "06", "EGF1086",
                                          If(wTUKI = "07", "EGF1091",
                                          If(wTUKI = "08", "EGF1096",
                                          If(wTUKI = "09", "EGF1101",
                                          If(wTUKI = "10", "EGF1106",
                                          If(wTUKI = "11", "EGF1111",
                                          If(wTUKI = "12", "EGF1116",
                                          If(wTUKI = "01", "EGF1121",
                                          If(wTUKI = "02", "EGF1126",
                                          If(wTUKI = "03", "EGF1131",
                                          If(wTUKI = "04", "EGF1136",
                                          If(wTUKI = "05", "EGF1141", ""))))))))))))

                    ' G0F116 is tested for equality with wVAL3, which is built from G0E140.
                    GETUERRW(116, OUTCNT) = Val(dbReader("tb1_G0F116")).ToString("#,0")
                    GETUERRW(200, OUTCNT) = Val(wVAL3).ToString("#,0")
                    GETUERRW(284, OUTCNT) = If(dbReader("tb1_G0F116") = wVAL3, "○", "△")


                    GETUERRW(33, OUTCNT) = If(wTUKI = "06", "EGF1087",
                                          If(wTUKI = "07", "EGF1092",
                                          If(wTUKI = "08", "EGF1097",
                                          If(wTUKI = "09", "EGF1102",
                                          If(wTUKI = "10", "EGF1107",
                                          If(wTUKI = "11", "EGF1112",
                                          If(wTUKI = "12", "EGF1117",
                                          If(wTUKI = "01", "EGF1122",
                                          If(wTUKI = "02", "EGF1127",
                                          If(wTUKI = "03", "EGF1132",
                                          If(wTUKI = "04", "EGF1137",
                                          If(wTUKI = "05", "EGF1142", ""))))))))))))

                    ' G0F048 is tested for equality with wVAL4, which is built from G0E086.
                    GETUERRW(117, OUTCNT) = Val(dbReader("tb1_G0F048")).ToString("#,0")
                    GETUERRW(201, OUTCNT) = Val(wVAL4).ToString("#,0")
                    GETUERRW(285, OUTCNT) = If(dbReader("tb1_G0F048") = wVAL4, "○", "△")


                Loop
            End If

            ' Setting the reader to Nothing after disposing of it tells the Finally block there is
            ' nothing left to release.
            dbReader.Dispose()
            dbReader = Nothing

        Catch ex As Exception
            ' Any failure is rethrown with the method name added to the front of the message and
            ' the original kept as the inner exception. Columns already written to GETUERRW, and
            ' the matching OUTCNT increments, stay in place.
            Throw New Exception("CHKGF11_3 " + ex.Message, ex)
        Finally
            ' This runs on both paths; on failure, this is where the reader gets disposed of.
            If IsNothing(dbReader) = False Then
                dbReader.Dispose()
                dbReader = Nothing
            End If
        End Try

        Return True
    End Function

End Class
