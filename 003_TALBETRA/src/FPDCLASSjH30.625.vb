' Builds fixed-layout output records of kind "07" from the JISY08F111 table. An outer query picks
' the DIV 28 rows for a year range and a prefecture code, optionally narrowed to one insurer. For
' each such row, a second query fetches the six rows with DIV 29 to 34 that share its year, TCD
' and HCD, and returns them side by side as one joined row. The outer row and the six breakdown
' rows are turned into padded labels and signed 13-character amounts. Each record is appended as a
' new column of the class-level array JISYFDW, whose last used column is kept in OUTCNT. Both
' readers come from dbj.ExecuteSql2 and are closed in the Finally block, and any failure is
' rethrown with the function name added in front of its message.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True once every qualifying outer row has been appended. The year bounds are compared
    ''' as quoted text, with any single quote doubled. The prefecture and insurer numbers pass
    ''' through Val, so "13" becomes 13, " 7x" becomes 7 and non-numeric text becomes 0. An empty
    ''' insurer number drops the HCD equality, so every insurer of the prefecture that passes the
    ''' other filters is included.
    ''' </summary>
    Function DJOY07032F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Holds the year of the current outer row; it keys the breakdown query for that row.
        Dim dm年度 As Date

        ' adoR1 walks the outer DIV 28 rows, while adoR2 is reopened once per outer row for its
        ' breakdown rows, so both readers are open at the same time inside the loop.
        Dim adoR1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim adoR2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim adoSQL1 As String = ""
        Dim adoSQL2 As String = ""

        ' The outer query reads the label column J0001 and the amount columns J0011 to J0015 and
        ' J0017 to J0019; the breakdown query later reads the same nine columns from each of its
        ' six aliases.
        adoSQL1 = "Select "
        adoSQL1 = adoSQL1 & " tb1.NENDO As tb1_NENDO"
        adoSQL1 = adoSQL1 & ", tb1.TCD As tb1_TCD"
        adoSQL1 = adoSQL1 & ", tb1.HCD As tb1_HCD"
        adoSQL1 = adoSQL1 & ", tb1.J0001 As tb1_J0001"
        adoSQL1 = adoSQL1 & ", tb1.J0011 As tb1_J0011"
        adoSQL1 = adoSQL1 & ", tb1.J0012 As tb1_J0012"
        adoSQL1 = adoSQL1 & ", tb1.J0013 As tb1_J0013"
        adoSQL1 = adoSQL1 & ", tb1.J0014 As tb1_J0014"
        adoSQL1 = adoSQL1 & ", tb1.J0015 As tb1_J0015"
        adoSQL1 = adoSQL1 & ", tb1.J0017 As tb1_J0017"
        adoSQL1 = adoSQL1 & ", tb1.J0018 As tb1_J0018"
        adoSQL1 = adoSQL1 & ", tb1.J0019 As tb1_J0019"
        adoSQL1 = adoSQL1 & ", tb1.NENDO  As tb1_NENDO "
        adoSQL1 = adoSQL1 & ", tb1.TCD  As tb1_TCD "
        adoSQL1 = adoSQL1 & ", tb1.HCD  As tb1_HCD "
        adoSQL1 = adoSQL1 & " from JISY08F111 As tb1 "

        ' Both branches apply the same conditions: the year range, the prefecture, DIV 28, an
        ' insurer present in 保険者マスタ under the same TCD, a 報告マスタ entry whose J_FPD is 1, and an HCD
        ' outside 901 to 914. A pair with no 報告マスタ row makes the subquery return NULL, and NULL =
        ' 1 is not true, so that pair is left out.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            adoSQL1 = adoSQL1 & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and  " _
            & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
            & "  and  " _
            & " tb1.DIV=28" _
            & " and  " _
            & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
            & " tb1.HCD and TCD=tb1.TCD) " _
            & " and " _
            & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  " _
            & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' With an insurer number given, HCD is pinned to the Val of that number, so "012"
            ' matches HCD 12.
            adoSQL1 = adoSQL1 & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
           & "  and  " _
            & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
           & "  and  " _
            & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
            & "  and  " _
            & " tb1.DIV=28" _
            & " and  " _
            & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
            & " tb1.HCD and TCD=tb1.TCD) " _
            & " and " _
            & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
            & " and  " _
            & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Starts as False; True is assigned only after the Try block finishes without an
        ' exception.
        DJOY07032F07 = False
        Try
            ' The outer reader is read forward only, one qualifying DIV 28 row per pass of the
            ' loop.
            adoR1 = dbj.ExecuteSql2(adoSQL1)
            If adoR1.HasRows Then
                ' Each pass appends exactly one output column, so the number of columns added
                ' equals the number of outer rows read.
                Do Until adoR1.Read = False
                    ' The year column is converted to Date implicitly under Option Strict Off. It
                    ' is then written back as yyyy/MM/dd text to match t1.NENDO in the breakdown
                    ' query.
                    dm年度 = adoR1("tb1_NENDO")
                    adoSQL2 = ""
                    ' Selects the nine columns from each of the six aliases t1 to t6, each with an
                    ' alias prefix, so one joined row carries all six breakdown rows.
                    adoSQL2 = adoSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    adoSQL2 = adoSQL2 & " FROM JISY08F111 As t1,JISY08F111 As t2,JISY08F111 As t3,JISY08F111 As t4,JISY08F111 As t5,JISY08F111 As t6"
                    ' Joins six aliases of the same table on year, TCD and HCD so that the
                    ' breakdown rows line up in one row. TCD and HCD are taken from the outer row
                    ' and concatenated without quotes.
                    adoSQL2 = adoSQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & _
                                " t1.NENDO='" & dm年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & adoR1("tb1_TCD") & " AND t1.HCD=" & adoR1("tb1_HCD")
                    ' The DIV values are written as sums: 01+28 is 29 for t1, and so on up to
                    ' 06+28, which is 34 for t6, so breakdown row k sits at DIV 28 + k. If any one
                    ' of the six DIV rows is absent, the inner join returns no row at all.
                    adoSQL2 = adoSQL2 & " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    ' Closes the previous pass's breakdown reader before opening the next one;
                    ' without this, every outer row would leave a reader open until the Finally
                    ' block.
                    If adoR2 IsNot Nothing Then adoR2.Dispose()
                    adoR2 = dbj.ExecuteSql2(adoSQL2)
                    ' work has 55 slots, numbered 0 to 54. Slot (k - 1) * 9 + c holds column c of
                    ' breakdown row k. Column c is 0 for J0001, 1 to 5 for J0011 to J0015, 6 for
                    ' J0017, 7 for J0018 and 8 for J0019. Example: t3_J0012 has k = 3 and c = 2,
                    ' so it lands in slot 20.
                    Dim work(54) As String
                    ' Seeds the listed slots with "0" before any read. The label slots 0, 9, 18,
                    ' 27, 36 and 45 are not in the list, so they stay Nothing unless the joined
                    ' row supplies a value.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        work(k0) = "0"
                    Next
                    ' Only the first joined row is read. When the join returns nothing, every
                    ' amount slot stays "0" and is written as zero; a null breakdown column is
                    ' written as zero the same way.
                    If adoR2.Read Then
                        ' t1 fills slots 0 to 8, and each later alias shifts the range by nine, so
                        ' t6 ends at slot 53.
                        If Not (IsDBNull(adoR2("t1_J0001"))) Then work(0) = adoR2("t1_J0001")
                        If Not (IsDBNull(adoR2("t1_J0011"))) Then work(1) = adoR2("t1_J0011")
                        If Not (IsDBNull(adoR2("t1_J0012"))) Then work(2) = adoR2("t1_J0012")
                        If Not (IsDBNull(adoR2("t1_J0013"))) Then work(3) = adoR2("t1_J0013")
                        If Not (IsDBNull(adoR2("t1_J0014"))) Then work(4) = adoR2("t1_J0014")
                        If Not (IsDBNull(adoR2("t1_J0015"))) Then work(5) = adoR2("t1_J0015")
                        If Not (IsDBNull(adoR2("t1_J0017"))) Then work(6) = adoR2("t1_J0017")
                        If Not (IsDBNull(adoR2("t1_J0018"))) Then work(7) = adoR2("t1_J0018")
                        If Not (IsDBNull(adoR2("t1_J0019"))) Then work(8) = adoR2("t1_J0019")
                        If Not (IsDBNull(adoR2("t2_J0001"))) Then work(9) = adoR2("t2_J0001")
                        If Not (IsDBNull(adoR2("t2_J0011"))) Then work(10) = adoR2("t2_J0011")
                        If Not (IsDBNull(adoR2("t2_J0012"))) Then work(11) = adoR2("t2_J0012")
                        If Not (IsDBNull(adoR2("t2_J0013"))) Then work(12) = adoR2("t2_J0013")
                        If Not (IsDBNull(adoR2("t2_J0014"))) Then work(13) = adoR2("t2_J0014")
                        If Not (IsDBNull(adoR2("t2_J0015"))) Then work(14) = adoR2("t2_J0015")
                        If Not (IsDBNull(adoR2("t2_J0017"))) Then work(15) = adoR2("t2_J0017")
                        If Not (IsDBNull(adoR2("t2_J0018"))) Then work(16) = adoR2("t2_J0018")
                        If Not (IsDBNull(adoR2("t2_J0019"))) Then work(17) = adoR2("t2_J0019")
                        If Not (IsDBNull(adoR2("t3_J0001"))) Then work(18) = adoR2("t3_J0001")
                        If Not (IsDBNull(adoR2("t3_J0011"))) Then work(19) = adoR2("t3_J0011")
                        If Not (IsDBNull(adoR2("t3_J0012"))) Then work(20) = adoR2("t3_J0012")
                        If Not (IsDBNull(adoR2("t3_J0013"))) Then work(21) = adoR2("t3_J0013")
                        If Not (IsDBNull(adoR2("t3_J0014"))) Then work(22) = adoR2("t3_J0014")
                        If Not (IsDBNull(adoR2("t3_J0015"))) Then work(23) = adoR2("t3_J0015")
                        If Not (IsDBNull(adoR2("t3_J0017"))) Then work(24) = adoR2("t3_J0017")
                        If Not (IsDBNull(adoR2("t3_J0018"))) Then work(25) = adoR2("t3_J0018")
                        If Not (IsDBNull(adoR2("t3_J0019"))) Then work(26) = adoR2("t3_J0019")
                        If Not (IsDBNull(adoR2("t4_J0001"))) Then work(27) = adoR2("t4_J0001")
                        If Not (IsDBNull(adoR2("t4_J0011"))) Then work(28) = adoR2("t4_J0011")
                        If Not (IsDBNull(adoR2("t4_J0012"))) Then work(29) = adoR2("t4_J0012")
                        If Not (IsDBNull(adoR2("t4_J0013"))) Then work(30) = adoR2("t4_J0013")
                        If Not (IsDBNull(adoR2("t4_J0014"))) Then work(31) = adoR2("t4_J0014")
                        If Not (IsDBNull(adoR2("t4_J0015"))) Then work(32) = adoR2("t4_J0015")
                        If Not (IsDBNull(adoR2("t4_J0017"))) Then work(33) = adoR2("t4_J0017")
                        If Not (IsDBNull(adoR2("t4_J0018"))) Then work(34) = adoR2("t4_J0018")
                        If Not (IsDBNull(adoR2("t4_J0019"))) Then work(35) = adoR2("t4_J0019")
                        If Not (IsDBNull(adoR2("t5_J0001"))) Then work(36) = adoR2("t5_J0001")
                        If Not (IsDBNull(adoR2("t5_J0011"))) Then work(37) = adoR2("t5_J0011")
                        If Not (IsDBNull(adoR2("t5_J0012"))) Then work(38) = adoR2("t5_J0012")
                        If Not (IsDBNull(adoR2("t5_J0013"))) Then work(39) = adoR2("t5_J0013")
                        If Not (IsDBNull(adoR2("t5_J0014"))) Then work(40) = adoR2("t5_J0014")
                        If Not (IsDBNull(adoR2("t5_J0015"))) Then work(41) = adoR2("t5_J0015")
                        If Not (IsDBNull(adoR2("t5_J0017"))) Then work(42) = adoR2("t5_J0017")
                        If Not (IsDBNull(adoR2("t5_J0018"))) Then work(43) = adoR2("t5_J0018")
                        If Not (IsDBNull(adoR2("t5_J0019"))) Then work(44) = adoR2("t5_J0019")
                        If Not (IsDBNull(adoR2("t6_J0001"))) Then work(45) = adoR2("t6_J0001")
                        If Not (IsDBNull(adoR2("t6_J0011"))) Then work(46) = adoR2("t6_J0011")
                        If Not (IsDBNull(adoR2("t6_J0012"))) Then work(47) = adoR2("t6_J0012")
                        If Not (IsDBNull(adoR2("t6_J0013"))) Then work(48) = adoR2("t6_J0013")
                        If Not (IsDBNull(adoR2("t6_J0014"))) Then work(49) = adoR2("t6_J0014")
                        If Not (IsDBNull(adoR2("t6_J0015"))) Then work(50) = adoR2("t6_J0015")
                        If Not (IsDBNull(adoR2("t6_J0017"))) Then work(51) = adoR2("t6_J0017")
                        If Not (IsDBNull(adoR2("t6_J0018"))) Then work(52) = adoR2("t6_J0018")
                        If Not (IsDBNull(adoR2("t6_J0019"))) Then work(53) = adoR2("t6_J0019")
                    End If
                    ' Renames the slots as 摘要 d b 1, where d is c + 1 and b is k - 1 from the slot
                    ' layout. For example, 摘要321 means c = 2 and k = 3, which is slot 20. Names
                    ' ending in 01 therefore belong to t1, and names ending in 51 belong to t6.
                    Dim 摘要101 As String = work(0)
                    Dim 摘要111 As String = work(9)
                    Dim 摘要121 As String = work(18)
                    Dim 摘要131 As String = work(27)
                    Dim 摘要141 As String = work(36)
                    Dim 摘要151 As String = work(45)
                    Dim 摘要201 As String = work(1)
                    Dim 摘要211 As String = work(10)
                    Dim 摘要221 As String = work(19)
                    Dim 摘要231 As String = work(28)
                    Dim 摘要241 As String = work(37)
                    Dim 摘要251 As String = work(46)
                    Dim 摘要301 As String = work(2)
                    Dim 摘要311 As String = work(11)
                    Dim 摘要321 As String = work(20)
                    Dim 摘要331 As String = work(29)
                    Dim 摘要341 As String = work(38)
                    Dim 摘要351 As String = work(47)
                    Dim 摘要401 As String = work(3)
                    Dim 摘要411 As String = work(12)
                    Dim 摘要421 As String = work(21)
                    Dim 摘要431 As String = work(30)
                    Dim 摘要441 As String = work(39)
                    Dim 摘要451 As String = work(48)
                    Dim 摘要501 As String = work(4)
                    Dim 摘要511 As String = work(13)
                    Dim 摘要521 As String = work(22)
                    Dim 摘要531 As String = work(31)
                    Dim 摘要541 As String = work(40)
                    Dim 摘要551 As String = work(49)
                    Dim 摘要601 As String = work(5)
                    Dim 摘要611 As String = work(14)
                    Dim 摘要621 As String = work(23)
                    Dim 摘要631 As String = work(32)
                    Dim 摘要641 As String = work(41)
                    Dim 摘要651 As String = work(50)
                    Dim 摘要701 As String = work(6)
                    Dim 摘要711 As String = work(15)
                    Dim 摘要721 As String = work(24)
                    Dim 摘要731 As String = work(33)
                    Dim 摘要741 As String = work(42)
                    Dim 摘要751 As String = work(51)
                    Dim 摘要801 As String = work(7)
                    Dim 摘要811 As String = work(16)
                    Dim 摘要821 As String = work(25)
                    Dim 摘要831 As String = work(34)
                    Dim 摘要841 As String = work(43)
                    Dim 摘要851 As String = work(52)
                    Dim 摘要901 As String = work(8)
                    Dim 摘要911 As String = work(17)
                    Dim 摘要921 As String = work(26)
                    Dim 摘要931 As String = work(35)
                    Dim 摘要941 As String = work(44)
                    Dim 摘要951 As String = work(53)

                    ' OUTCNT is advanced before it is used, and it is class state that is not
                    ' reset here. The first record of this call therefore goes to the column after
                    ' whatever OUTCNT held on entry, and successive calls keep appending.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, which is why records run
                    ' along the second index. The array becomes 201 fields (0 to 200) by OUTCNT +
                    ' 1 columns, and the earlier columns are kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 keeps only the last two digits of the year of NENDO, through the yy
                    ' format. The value is parsed again from its text form here.
                    JISYFDW(0, OUTCNT) = Date.Parse(adoR1("tb1_NENDO")).ToString("yy")
                    ' Fields 1 and 2 are zero-padded codes: TCD 7 becomes "07" and HCD 12 becomes
                    ' "012". Wider values keep all of their digits.
                    JISYFDW(1, OUTCNT) = Val(adoR1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(adoR1("tb1_HCD")).ToString("000")
                    ' Field 3 is the fixed record kind "07"; field 4 is today's date in yyMMdd
                    ' form.
                    JISYFDW(3, OUTCNT) = "07"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer kind is looked up in 保険者マスタ by HCD and TCD, as the query
                    ' filters pair HCD with TCD. Val turns empty or non-numeric text into 0,
                    ' written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & adoR1("tb1_HCD") & " and TCD=" & adoR1("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 blanks. Fields 7 to 46, 54 to 76 and 133 to 200 are
                    ' not assigned by this function.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Field 47 is the outer row's J0001, padded on the right with blanks up to a
                    ' width of 10 as measured by LenB. Text that already measures 10 or more is
                    ' kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(adoR1("tb1_J0001")) < 10, adoR1("tb1_J0001") & New String(" ", 10 - LenB(adoR1("tb1_J0001"))), adoR1("tb1_J0001"))
                    ' Fields 77 to 84 encode J0011 to J0015 and J0017 to J0019 of the outer row as
                    ' one sign character plus 12 digits, with "0" for zero or more and "-" for
                    ' less. For example, -1234 gives "-000000001234" and 56 gives "0000000000056".
                    ' The custom format rounds away any fraction and writes more than 12 digits if
                    ' the value needs them.
                    JISYFDW(77, OUTCNT) = If(adoR1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(adoR1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(adoR1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(adoR1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(adoR1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0015"))).ToString("000000000000"))
                    ' Only the J0017 position is multiplied by 100000 before formatting, which
                    ' keeps five decimal places as whole digits. For example, 0.12345 becomes
                    ' "0000000012345".
                    JISYFDW(82, OUTCNT) = If(adoR1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(adoR1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(adoR1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(adoR1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(adoR1("tb1_J0019"))).ToString("000000000000"))
                    ' Fields 48 to 53 hold the J0001 labels of breakdown rows t1 to t6, padded
                    ' like field 47; t1 goes to field 48.
                    JISYFDW(48, OUTCNT) = If(LenB(摘要101) < 10, 摘要101 & New String(" ", 10 - LenB(摘要101)), 摘要101)
                    ' Breakdown row k fills fields 85 + 8 * (k - 1) to 92 + 8 * (k - 1), in the
                    ' same column order as fields 77 to 84. The 摘要 strings are compared with 0
                    ' numerically under Option Strict Off, so a seeded "0" takes the "0" branch
                    ' and becomes "0000000000000".
                    JISYFDW(85, OUTCNT) = If(摘要201 >= 0, "0" & Math.Abs(Decimal.Parse(摘要201)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要201)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(摘要301 >= 0, "0" & Math.Abs(Decimal.Parse(摘要301)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要301)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(摘要401 >= 0, "0" & Math.Abs(Decimal.Parse(摘要401)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要401)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(摘要501 >= 0, "0" & Math.Abs(Decimal.Parse(摘要501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要501)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(摘要601 >= 0, "0" & Math.Abs(Decimal.Parse(摘要601)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要601)).ToString("000000000000"))
                    ' The J0017 position of every breakdown row is scaled by 100000, the same as
                    ' field 82.
                    JISYFDW(90, OUTCNT) = If(摘要701 >= 0, "0" & Math.Abs(Decimal.Parse(摘要701 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要701 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(摘要801 >= 0, "0" & Math.Abs(Decimal.Parse(摘要801)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要801)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(摘要901 >= 0, "0" & Math.Abs(Decimal.Parse(摘要901)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要901)).ToString("000000000000"))
                    ' t2 writes its label to field 49 and its amounts to fields 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(摘要111) < 10, 摘要111 & New String(" ", 10 - LenB(摘要111)), 摘要111)
                    JISYFDW(93, OUTCNT) = If(摘要211 >= 0, "0" & Math.Abs(Decimal.Parse(摘要211)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要211)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(摘要311 >= 0, "0" & Math.Abs(Decimal.Parse(摘要311)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要311)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(摘要411 >= 0, "0" & Math.Abs(Decimal.Parse(摘要411)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要411)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(摘要511 >= 0, "0" & Math.Abs(Decimal.Parse(摘要511)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要511)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(摘要611 >= 0, "0" & Math.Abs(Decimal.Parse(摘要611)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要611)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(摘要711 >= 0, "0" & Math.Abs(Decimal.Parse(摘要711 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要711 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(摘要811 >= 0, "0" & Math.Abs(Decimal.Parse(摘要811)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要811)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(摘要911 >= 0, "0" & Math.Abs(Decimal.Parse(摘要911)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要911)).ToString("000000000000"))
                    ' t3 writes its label to field 50 and its amounts to fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(摘要121) < 10, 摘要121 & New String(" ", 10 - LenB(摘要121)), 摘要121)
                    JISYFDW(101, OUTCNT) = If(摘要221 >= 0, "0" & Math.Abs(Decimal.Parse(摘要221)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要221)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(摘要321 >= 0, "0" & Math.Abs(Decimal.Parse(摘要321)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要321)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(摘要421 >= 0, "0" & Math.Abs(Decimal.Parse(摘要421)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要421)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(摘要521 >= 0, "0" & Math.Abs(Decimal.Parse(摘要521)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要521)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(摘要621 >= 0, "0" & Math.Abs(Decimal.Parse(摘要621)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要621)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(摘要721 >= 0, "0" & Math.Abs(Decimal.Parse(摘要721 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要721 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(摘要821 >= 0, "0" & Math.Abs(Decimal.Parse(摘要821)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要821)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(摘要921 >= 0, "0" & Math.Abs(Decimal.Parse(摘要921)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要921)).ToString("000000000000"))
                    ' t4 writes its label to field 51 and its amounts to fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(摘要131) < 10, 摘要131 & New String(" ", 10 - LenB(摘要131)), 摘要131)
                    JISYFDW(109, OUTCNT) = If(摘要231 >= 0, "0" & Math.Abs(Decimal.Parse(摘要231)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要231)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(摘要331 >= 0, "0" & Math.Abs(Decimal.Parse(摘要331)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要331)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(摘要431 >= 0, "0" & Math.Abs(Decimal.Parse(摘要431)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要431)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(摘要531 >= 0, "0" & Math.Abs(Decimal.Parse(摘要531)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要531)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(摘要631 >= 0, "0" & Math.Abs(Decimal.Parse(摘要631)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要631)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(摘要731 >= 0, "0" & Math.Abs(Decimal.Parse(摘要731 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要731 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(摘要831 >= 0, "0" & Math.Abs(Decimal.Parse(摘要831)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要831)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(摘要931 >= 0, "0" & Math.Abs(Decimal.Parse(摘要931)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要931)).ToString("000000000000"))
                    ' t5 writes its label to field 52 and its amounts to fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(摘要141) < 10, 摘要141 & New String(" ", 10 - LenB(摘要141)), 摘要141)
                    JISYFDW(117, OUTCNT) = If(摘要241 >= 0, "0" & Math.Abs(Decimal.Parse(摘要241)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要241)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(摘要341 >= 0, "0" & Math.Abs(Decimal.Parse(摘要341)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要341)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(摘要441 >= 0, "0" & Math.Abs(Decimal.Parse(摘要441)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要441)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(摘要541 >= 0, "0" & Math.Abs(Decimal.Parse(摘要541)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要541)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(摘要641 >= 0, "0" & Math.Abs(Decimal.Parse(摘要641)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要641)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(摘要741 >= 0, "0" & Math.Abs(Decimal.Parse(摘要741 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要741 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(摘要841 >= 0, "0" & Math.Abs(Decimal.Parse(摘要841)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要841)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(摘要941 >= 0, "0" & Math.Abs(Decimal.Parse(摘要941)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要941)).ToString("000000000000"))
                    ' t6 writes its label to field 53 and its amounts to fields 125 to 132, the
                    ' last field this function sets.
                    JISYFDW(53, OUTCNT) = If(LenB(摘要151) < 10, 摘要151 & New String(" ", 10 - LenB(摘要151)), 摘要151)
                    JISYFDW(125, OUTCNT) = If(摘要251 >= 0, "0" & Math.Abs(Decimal.Parse(摘要251)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要251)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(摘要351 >= 0, "0" & Math.Abs(Decimal.Parse(摘要351)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要351)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(摘要451 >= 0, "0" & Math.Abs(Decimal.Parse(摘要451)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要451)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(摘要551 >= 0, "0" & Math.Abs(Decimal.Parse(摘要551)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要551)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(摘要651 >= 0, "0" & Math.Abs(Decimal.Parse(摘要651)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要651)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(摘要751 >= 0, "0" & Math.Abs(Decimal.Parse(摘要751 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要751 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(摘要851 >= 0, "0" & Math.Abs(Decimal.Parse(摘要851)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要851)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(摘要951 >= 0, "0" & Math.Abs(Decimal.Parse(摘要951)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(摘要951)).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' Wraps any failure, whether from a query, a conversion or Refer2, with the function
            ' name in front of the message and the original exception kept as InnerException. The
            ' Finally block still closes both readers.
            Throw New Exception("DJOY07032F07 " & ex.Message, ex)
        Finally
            ' adoR2 is closed before adoR1. Both Nothing checks cover an exception raised before a
            ' reader was opened.
            If adoR2 IsNot Nothing Then adoR2.Dispose()
            If Not adoR1 Is Nothing Then adoR1.Dispose()
        End Try

        ' Reached only when the Try block completed, because failures leave through the rethrow.
        ' Callers therefore see either True or an exception. Columns appended before a failure
        ' remain in JISYFDW, and OUTCNT stays advanced.
        DJOY07032F07 = True
    End Function
End Class
