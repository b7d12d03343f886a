' Builds fixed-width output records for insurers of one prefecture over a range of years. Each
' record is appended as a new column of the shared JISYFDW array, and OUTCNT counts the records.
' DJOY07011FZ06 selects qualifying summary rows from JISY08F121Z. For each row it runs two more
' queries on the same NENDO, TCD and HCD: one collects J0161 from fifteen DIV slices of that
' table, the other collects nine columns of JISY08F122Z. Every value is turned into fixed-width
' text before it is stored. DigitCodeFJH30 checks the numeric codes that are placed unquoted into
' the SQL, and nothing here resets JISYFDW or OUTCNT, so successive calls keep appending.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every qualifying row has been appended. On any database or format failure
    ''' it throws instead, so a caller never receives False. BETWEEN compares the start and end
    ''' years as text, inclusive at both ends. The prefecture number must pass DigitCodeFJH30, and
    ''' an empty insurer number selects all insurers of that prefecture.
    ''' </summary>
    Public Function DJOY07011FZ06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim drXX As System.Data.Odbc.OdbcDataReader = Nothing
        Dim drXX2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQL2 As String = ""

        ' The main query lists the summary columns copied into fields 47 and 77 to 85 of each
        ' record, plus the key columns tb1_NENDO, tb1_TCD and tb1_HCD that the detail queries
        ' below filter on.
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0016 As tb1_J0016"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        SQL = SQL & " from JISY08F121Z As tb1 "

        ' Both branches apply the same filters: DIV 30, an insurer master row with the same HCD
        ' and TCD, J_FPD equal to 1 in 報告マスタ, and HCD outside 901 to 914. The second branch also
        ' narrows the result to a single HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled, so an input a'b becomes 'a''b' in the
            ' SQL. The prefecture code goes in unquoted, and DigitCodeFJH30 throws before any
            ' query runs if it contains a non-digit.
            SQL = SQL & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & DigitCodeFJH30(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                    & "  and   tb1.DIV=30" _
                    & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer number passes the same digit check, so " 12 " becomes 12 and "1x" throws
            ' ArgumentException.
            SQL = SQL & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & DigitCodeFJH30(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                    & "   and   tb1.HCD=" & DigitCodeFJH30(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
                    & "   and   tb1.DIV=30" _
                    & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07011FZ06 = False

        Try

            ' The returned reader is read forward once, row by row, and the Finally block disposes
            ' it.
            drXX = dbj.ExecuteSql2(SQL)

            If drXX.HasRows Then
                Do Until drXX.Read() = False

                    ' NENDO is converted to Date so both detail queries can reuse it as a
                    ' yyyy/MM/dd literal in the same form.
                    Dim wk_nendo As Date = CType(drXX("tb1_NENDO"), Date)

                    SQL2 = ""
                    ' Fifteen aliases of the same table are joined on NENDO, TCD and HCD, and each
                    ' alias is limited to one DIV. The single result row therefore carries J0161
                    ' from every slice side by side.
                    SQL2 = SQL2 & "SELECT t1.J0161 As t1_J0161,t2.J0161 As t2_J0161,t3.J0161 As t3_J0161,t4.J0161 As t4_J0161,t5.J0161 As t5_J0161,t6.J0161 As t6_J0161,t7.J0161 As t7_J0161,t8.J0161 As t8_J0161,t9.J0161 As t9_J0161,t10.J0161 As t10_J0161,t11.J0161 As t11_J0161,t12.J0161 As t12_J0161,t13.J0161 As t13_J0161,t14.J0161 As t14_J0161,t15.J0161 As t15_J0161"
                    SQL2 = SQL2 & " FROM JISY08F121Z As t1,JISY08F121Z As t2,JISY08F121Z As t3,JISY08F121Z As t4,JISY08F121Z As t5,JISY08F121Z As t6,JISY08F121Z As t7,JISY08F121Z As t8,JISY08F121Z As t9,JISY08F121Z As t10,JISY08F121Z As t11,JISY08F121Z As t12,JISY08F121Z As t13,JISY08F121Z As t14,JISY08F121Z As t15"

                    ' These are inner joins, so if the row for any one of the fifteen DIV values
                    ' is absent, the whole result is empty and all fifteen slots stay "0".
                    SQL2 = SQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
                                    & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
                                    & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
                                    & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
                                    & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
                                    & " AND t1.NENDO = t7.NENDO AND t1.TCD   = t7.TCD AND t1.HCD   = t7.HCD" _
                                    & " AND t1.NENDO = t8.NENDO AND t1.TCD   = t8.TCD AND t1.HCD   = t8.HCD" _
                                    & " AND t1.NENDO = t9.NENDO AND t1.TCD   = t9.TCD AND t1.HCD   = t9.HCD" _
                                    & " AND t1.NENDO = t10.NENDO AND t1.TCD   = t10.TCD AND t1.HCD   = t10.HCD" _
                                    & " AND t1.NENDO = t11.NENDO AND t1.TCD   = t11.TCD AND t1.HCD   = t11.HCD" _
                                    & " AND t1.NENDO = t12.NENDO AND t1.TCD   = t12.TCD AND t1.HCD   = t12.HCD" _
                                    & " AND t1.NENDO = t13.NENDO AND t1.TCD   = t13.TCD AND t1.HCD   = t13.HCD" _
                                    & " AND t1.NENDO = t14.NENDO AND t1.TCD   = t14.TCD AND t1.HCD   = t14.HCD" _
                                    & " AND t1.NENDO = t15.NENDO AND t1.TCD   = t15.TCD AND t1.HCD   = t15.HCD" _
                                    & " AND  t1.NENDO='" & wk_nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & drXX("tb1_TCD") & " AND t1.HCD=" & drXX("tb1_HCD")
                    ' The DIV sums run from 16 to 30: t1 is 01+15 = 16 and t15 is 15+15 = 30. The
                    ' t15 slice has the same keys and DIV as the row the main query returned.
                    SQL2 = SQL2 & " AND t1.DIV=01+15 AND t2.DIV=02+15 AND t3.DIV=03+15 AND t4.DIV=04+15 AND t5.DIV=05+15 AND t6.DIV=06+15 AND t7.DIV=07+15 AND t8.DIV=08+15 AND t9.DIV=09+15 AND t10.DIV=10+15 AND t11.DIV=11+15 AND t12.DIV=12+15 AND t13.DIV=13+15 AND t14.DIV=14+15 AND t15.DIV=15+15"

                    ' The previous detail reader is disposed before the next query replaces it, so
                    ' at most one detail reader stays open alongside drXX.
                    If drXX2 IsNot Nothing Then drXX2.Dispose()
                    drXX2 = dbj.ExecuteSql2(SQL2)

                    ' Declared inside the loop so every slot starts as "0" for each row and no
                    ' value carries over from the previous insurer. Slots 0 to 14 are used.
                    Dim ArrayJ0161(15) As String
                    For k As Integer = 0 To 14
                        ArrayJ0161(k) = "0"
                    Next

                    ' Only the first result row is read, and NULL columns keep their "0".
                    If drXX2.HasRows Then
                        drXX2.Read()
                        If IsDBNull(drXX2("t1_J0161")) = False Then ArrayJ0161(0) = drXX2("t1_J0161")
                        If IsDBNull(drXX2("t2_J0161")) = False Then ArrayJ0161(1) = drXX2("t2_J0161")
                        If IsDBNull(drXX2("t3_J0161")) = False Then ArrayJ0161(2) = drXX2("t3_J0161")
                        If IsDBNull(drXX2("t4_J0161")) = False Then ArrayJ0161(3) = drXX2("t4_J0161")
                        If IsDBNull(drXX2("t5_J0161")) = False Then ArrayJ0161(4) = drXX2("t5_J0161")
                        If IsDBNull(drXX2("t6_J0161")) = False Then ArrayJ0161(5) = drXX2("t6_J0161")
                        If IsDBNull(drXX2("t7_J0161")) = False Then ArrayJ0161(6) = drXX2("t7_J0161")
                        If IsDBNull(drXX2("t8_J0161")) = False Then ArrayJ0161(7) = drXX2("t8_J0161")
                        If IsDBNull(drXX2("t9_J0161")) = False Then ArrayJ0161(8) = drXX2("t9_J0161")
                        If IsDBNull(drXX2("t10_J0161")) = False Then ArrayJ0161(9) = drXX2("t10_J0161")
                        If IsDBNull(drXX2("t11_J0161")) = False Then ArrayJ0161(10) = drXX2("t11_J0161")
                        If IsDBNull(drXX2("t12_J0161")) = False Then ArrayJ0161(11) = drXX2("t12_J0161")
                        If IsDBNull(drXX2("t13_J0161")) = False Then ArrayJ0161(12) = drXX2("t13_J0161")
                        If IsDBNull(drXX2("t14_J0161")) = False Then ArrayJ0161(13) = drXX2("t14_J0161")
                        If IsDBNull(drXX2("t15_J0161")) = False Then ArrayJ0161(14) = drXX2("t15_J0161")
                    End If

                    ' Reads nine columns of JISY08F122Z for the same keys. J2311 goes to slot 0,
                    ' J2501 to J2506 fill slots 1 to 6, and J2508 and J2509 take slots 7 and 8.
                    SQL2 = ""
                    SQL2 = SQL2 & "SELECT t1.J2311 As t1_J2311,t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    SQL2 = SQL2 & " FROM JISY08F122Z As t1"
                    SQL2 = SQL2 & " WHERE  t1.NENDO='" & wk_nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & drXX("tb1_TCD") & " AND t1.HCD=" & drXX("tb1_HCD")

                    If drXX2 IsNot Nothing Then drXX2.Dispose()
                    drXX2 = dbj.ExecuteSql2(SQL2)

                    ' Follows the same pattern as ArrayJ0161. The array is new for each row and
                    ' slots 0 to 8 start as "0", so a missing row or a NULL column leaves "0".
                    Dim ArrayJ2501(9) As String
                    For k As Integer = 0 To 8
                        ArrayJ2501(k) = "0"
                    Next

                    If drXX2.HasRows Then
                        drXX2.Read()
                        If IsDBNull(drXX2("t1_J2311")) = False Then ArrayJ2501(0) = drXX2("t1_J2311")
                        If IsDBNull(drXX2("t1_J2501")) = False Then ArrayJ2501(1) = drXX2("t1_J2501")
                        If IsDBNull(drXX2("t1_J2502")) = False Then ArrayJ2501(2) = drXX2("t1_J2502")
                        If IsDBNull(drXX2("t1_J2503")) = False Then ArrayJ2501(3) = drXX2("t1_J2503")
                        If IsDBNull(drXX2("t1_J2504")) = False Then ArrayJ2501(4) = drXX2("t1_J2504")
                        If IsDBNull(drXX2("t1_J2505")) = False Then ArrayJ2501(5) = drXX2("t1_J2505")
                        If IsDBNull(drXX2("t1_J2506")) = False Then ArrayJ2501(6) = drXX2("t1_J2506")
                        If IsDBNull(drXX2("t1_J2508")) = False Then ArrayJ2501(7) = drXX2("t1_J2508")
                        If IsDBNull(drXX2("t1_J2509")) = False Then ArrayJ2501(8) = drXX2("t1_J2509")
                    End If

                    ' z01 to z15 become fields 86 to 100 below, and a01 to a09 become fields 101
                    ' to 109.
                    Dim z01 As String = ArrayJ0161(0)
                    Dim z02 As String = ArrayJ0161(1)
                    Dim z03 As String = ArrayJ0161(2)
                    Dim z04 As String = ArrayJ0161(3)
                    Dim z05 As String = ArrayJ0161(4)
                    Dim z06 As String = ArrayJ0161(5)
                    Dim z07 As String = ArrayJ0161(6)
                    Dim z08 As String = ArrayJ0161(7)
                    Dim z09 As String = ArrayJ0161(8)
                    Dim z10 As String = ArrayJ0161(9)
                    Dim z11 As String = ArrayJ0161(10)
                    Dim z12 As String = ArrayJ0161(11)
                    Dim z13 As String = ArrayJ0161(12)
                    Dim z14 As String = ArrayJ0161(13)
                    Dim z15 As String = ArrayJ0161(14)

                    Dim a01 As String = ArrayJ2501(0)
                    Dim a02 As String = ArrayJ2501(1)
                    Dim a03 As String = ArrayJ2501(2)
                    Dim a04 As String = ArrayJ2501(3)
                    Dim a05 As String = ArrayJ2501(4)
                    Dim a06 As String = ArrayJ2501(5)
                    Dim a07 As String = ArrayJ2501(6)
                    Dim a08 As String = ArrayJ2501(7)
                    Dim a09 As String = ArrayJ2501(8)

                    ' OUTCNT is raised first, and ReDim Preserve widens only the last dimension.
                    ' Earlier records are kept, and the field dimension stays at 0 to 200.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Writes the two-digit year of NENDO, TCD padded to two digits and HCD padded
                    ' to three. For example, TCD 7 gives "07" and HCD 12 gives "012".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(drXX("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(drXX("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(drXX("tb1_HCD")).ToString("000")
                    ' The fixed "06" and today's date in yyMMdd are identical for every record of
                    ' one run. The date field differs when the same data is run on another day.
                    JISYFDW(3, OUTCNT) = "06"
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' The insurer master is looked up by HCD and TCD as in the
                    ' queries, and formatted to one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & drXX("tb1_HCD") & " and TCD=" & drXX("tb1_TCD"))).ToString("0")
                    ' Field 6 is a blank filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = "".PadRight(84)

                    '固有項目
                    JISYFDW(47, OUTCNT) = If(LenB(drXX("tb1_J0001")) < 10, drXX("tb1_J0001") & "".PadRight(10 - LenB(drXX("tb1_J0001"))), drXX("tb1_J0001"))
                    ' Each numeric field is 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value padded to twelve
                    ' digits. So 1234 gives "0000000001234" and -1234 gives "-000000001234", and
                    ' fractions are rounded away by the integer format.
                    JISYFDW(77, OUTCNT) = If(drXX("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(drXX("tb1_J0011"))).ToString("000000000000")
                    JISYFDW(78, OUTCNT) = If(drXX("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(drXX("tb1_J0012"))).ToString("000000000000")
                    JISYFDW(79, OUTCNT) = If(drXX("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(drXX("tb1_J0013"))).ToString("000000000000")
                    JISYFDW(80, OUTCNT) = If(drXX("tb1_J0014") >= 0, "0", "-") & Math.Abs(Decimal.Parse(drXX("tb1_J0014"))).ToString("000000000000")
                    JISYFDW(81, OUTCNT) = If(drXX("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(drXX("tb1_J0015"))).ToString("000000000000")
                    JISYFDW(82, OUTCNT) = If(drXX("tb1_J0016") >= 0, "0", "-") & Math.Abs(Decimal.Parse(drXX("tb1_J0016"))).ToString("000000000000")
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as digits. For example, 0.12345 becomes 12345 and is written
                    ' "0000000012345".
                    JISYFDW(83, OUTCNT) = If(drXX("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(drXX("tb1_J0017") * 100000)).ToString("000000000000")
                    JISYFDW(84, OUTCNT) = If(drXX("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(drXX("tb1_J0018"))).ToString("000000000000")
                    JISYFDW(85, OUTCNT) = If(drXX("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(drXX("tb1_J0019"))).ToString("000000000000")

                    ' If the detail row was missing or a column was null, the z or a value is
                    ' still "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(z01 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z01)).ToString("000000000000")
                    JISYFDW(87, OUTCNT) = If(z02 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z02)).ToString("000000000000")
                    JISYFDW(88, OUTCNT) = If(z03 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z03)).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = If(z04 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z04)).ToString("000000000000")
                    JISYFDW(90, OUTCNT) = If(z05 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z05)).ToString("000000000000")
                    JISYFDW(91, OUTCNT) = If(z06 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z06)).ToString("000000000000")
                    JISYFDW(92, OUTCNT) = If(z07 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z07)).ToString("000000000000")
                    JISYFDW(93, OUTCNT) = If(z08 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z08)).ToString("000000000000")
                    JISYFDW(94, OUTCNT) = If(z09 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z09)).ToString("000000000000")
                    JISYFDW(95, OUTCNT) = If(z10 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z10)).ToString("000000000000")
                    JISYFDW(96, OUTCNT) = If(z11 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z11)).ToString("000000000000")
                    JISYFDW(97, OUTCNT) = If(z12 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z12)).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = If(z13 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z13)).ToString("000000000000")
                    JISYFDW(99, OUTCNT) = If(z14 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z14)).ToString("000000000000")
                    JISYFDW(100, OUTCNT) = If(z15 >= 0, "0", "-") & Math.Abs(Decimal.Parse(z15)).ToString("000000000000")
                    JISYFDW(101, OUTCNT) = If(a01 >= 0, "0", "-") & Math.Abs(Decimal.Parse(a01)).ToString("000000000000")
                    JISYFDW(102, OUTCNT) = If(a02 >= 0, "0", "-") & Math.Abs(Decimal.Parse(a02)).ToString("000000000000")
                    JISYFDW(103, OUTCNT) = If(a03 >= 0, "0", "-") & Math.Abs(Decimal.Parse(a03)).ToString("000000000000")
                    JISYFDW(104, OUTCNT) = If(a04 >= 0, "0", "-") & Math.Abs(Decimal.Parse(a04)).ToString("000000000000")
                    JISYFDW(105, OUTCNT) = If(a05 >= 0, "0", "-") & Math.Abs(Decimal.Parse(a05)).ToString("000000000000")
                    JISYFDW(106, OUTCNT) = If(a06 >= 0, "0", "-") & Math.Abs(Decimal.Parse(a06)).ToString("000000000000")
                    JISYFDW(107, OUTCNT) = If(a07 >= 0, "0", "-") & Math.Abs(Decimal.Parse(a07)).ToString("000000000000")
                    JISYFDW(108, OUTCNT) = If(a08 >= 0, "0", "-") & Math.Abs(Decimal.Parse(a08)).ToString("000000000000")
                    JISYFDW(109, OUTCNT) = If(a09 >= 0, "0", "-") & Math.Abs(Decimal.Parse(a09)).ToString("000000000000")

                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOY07011FZ06 " & ex.Message, ex)
        Finally
            If drXX2 IsNot Nothing Then drXX2.Dispose()
            ' Runs on success and on failure. It disposes the readers.
            If drXX Is Nothing = False Then drXX.Dispose()
        End Try

        ' Reached only when no exception left the Try block. This includes the case where the main
        ' query returned no rows and nothing was appended.
        DJOY07011FZ06 = True

    End Function

    ''' <summary>
    ''' Accepts a code made only of the digits 0 to 9 after surrounding whitespace is trimmed, and
    ''' returns the trimmed text for callers to place unquoted into SQL. Null throws
    ''' ArgumentNullException. Empty or whitespace-only input, or any non-digit such as in "1-2",
    ''' throws ArgumentException.
    ''' </summary>
    Private Shared Function DigitCodeFJH30(ByVal value As String) As String
        If value Is Nothing Then Throw New ArgumentNullException("value")
        Dim trimmed As String = value.Trim()
        If trimmed.Length = 0 Then Throw New ArgumentException("value")
        For Each c As Char In trimmed
            ' Char comparison follows code order, so full-width digits, signs and decimal points
            ' fall outside "0" to "9" and are rejected.
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("value")
        Next
        Return trimmed
    End Function

End Class
