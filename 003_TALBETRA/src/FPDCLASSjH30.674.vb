' Builds fixed-width output rows from the table JISY08KF741 for a range of years, one prefecture
' and optionally one insurer. An outer query picks the DIV 28 rows that pass the master-table
' filters. For each of those rows, while the outer reader stays open, a second query fetches the
' six matching section rows (DIV 29 to 34) with the same year, prefecture, insurer and KBN. Each
' outer row then becomes one new column of the shared JISYFDW array: header fields, the outer
' row's own text and amounts, and the six sections' text and amounts as signed 13-character
' strings. OUTCNT is advanced by one per row.
Imports TALBETRA.DBCtrl
Imports TALBETRA.WEBCtrl

Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30
    '-----------------------------------------------------------------------------------------
    Public Function DJOY070411F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Outer reader over the DIV 28 rows; it stays open for the whole loop and is disposed in
        ' Finally.
        Dim dr広域 As OdbcDataReader = Nothing
        ' Reader for the per-row section query; it is replaced on every loop pass and disposed in
        ' Finally.
        Dim dr As OdbcDataReader = Nothing
        ' The outer SQL is built before the Try block, so a parse failure while building it
        ' escapes without the function-name prefix that the Catch adds.
        Dim Sql As String = ""
        Dim wk_Sql As String = ""

        ' The tb1_J0001 to tb1_J0019 columns feed fields 47 and 77 to 84 of each output row, and
        ' tb1_KBN is carried into the section query.
        Sql = "Select "
        Sql += " tb1.NENDO As tb1_NENDO"                '年度
        Sql += ", tb1.TCD As tb1_TCD"          '都道府県
        Sql += ", tb1.HCD As tb1_HCD"            '保険者
        Sql += ", tb1.J0001 As tb1_J0001"                 '職員給与費等明細表 給料・職員手当等 27 款人件費　
        Sql += ", tb1.J0011 As tb1_J0011"                 '職員給与費等明細表 給料・職員手当等 28 項職員費　
        Sql += ", tb1.J0012 As tb1_J0012"                 '職員給与費等明細表 給料・職員手当等 29 目給料　
        Sql += ", tb1.J0013 As tb1_J0013"                 '職員給与費等明細表 給料・職員手当等 30 目職員手当等　
        Sql += ", tb1.J0014 As tb1_J0014"                 '職員給与費等明細表 給料・職員手当等 31 目退職手当組合負担金　
        Sql += ", tb1.J0015 As tb1_J0015"                 '職員給与費等明細表 給料・職員手当等 32 目退職手当　(退職給与積立金を含む額)
        Sql += ", tb1.J0017 As tb1_J0017"                 '職員給与費等明細表 給料・職員手当等 33 目恩給及び退職年金
        Sql += ", tb1.J0018 As tb1_J0018"                 '職員給与費等明細表 給料・職員手当等 34 目児童手当・差額支給分
        Sql += ", tb1.J0019 As tb1_J0019"                 '職員給与費等明細表 給料・職員手当等 35 目戦傷病者等就労給与金
        Sql += ", tb1.NENDO  As tb1_NENDO "
        Sql += ", tb1.TCD  As tb1_TCD "
        Sql += ", tb1.HCD  As tb1_HCD "
        Sql += ", tb1.KBN  As tb1_KBN "
        Sql += " from JISY08KF741 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; otherwise the only
        ' added condition is the HCD equality in the Else branch.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Doubling each single quote keeps a quote in the year text inside the SQL literal
            ' instead of ending it.
            Sql += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            ' Long.Parse drops leading zeros, so "01" becomes 1 and TCD is matched as a number; an
            ' empty or non-numeric prefecture throws FormatException here.
            Sql += "   and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            Sql += "  and   tb1.DIV=28" '区分
            ' Keeps only rows whose insurer is registered in 保険者マスタ under the same prefecture.
            Sql += " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' When 報告マスタ has no row for the pair, the subquery gives NULL, which is not equal to
            ' 1, so the row is dropped.
            Sql += " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' Insurer codes 901 to 914 are excluded by text comparison with the quoted codes.
            Sql += " and  " &
                  "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " &
                  "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " &
                  "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            Sql += "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            Sql += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            Sql += "   and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()
            ' The insurer number goes through the same Long.Parse conversion, so "005" matches HCD
            ' 5, and a non-numeric value throws before the query runs.
            Sql += "   and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString()
            Sql += "   and   tb1.DIV=28" '区分
            Sql += " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            Sql += " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            Sql += " and  " &
                  "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " &
                  "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " &
                  "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            Sql += "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If
        ' This initial False is overwritten by Return True. Any run that finishes returns True,
        ' even one that adds no rows, and a failure throws instead of returning False.
        DJOY070411F07 = False
        Try
            dr広域 = dbj.ExecuteSql2(Sql)
            ' With no matching rows the loop is skipped, and JISYFDW and OUTCNT are left as they
            ' were.
            If dr広域.HasRows = True Then
                Do While dr広域.Read()
                    ' NENDO is turned into a Date so that it can be re-rendered as text in the
                    ' section query below.
                    Dim NEN As Date = CDate(dr広域!tb1_NENDO)

                    wk_Sql = ""
                    ' The 54 selected columns are nine per section in the same order for t1 to t6,
                    ' and the read-out below depends on this order.
                    wk_Sql += "SELECT "
                    wk_Sql += "t1.J0001 As t1_J0001,"
                    wk_Sql += "t1.J0011 As t1_J0011,"
                    wk_Sql += "t1.J0012 As t1_J0012,"
                    wk_Sql += "t1.J0013 As t1_J0013,"
                    wk_Sql += "t1.J0014 As t1_J0014,"
                    wk_Sql += "t1.J0015 As t1_J0015,"
                    wk_Sql += "t1.J0017 As t1_J0017,"
                    wk_Sql += "t1.J0018 As t1_J0018,"
                    wk_Sql += "t1.J0019 As t1_J0019,"

                    wk_Sql += "t2.J0001 As t2_J0001,"
                    wk_Sql += "t2.J0011 As t2_J0011,"
                    wk_Sql += "t2.J0012 As t2_J0012,"
                    wk_Sql += "t2.J0013 As t2_J0013,"
                    wk_Sql += "t2.J0014 As t2_J0014,"
                    wk_Sql += "t2.J0015 As t2_J0015,"
                    wk_Sql += "t2.J0017 As t2_J0017,"
                    wk_Sql += "t2.J0018 As t2_J0018,"
                    wk_Sql += "t2.J0019 As t2_J0019,"

                    wk_Sql += "t3.J0001 As t3_J0001,"
                    wk_Sql += "t3.J0011 As t3_J0011,"
                    wk_Sql += "t3.J0012 As t3_J0012,"
                    wk_Sql += "t3.J0013 As t3_J0013,"
                    wk_Sql += "t3.J0014 As t3_J0014,"
                    wk_Sql += "t3.J0015 As t3_J0015,"
                    wk_Sql += "t3.J0017 As t3_J0017,"
                    wk_Sql += "t3.J0018 As t3_J0018,"
                    wk_Sql += "t3.J0019 As t3_J0019,"

                    wk_Sql += "t4.J0001 As t4_J0001,"
                    wk_Sql += "t4.J0011 As t4_J0011,"
                    wk_Sql += "t4.J0012 As t4_J0012,"
                    wk_Sql += "t4.J0013 As t4_J0013,"
                    wk_Sql += "t4.J0014 As t4_J0014,"
                    wk_Sql += "t4.J0015 As t4_J0015,"
                    wk_Sql += "t4.J0017 As t4_J0017,"
                    wk_Sql += "t4.J0018 As t4_J0018,"
                    wk_Sql += "t4.J0019 As t4_J0019,"

                    wk_Sql += "t5.J0001 As t5_J0001,"
                    wk_Sql += "t5.J0011 As t5_J0011,"
                    wk_Sql += "t5.J0012 As t5_J0012,"
                    wk_Sql += "t5.J0013 As t5_J0013,"
                    wk_Sql += "t5.J0014 As t5_J0014,"
                    wk_Sql += "t5.J0015 As t5_J0015,"
                    wk_Sql += "t5.J0017 As t5_J0017,"
                    wk_Sql += "t5.J0018 As t5_J0018,"
                    wk_Sql += "t5.J0019 As t5_J0019,"

                    wk_Sql += "t6.J0001 As t6_J0001,"
                    wk_Sql += "t6.J0011 As t6_J0011,"
                    wk_Sql += "t6.J0012 As t6_J0012,"
                    wk_Sql += "t6.J0013 As t6_J0013,"
                    wk_Sql += "t6.J0014 As t6_J0014,"
                    wk_Sql += "t6.J0015 As t6_J0015,"
                    wk_Sql += "t6.J0017 As t6_J0017,"
                    wk_Sql += "t6.J0018 As t6_J0018,"
                    wk_Sql += "t6.J0019 As t6_J0019"

                    ' The same table is joined to itself six times, once for each section row of
                    ' the same key.
                    wk_Sql += " FROM JISY08KF741 As t1,JISY08KF741 As t2,JISY08KF741 As t3,JISY08KF741 As t4,JISY08KF741 As t5,JISY08KF741 As t6"
                    ' These are inner joins on NENDO, TCD, HCD and KBN, so if any one of the six
                    ' DIV rows is missing, the query returns no row at all. The "/" in the date
                    ' format is the current culture's date separator.
                    wk_Sql += " WHERE " &
                          "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND " &
                          "t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND " &
                          "t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND " &
                          "t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND " &
                          "t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND " &
                          " t1.NENDO='" & NEN.ToString("yyyy/MM/dd") & "'"
                    ' TCD and HCD are inserted unquoted as they were read from the outer row, so
                    ' they are compared as numbers, as in the outer query.
                    wk_Sql += " AND t1.TCD=" & dr広域!tb1_TCD
                    wk_Sql += " AND t1.HCD=" & dr広域!tb1_HCD
                    ' KBN comes back from the outer row and is quoted again with its quotes
                    ' doubled.
                    wk_Sql += " AND t1.KBN   = '" & Replace(Convert.ToString(dr広域!tb1_KBN), "'", "''") & "'"
                    ' The database evaluates 01+28 as 29, so section k is matched to DIV 28+k,
                    ' giving DIV 29 for t1 through DIV 34 for t6.
                    wk_Sql += " AND t1.DIV=01+28"
                    wk_Sql += " AND t2.DIV=02+28"
                    wk_Sql += " AND t3.DIV=03+28"
                    wk_Sql += " AND t4.DIV=04+28"
                    wk_Sql += " AND t5.DIV=05+28"
                    wk_Sql += " AND t6.DIV=06+28"

                    ' The previous pass's reader is disposed before the variable is reused, so at
                    ' most one section reader is open beside the outer reader.
                    If dr IsNot Nothing Then dr.Dispose()
                    dr = dbj.ExecuteSql2(wk_Sql)

                    ' The array holds 55 slots, indexed 0 to 54. Section k column j sits at slot
                    ' (k-1)*9+j, where j runs 0 for J0001, 1 to 5 for J0011 to J0015, 6 for J0017,
                    ' 7 for J0018 and 8 for J0019. For example, t3_J0014 goes to slot 2*9+4 = 22.
                    Dim _STR(54) As String
                    ' Only the slots with j = 1 to 5, 7 and 8 start as "0". The J0001 slots (0, 9
                    ' through 45), the J0017 slots (6, 15 through 51) and slot 54 are not in the
                    ' list and start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        _STR(k) = "0"
                    Next

                    ' Only the first row is read. If a DIV occurs more than once for the key, the
                    ' join multiplies rows and the extra rows are ignored. With no row or a NULL
                    ' column, the slot keeps its start value ("0" for the amounts).
                    If dr.HasRows = True AndAlso dr.Read() Then
                        ' Assigning the reader value to a String slot converts it to text; the
                        ' numeric text is parsed again when the fields are formatted.
                        If IsDBNull(dr!t1_J0001) = False Then _STR(0) = dr!t1_J0001
                        If IsDBNull(dr!t1_J0011) = False Then _STR(1) = dr!t1_J0011
                        If IsDBNull(dr!t1_J0012) = False Then _STR(2) = dr!t1_J0012
                        If IsDBNull(dr!t1_J0013) = False Then _STR(3) = dr!t1_J0013
                        If IsDBNull(dr!t1_J0014) = False Then _STR(4) = dr!t1_J0014
                        If IsDBNull(dr!t1_J0015) = False Then _STR(5) = dr!t1_J0015
                        If IsDBNull(dr!t1_J0017) = False Then _STR(6) = dr!t1_J0017
                        If IsDBNull(dr!t1_J0018) = False Then _STR(7) = dr!t1_J0018
                        If IsDBNull(dr!t1_J0019) = False Then _STR(8) = dr!t1_J0019

                        If IsDBNull(dr!t2_J0001) = False Then _STR(9) = dr!t2_J0001
                        If IsDBNull(dr!t2_J0011) = False Then _STR(10) = dr!t2_J0011
                        If IsDBNull(dr!t2_J0012) = False Then _STR(11) = dr!t2_J0012
                        If IsDBNull(dr!t2_J0013) = False Then _STR(12) = dr!t2_J0013
                        If IsDBNull(dr!t2_J0014) = False Then _STR(13) = dr!t2_J0014
                        If IsDBNull(dr!t2_J0015) = False Then _STR(14) = dr!t2_J0015
                        If IsDBNull(dr!t2_J0017) = False Then _STR(15) = dr!t2_J0017
                        If IsDBNull(dr!t2_J0018) = False Then _STR(16) = dr!t2_J0018
                        If IsDBNull(dr!t2_J0019) = False Then _STR(17) = dr!t2_J0019

                        If IsDBNull(dr!t3_J0001) = False Then _STR(18) = dr!t3_J0001
                        If IsDBNull(dr!t3_J0011) = False Then _STR(19) = dr!t3_J0011
                        If IsDBNull(dr!t3_J0012) = False Then _STR(20) = dr!t3_J0012
                        If IsDBNull(dr!t3_J0013) = False Then _STR(21) = dr!t3_J0013
                        If IsDBNull(dr!t3_J0014) = False Then _STR(22) = dr!t3_J0014
                        If IsDBNull(dr!t3_J0015) = False Then _STR(23) = dr!t3_J0015
                        If IsDBNull(dr!t3_J0017) = False Then _STR(24) = dr!t3_J0017
                        If IsDBNull(dr!t3_J0018) = False Then _STR(25) = dr!t3_J0018
                        If IsDBNull(dr!t3_J0019) = False Then _STR(26) = dr!t3_J0019

                        If IsDBNull(dr!t4_J0001) = False Then _STR(27) = dr!t4_J0001
                        If IsDBNull(dr!t4_J0011) = False Then _STR(28) = dr!t4_J0011
                        If IsDBNull(dr!t4_J0012) = False Then _STR(29) = dr!t4_J0012
                        If IsDBNull(dr!t4_J0013) = False Then _STR(30) = dr!t4_J0013
                        If IsDBNull(dr!t4_J0014) = False Then _STR(31) = dr!t4_J0014
                        If IsDBNull(dr!t4_J0015) = False Then _STR(32) = dr!t4_J0015
                        If IsDBNull(dr!t4_J0017) = False Then _STR(33) = dr!t4_J0017
                        If IsDBNull(dr!t4_J0018) = False Then _STR(34) = dr!t4_J0018
                        If IsDBNull(dr!t4_J0019) = False Then _STR(35) = dr!t4_J0019

                        If IsDBNull(dr!t5_J0001) = False Then _STR(36) = dr!t5_J0001
                        If IsDBNull(dr!t5_J0011) = False Then _STR(37) = dr!t5_J0011
                        If IsDBNull(dr!t5_J0012) = False Then _STR(38) = dr!t5_J0012
                        If IsDBNull(dr!t5_J0013) = False Then _STR(39) = dr!t5_J0013
                        If IsDBNull(dr!t5_J0014) = False Then _STR(40) = dr!t5_J0014
                        If IsDBNull(dr!t5_J0015) = False Then _STR(41) = dr!t5_J0015
                        If IsDBNull(dr!t5_J0017) = False Then _STR(42) = dr!t5_J0017
                        If IsDBNull(dr!t5_J0018) = False Then _STR(43) = dr!t5_J0018
                        If IsDBNull(dr!t5_J0019) = False Then _STR(44) = dr!t5_J0019

                        ' Section 6 fills slots 45 to 53, the last ones used; slot 54 is never
                        ' written.
                        If IsDBNull(dr!t6_J0001) = False Then _STR(45) = dr!t6_J0001
                        If IsDBNull(dr!t6_J0011) = False Then _STR(46) = dr!t6_J0011
                        If IsDBNull(dr!t6_J0012) = False Then _STR(47) = dr!t6_J0012
                        If IsDBNull(dr!t6_J0013) = False Then _STR(48) = dr!t6_J0013
                        If IsDBNull(dr!t6_J0014) = False Then _STR(49) = dr!t6_J0014
                        If IsDBNull(dr!t6_J0015) = False Then _STR(50) = dr!t6_J0015
                        If IsDBNull(dr!t6_J0017) = False Then _STR(51) = dr!t6_J0017
                        If IsDBNull(dr!t6_J0018) = False Then _STR(52) = dr!t6_J0018
                        If IsDBNull(dr!t6_J0019) = False Then _STR(53) = dr!t6_J0019
                    End If

                    ' These locals name the slots by column and section, for example J0011_3 =
                    ' _STR(2*9+1) = _STR(19).
                    Dim J0001_1 As String = _STR(0)
                    Dim J0001_2 As String = _STR(9)
                    Dim J0001_3 As String = _STR(18)
                    Dim J0001_4 As String = _STR(27)
                    Dim J0001_5 As String = _STR(36)
                    Dim J0001_6 As String = _STR(45)

                    Dim J0011_1 As String = _STR(1)
                    Dim J0011_2 As String = _STR(10)
                    Dim J0011_3 As String = _STR(19)
                    Dim J0011_4 As String = _STR(28)
                    Dim J0011_5 As String = _STR(37)
                    Dim J0011_6 As String = _STR(46)

                    Dim J0012_1 As String = _STR(2)
                    Dim J0012_2 As String = _STR(11)
                    Dim J0012_3 As String = _STR(20)
                    Dim J0012_4 As String = _STR(29)
                    Dim J0012_5 As String = _STR(38)
                    Dim J0012_6 As String = _STR(47)

                    Dim J0013_1 As String = _STR(3)
                    Dim J0013_2 As String = _STR(12)
                    Dim J0013_3 As String = _STR(21)
                    Dim J0013_4 As String = _STR(30)
                    Dim J0013_5 As String = _STR(39)
                    Dim J0013_6 As String = _STR(48)

                    Dim J0014_1 As String = _STR(4)
                    Dim J0014_2 As String = _STR(13)
                    Dim J0014_3 As String = _STR(22)
                    Dim J0014_4 As String = _STR(31)
                    Dim J0014_5 As String = _STR(40)
                    Dim J0014_6 As String = _STR(49)

                    Dim J0015_1 As String = _STR(5)
                    Dim J0015_2 As String = _STR(14)
                    Dim J0015_3 As String = _STR(23)
                    Dim J0015_4 As String = _STR(32)
                    Dim J0015_5 As String = _STR(41)
                    Dim J0015_6 As String = _STR(50)

                    Dim J0017_1 As String = _STR(6)
                    Dim J0017_2 As String = _STR(15)
                    Dim J0017_3 As String = _STR(24)
                    Dim J0017_4 As String = _STR(33)
                    Dim J0017_5 As String = _STR(42)
                    Dim J0017_6 As String = _STR(51)

                    Dim J0018_1 As String = _STR(7)
                    Dim J0018_2 As String = _STR(16)
                    Dim J0018_3 As String = _STR(25)
                    Dim J0018_4 As String = _STR(34)
                    Dim J0018_5 As String = _STR(43)
                    Dim J0018_6 As String = _STR(52)

                    Dim J0019_1 As String = _STR(8)
                    Dim J0019_2 As String = _STR(17)
                    Dim J0019_3 As String = _STR(26)
                    Dim J0019_4 As String = _STR(35)
                    Dim J0019_5 As String = _STR(44)
                    Dim J0019_6 As String = _STR(53)

                    ' OUTCNT is not local to this function, so the rows added here continue after
                    ' any rows already in JISYFDW, and the new row goes at the incremented index.
                    OUTCNT += 1
                    ' Preserve keeps the earlier rows. Only the last dimension may change under
                    ' Preserve, so each row keeps fields 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year of the row's NENDO.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dr広域!tb1_NENDO).ToString("yy")
                    ' Val turns the prefecture into a number, and "00" pads it to two digits, so 1
                    ' becomes "01" and 13 stays "13".
                    JISYFDW(1, OUTCNT) = Val(dr広域!tb1_TCD).ToString("00")
                    ' The insurer is padded to three digits, so 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(dr広域!tb1_HCD).ToString("000")
                    ' Field 3 is the constant "07" in every row this function writes.
                    JISYFDW(3, OUTCNT) = "07"
                    ' Field 4 is the run date as yyMMdd, not a value from the data, so reruns on
                    ' different days give different rows.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' DIV is looked up by HCD and TCD, and Val turns a non-numeric result into 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr広域!tb1_HCD & " and TCD=" & dr広域!tb1_TCD)).ToString("0")
                    ' Field 6 is 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' The outer row's J0001 text is padded on the right with spaces to a width of
                    ' 10 as measured by LenB. A value already 10 or longer passes through uncut.
                    ' Fields 48 to 53 get the same padding for sections 1 to 6.
                    JISYFDW(47, OUTCNT) = If(LenB(dr広域!tb1_J0001) < 10, dr広域!tb1_J0001 & Space(10 - LenB(dr広域!tb1_J0001)), dr広域!tb1_J0001)

                    ' Each amount becomes a sign character plus 12 digits: "0" when the value is
                    ' zero or more, "-" when negative. So 1234 gives "0000000001234" and -1234
                    ' gives "-000000001234". The format rounds off any fraction and does not cut
                    ' values longer than 12 digits. Fields 77 to 84 take J0011 to J0019 of the
                    ' outer row in that order.
                    JISYFDW(77, OUTCNT) = If(dr広域!tb1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(dr広域!tb1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr広域!tb1_J0011)).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr広域!tb1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(dr広域!tb1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr広域!tb1_J0012)).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr広域!tb1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(dr広域!tb1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr広域!tb1_J0013)).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr広域!tb1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(dr広域!tb1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr広域!tb1_J0014)).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr広域!tb1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(dr広域!tb1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr広域!tb1_J0015)).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 1.5 is written as
                    ' "0000000150000"; the sign test still uses the unscaled value.
                    JISYFDW(82, OUTCNT) = If(dr広域!tb1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(dr広域!tb1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr広域!tb1_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dr広域!tb1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(dr広域!tb1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr広域!tb1_J0018)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr広域!tb1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(dr広域!tb1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr広域!tb1_J0019)).ToString("000000000000"))

                    ' Section 1's J0001 text goes to field 48 with the same padding to 10.
                    JISYFDW(48, OUTCNT) = If(LenB(J0001_1) < 10, J0001_1 & Space(10 - LenB(J0001_1)), J0001_1)
                    ' Section k fills fields 85+(k-1)*8 to 92+(k-1)*8, so section 1 is 85 to 92
                    ' and section 6 is 125 to 132. A missing section row or a NULL amount leaves
                    ' the slot at "0", written as zero.
                    JISYFDW(85, OUTCNT) = If(J0011_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_1)).ToString("000000000000"))
                    ' Comparing the string slot with 0 converts it to a number, so a slot left at
                    ' "0" takes the first branch and gives thirteen zeros.
                    JISYFDW(86, OUTCNT) = If(J0012_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J0013_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J0014_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J0015_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_1)).ToString("000000000000"))
                    ' Section 1's J0017 gets the same 100000 scaling as field 82, here into field
                    ' 90.
                    JISYFDW(90, OUTCNT) = If(J0017_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_1 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J0018_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_1)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(J0019_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_1)).ToString("000000000000"))

                    ' Section 2 fills field 49 and fields 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(J0001_2) < 10, J0001_2 & Space(10 - LenB(J0001_2)), J0001_2)
                    JISYFDW(93, OUTCNT) = If(J0011_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_2)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J0012_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(J0013_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J0014_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J0015_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J0017_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_2 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J0018_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J0019_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_2)).ToString("000000000000"))

                    ' Section 3 fills field 50 and fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(J0001_3) < 10, J0001_3 & Space(10 - LenB(J0001_3)), J0001_3)
                    JISYFDW(101, OUTCNT) = If(J0011_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_3)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J0012_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_3)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(J0013_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_3)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(J0014_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(J0015_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(J0017_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_3 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(J0018_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(J0019_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_3)).ToString("000000000000"))

                    ' Section 4 fills field 51 and fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(J0001_4) < 10, J0001_4 & Space(10 - LenB(J0001_4)), J0001_4)
                    JISYFDW(109, OUTCNT) = If(J0011_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_4)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(J0012_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_4)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(J0013_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_4)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(J0014_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_4)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(J0015_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(J0017_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_4 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(J0018_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(J0019_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_4)).ToString("000000000000"))

                    ' Section 5 fills field 52 and fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(J0001_5) < 10, J0001_5 & Space(10 - LenB(J0001_5)), J0001_5)
                    JISYFDW(117, OUTCNT) = If(J0011_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_5)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(J0012_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_5)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(J0013_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_5)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(J0014_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_5)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(J0015_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_5)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(J0017_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_5 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(J0018_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(J0019_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_5)).ToString("000000000000"))

                    ' Section 6 fills field 53 and fields 125 to 132.
                    JISYFDW(53, OUTCNT) = If(LenB(J0001_6) < 10, J0001_6 & Space(10 - LenB(J0001_6)), J0001_6)
                    JISYFDW(125, OUTCNT) = If(J0011_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_6)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(J0012_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_6)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(J0013_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_6)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(J0014_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_6)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(J0015_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_6)).ToString("000000000000"))
                    ' Field 130 is section 6's J0017, scaled by 100000 like the others.
                    JISYFDW(130, OUTCNT) = If(J0017_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_6 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(J0018_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_6)).ToString("000000000000"))
                    ' Field 132 is the last one written; fields 7 to 46, 54 to 76 and 133 to 200
                    ' are not set by this function.
                    JISYFDW(132, OUTCNT) = If(J0019_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_6)).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' The message gets the function name as a prefix, and the original exception is kept
            ' as the inner exception. Rows written before the failure remain in JISYFDW, and
            ' OUTCNT keeps counting them.
            Throw New Exception("DJOY070411F07 " & ex.Message, ex)
        Finally
            ' Both readers are disposed on success and on failure, the section reader before the
            ' outer one.
            If dr IsNot Nothing Then dr.Dispose()
            If dr広域 IsNot Nothing Then dr広域.Dispose()
        End Try
        ' This is reached only when nothing threw, whether or not any rows were added.
        Return True
    End Function
    '-----------------------------------------------------------------------------------------


End Class
