' For each insurer row of the summary table JISY10 that matches the current fiscal year,
' prefecture and selection mode, checks the staff-contribution fields against totals from the
' breakdown (JISY06), results (JISY07001, JISY07002) and high-cost (JISY081, JISY0812 to JISY0814)
' tables. One LEFT JOIN query puts every needed column in a single reader row. Each row's detail
' values go into a string buffer, with NULLs left as "0", and are then converted to numbers. Each
' pair of summary and expected values, with a ○/× mark, is appended as a new column of the shared
' array HJERRW, counted by OUTCNT from whatever value it holds on entry. Option Strict Off allows
' late-bound arithmetic on reader values such as RS("tb1_J0051") + 0.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsCheck
    ''' <summary>
    ''' 国保用総括表(10)、国保連合会負担金内訳表(6)、組み込み表(28)、国保直診等実績(7_2)、
    ''' 訪問看護等実績(7_1)、高額療養費の状況(8)及び特別高額医療費共同事業医療費拠出金(9)の職員拠出金がある場合の金額チェック　平成１３年度分より
    ''' </summary>
    Public Function J09001CHK(g選択 As Integer) As Boolean
        ' The reader is declared outside the Try so that Finally can dispose it when the query or
        ' a row read throws.
        Dim RS As OdbcDataReader = Nothing
        Dim SQL As String = ""

        SQL = "SELECT "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TUKI As tb1_TUKI"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.J0051 As tb1_J0051"    '総括表　職１
        SQL += ", tb1.J0061 As tb1_J0061"    '総括表　職２
        SQL += ", tb1.J0111 As tb1_J0111"    '総括表　職療養給付費3-1
        SQL += ", tb1.J0121 As tb1_J0121"    '総括表　職療養給付費3-2
        SQL += ", tb1.J0132 As tb1_J0132"    '総括表　職療養給付費3-3
        SQL += ", tb1.J0133 As tb1_J0133"    '総括表　職療養給付費3-4
        SQL += ", tb1.J0211 As tb1_J0211"    '総括表　職療養　負担金1-1
        SQL += ", tb1.J0221 As tb1_J0221"    '総括表　職療養　負担金1-2
        SQL += ", tb1.J0232 As tb1_J0232"    '総括表　職療養　負担金1-3
        SQL += ", tb1.J0233 As tb1_J0233"    '総括表　職療養　負担金1-4
        SQL += ", tb1.J0311 As tb1_J0311"    '総括表　職入院　負担金2-1
        SQL += ", tb1.J0321 As tb1_J0321"    '総括表　職入院　負担金2-2
        SQL += ", tb1.J0332 As tb1_J0332"    '総括表　職入院　負担金2-3
        SQL += ", tb1.J0333 As tb1_J0333"    '総括表　職入院　負担金2-4
        SQL += ", tb1.J0411 As tb1_J0411"    '総括表　職療養　負担金3-1
        SQL += ", tb1.J0421 As tb1_J0421"    '総括表　職療養　負担金3-2
        SQL += ", tb1.J0432 As tb1_J0432"    '総括表　職療養　負担金3-3
        SQL += ", tb1.J0433 As tb1_J0433"    '総括表　職療養　負担金3-4
        SQL += ", tb1.J0511 As tb1_J0511"    '総括表　職高額　負担金4-1
        SQL += ", tb1.J0521 As tb1_J0521"    '総括表　職高額　負担金4-2
        SQL += ", tb1.J0161 As tb1_J0161"    '総括表　事－療養
        SQL += ", tb1.J0261 As tb1_J0261"    '総括表　事－入院
        SQL += ", tb1.J0361 As tb1_J0361"    '総括表　事－前期普通
        SQL += ", tb1.J0461 As tb1_J0461"    '総括表　事-後半－普通
        ' The difference is computed in SQL. If J0151 or J0154 is NULL, or no JISY06 row matches,
        ' the alias is NULL, and the loop below then counts it as 0.
        SQL += ", tb2.J0151-tb2.J0154 As tb2_J0151W"   '内訳表(6)　事後　療養費
        SQL += ", tb2.J0162 As tb2_J0162"    '内訳表(6)　事後　食事療養費
        SQL += ", tb3.J0151-tb3.J0154 As tb3_J0151W"   '内訳表(6)　前期　療養費
        SQL += ", tb3.J0162 As tb3_J0162"    '内訳表(6)　前期　食事療養費
        ' The tb4 and tb5 columns supply the expected values for the staff fields, the inpatient
        ' meal fields and the general fields in the summary groups J01xx to J05xx.
        SQL += ", tb4.J1215 As tb4_J1215"            '(7-2)療養給付費　　　療養の給付 職員
        SQL += ", tb4.J2215 As tb4_J2215"            '(7-2)療養給付費　　　療養の給付 職員
        SQL += ", tb4.J1221 As tb4_J1221"            '(7-2)療養給付費　　　入院時食事療養費
        SQL += ", tb4.J2221 As tb4_J2221"            '(7-2)療養給付費　　　入院時食事療養費
        SQL += ", tb5.J1191 As tb5_J1191"            '(7-1)療養給付費　 　 療養の給付 一般
        SQL += ", tb5.J2191 As tb5_J2191"            '(7-1)療養給付費　 　 療養の給付 一般
        SQL += ", tb5.J3215 As tb5_J3215"            '(7-1)療養給付費　 　 療養の給付 職員
        SQL += ", tb5.J3191 As tb5_J3191"            '(7-1)療養給付費　 　 療養の給付 職員
        SQL += ", tb5.J4215 As tb5_J4215"            '(7-1)療養給付費　 　 療養の給付 職員
        SQL += ", tb5.J4191 As tb5_J4191"            '(7-1)療養給付費　 　 療養の給付 職員
        SQL += ", tb5.J5215 As tb5_J5215"            '(7-1)療養給付費　 　 療養の給付 職員
        SQL += ", tb5.J5191 As tb5_J5191"            '(7-1)療養給付費　 　 療養の給付 職員
        SQL += ", tb5.J3221 As tb5_J3221"            '(7-1)療養給付費　 　 入院時食事療養費
        SQL += ", tb5.J4221 As tb5_J4221"            '(7-1)療養給付費　 　 入院時食事療養費
        ' tb6 to tb9 read the same two columns from four separate tables. Each J0193 is checked
        ' against a J0x32 field and each J0192 against a J0x33 field, one table for each of the
        ' summary groups J01xx to J04xx.
        SQL += ", tb6.J0193 As tb6_J0193"            '高額医療　現年　内訳(合計)
        SQL += ", tb6.J0192 As tb6_J0192"            '高額医療　現年　内訳(計)
        SQL += ", tb7.J0193 As tb7_J0193"            '高額医療　現年　内訳(合計)
        SQL += ", tb7.J0192 As tb7_J0192"            '高額医療　現年　内訳(計)
        SQL += ", tb8.J0193 As tb8_J0193"            '高額医療　現年　内訳(合計)
        SQL += ", tb8.J0192 As tb8_J0192"            '高額医療　現年　内訳(計)
        SQL += ", tb9.J0193 As tb9_J0193"            '高額医療　現年　内訳(合計)
        SQL += ", tb9.J0192 As tb9_J0192"            '高額医療　現年　内訳(計)

        ' JISY10 is the driving table. The LEFT JOINs keep a summary row even when a detail table
        ' has no matching row, so that row is still checked, with zeros as the expected values.
        SQL += " FROM " & "JISY10 As tb1 "
        SQL += " LEFT JOIN JISY06 As tb2"
        SQL += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=00)"
        SQL += " LEFT JOIN JISY06 As tb3"
        ' JISY06 is joined twice. DIV=00 (tb2) gives the minuend and DIV=01 (tb3) the subtrahend
        ' of the differences checked against J0051 and J0061.
        SQL += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=01)"
        SQL += " LEFT JOIN JISY07001 As tb4"
        SQL += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.DIV=00)"
        SQL += " LEFT JOIN JISY07002 As tb5"
        SQL += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.DIV=00)"
        SQL += " LEFT JOIN JISY081 As tb6"
        ' The high-cost tables are matched on year, prefecture and insurer only, with no DIV
        ' condition. More than one row per insurer there would repeat the summary row in the
        ' output.
        SQL += " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        SQL += " LEFT JOIN JISY0812 As tb7"
        SQL += " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD)"
        SQL += " LEFT JOIN JISY0813 As tb8"
        SQL += " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD)"
        SQL += " LEFT JOIN JISY0814 As tb9"
        SQL += " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD)"

        SQL += " where "
        SQL += "tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND "
        SQL += "tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND "
        ' SQL evaluates AND before OR, so this reads as (HCD = current insurer AND mode 0) OR
        ' (master SEL = 1 AND mode 1). For example, with g選択 = 0 the second branch becomes "...
        ' AND 0=1" and only the current insurer is checked. With g選択 = 1 the first branch becomes
        ' "... AND 1=0", and every insurer flagged SEL=1 in 保険者マスタ is checked.
        SQL += "((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR "
        SQL += "(select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND "
        ' The insurer code range and DIV=00 apply in both modes, so a selected insurer outside 001
        ' to 299 is never checked.
        SQL += "tb1.HCD between 001 AND 299 AND "
        SQL += "tb1.DIV=00 "

        ' An error never gives False, because the Catch rethrows. A normal return is always True.
        J09001CHK = False
        Try
            RS = dbj.ExecuteSql2(SQL)
            If RS.HasRows = True Then
                ' Read returns False after the last row, which ends the loop. Each pass handles
                ' one insurer row.
                Do Until RS.Read <> True
                    Dim xNENDO As Date = RS("tb1_NENDO")
                    ' Every slot starts as "0", so a NULL or unmatched column later becomes 0
                    ' through Val.
                    Dim wJISY(26) As String
                    For wCNT As Integer = 0 To 26
                        wJISY(wCNT) = "0"
                    Next
                    If RS.HasRows = True Then
                        '内訳データ取得
                        If IsDBNull(RS("tb2_J0151W")) = False Then
                            wJISY(0) = RS("tb2_J0151W")
                        End If
                        If IsDBNull(RS("tb2_J0162")) = False Then
                            wJISY(1) = RS("tb2_J0162")
                        End If
                        If IsDBNull(RS("tb3_J0151W")) = False Then
                            wJISY(2) = RS("tb3_J0151W")
                        End If
                        If IsDBNull(RS("tb3_J0162")) = False Then
                            wJISY(3) = RS("tb3_J0162")
                        End If
                        If IsDBNull(RS("tb4_J1215")) = False Then
                            wJISY(4) = RS("tb4_J1215")
                        End If
                        If IsDBNull(RS("tb4_J2215")) = False Then
                            wJISY(5) = RS("tb4_J2215")
                        End If
                        If IsDBNull(RS("tb4_J1221")) = False Then
                            wJISY(6) = RS("tb4_J1221")
                        End If
                        If IsDBNull(RS("tb4_J2221")) = False Then
                            wJISY(7) = RS("tb4_J2221")
                        End If
                        If IsDBNull(RS("tb5_J1191")) = False Then
                            wJISY(8) = RS("tb5_J1191")
                        End If
                        If IsDBNull(RS("tb5_J2191")) = False Then
                            wJISY(9) = RS("tb5_J2191")
                        End If
                        If IsDBNull(RS("tb5_J3215")) = False Then
                            wJISY(10) = RS("tb5_J3215")
                        End If
                        If IsDBNull(RS("tb5_J3191")) = False Then
                            wJISY(11) = RS("tb5_J3191")
                        End If
                        If IsDBNull(RS("tb5_J4215")) = False Then
                            wJISY(12) = RS("tb5_J4215")
                        End If
                        If IsDBNull(RS("tb5_J4191")) = False Then
                            wJISY(13) = RS("tb5_J4191")
                        End If
                        If IsDBNull(RS("tb5_J5215")) = False Then
                            wJISY(14) = RS("tb5_J5215")
                        End If
                        If IsDBNull(RS("tb5_J5191")) = False Then
                            wJISY(15) = RS("tb5_J5191")
                        End If
                        If IsDBNull(RS("tb5_J3221")) = False Then
                            wJISY(16) = RS("tb5_J3221")
                        End If
                        If IsDBNull(RS("tb5_J4221")) = False Then
                            wJISY(17) = RS("tb5_J4221")
                        End If
                        If IsDBNull(RS("tb6_J0193")) = False Then
                            wJISY(18) = RS("tb6_J0193")
                        End If
                        If IsDBNull(RS("tb6_J0192")) = False Then
                            wJISY(19) = RS("tb6_J0192")
                        End If
                        If IsDBNull(RS("tb7_J0193")) = False Then
                            wJISY(20) = RS("tb7_J0193")
                        End If
                        If IsDBNull(RS("tb7_J0192")) = False Then
                            wJISY(21) = RS("tb7_J0192")
                        End If
                        If IsDBNull(RS("tb8_J0193")) = False Then
                            wJISY(22) = RS("tb8_J0193")
                        End If
                        If IsDBNull(RS("tb8_J0192")) = False Then
                            wJISY(23) = RS("tb8_J0192")
                        End If
                        If IsDBNull(RS("tb9_J0193")) = False Then
                            wJISY(24) = RS("tb9_J0193")
                        End If
                        If IsDBNull(RS("tb9_J0192")) = False Then
                            wJISY(25) = RS("tb9_J0192")
                        End If
                    End If

                    ' Val reads the leading numeric text of each buffer slot, so "0" gives 0. Note
                    ' the crossed indices: k100 takes slot 2 (tb3 difference) and k080 takes slot
                    ' 1 (tb2 meal), in that order.
                    Dim k070 As Decimal = Val(wJISY(0))
                    Dim k100 As Decimal = Val(wJISY(2))
                    Dim k080 As Decimal = Val(wJISY(1))
                    Dim k110 As Decimal = Val(wJISY(3))
                    Dim k120 As Decimal = Val(wJISY(4))
                    Dim k121 As Decimal = Val(wJISY(8))
                    Dim k13 As Decimal = Val(wJISY(18))
                    Dim k14 As Decimal = Val(wJISY(19))
                    Dim k1A As Decimal = Val(wJISY(5))
                    Dim k2A As Decimal = Val(wJISY(9))
                    Dim k5A As Decimal = Val(wJISY(20))
                    Dim k6A As Decimal = Val(wJISY(21))
                    Dim k1B As Decimal = Val(wJISY(10))
                    Dim k2B As Decimal = Val(wJISY(11))
                    Dim k3B As Decimal = Val(wJISY(22))
                    Dim k4B As Decimal = Val(wJISY(23))
                    Dim k1C As Decimal = Val(wJISY(12))
                    Dim k2C As Decimal = Val(wJISY(13))
                    Dim k3C As Decimal = Val(wJISY(24))
                    Dim k4C As Decimal = Val(wJISY(25))
                    Dim k1D As Decimal = Val(wJISY(14))
                    Dim k2D As Decimal = Val(wJISY(15))
                    Dim k070W As Decimal = Val(wJISY(6))
                    Dim k080W As Decimal = Val(wJISY(7))
                    Dim k1DW As Decimal = Val(wJISY(16))
                    Dim k2DW As Decimal = Val(wJISY(17))

                    ' OUTCNT is the column index of the new result. ReDim Preserve can only resize
                    ' the last dimension, so results grow along the second index while the 401
                    ' fields of a result stay on the first.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Slots 0 to 5 hold the header of the result: year, month (blank when NULL),
                    ' prefecture, insurer, the fixed value 751 and the form label.
                    HJERRW(0, OUTCNT) = RS("tb1_NENDO")
                    If IsDBNull(RS("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = RS("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = RS("tb1_TCD")
                    HJERRW(3, OUTCNT) = RS("tb1_HCD")
                    HJERRW(4, OUTCNT) = 751
                    HJERRW(5, OUTCNT) = "様式第９（その１）"
                    ' Each check n uses four slots: code at 7+n, summary value at 87+n, expected
                    ' value at 167+n and mark at 247+n. Slot 6 and its three partners are left
                    ' blank.
                    HJERRW(6, OUTCNT) = ""
                    HJERRW(86, OUTCNT) = ""
                    HJERRW(166, OUTCNT) = ""
                    HJERRW(246, OUTCNT) = ""
                    HJERRW(7, OUTCNT) = "EJ09102"
                    HJERRW(87, OUTCNT) = Val(RS("tb1_J0051") + 0).ToString("#,0")
                    ' The expected value is the tb2 difference minus the tb3 difference. For
                    ' example, 1,000,000 − 300,000 = 700,000; a J0051 of 700,000 gives ○ and any
                    ' other value gives ×.
                    HJERRW(167, OUTCNT) = Val(k070 - k100).ToString("#,0")
                    ' The comparison uses the raw numbers, not the formatted strings, so display
                    ' rounding never changes the mark.
                    HJERRW(247, OUTCNT) = If(RS("tb1_J0051") + 0 = k070 - k100, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ09103"
                    HJERRW(88, OUTCNT) = Val(RS("tb1_J0061") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(k080 - k110).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(RS("tb1_J0061") + 0 = k080 - k110, "○", "×")
                    ' Slot 9 and its partners are blanked, so no EJ09104 result is written and the
                    ' codes skip from EJ09103 to EJ09105.
                    HJERRW(9, OUTCNT) = ""
                    HJERRW(89, OUTCNT) = ""
                    HJERRW(169, OUTCNT) = ""
                    HJERRW(249, OUTCNT) = ""
                    HJERRW(10, OUTCNT) = "EJ09105"
                    ' The J01xx group compares with tb4 J1215, tb5 J1191, and tb6 J0193 and J0192
                    ' in turn. The groups that follow repeat this pattern with other sources.
                    HJERRW(90, OUTCNT) = Val(RS("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(k120).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(RS("tb1_J0111") + 0 = k120, "○", "×")
                    HJERRW(11, OUTCNT) = "EJ09106"
                    HJERRW(91, OUTCNT) = Val(RS("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(k121).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(RS("tb1_J0121") + 0 = k121, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ09107"
                    ' Fields J0132, J0232, J0332 and J0432 are shown with eight decimal places,
                    ' while amounts use "#,0", so that 1234567 shows as "1,234,567". The match is
                    ' still exact, so two ratios that differ only beyond the eighth place display
                    ' alike but get ×.
                    HJERRW(92, OUTCNT) = Val(RS("tb1_J0132") + 0).ToString("0.00000000")
                    HJERRW(172, OUTCNT) = Val(k13).ToString("0.00000000")
                    HJERRW(252, OUTCNT) = If(RS("tb1_J0132") + 0 = k13, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ09108"
                    HJERRW(93, OUTCNT) = Val(RS("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(k14).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(RS("tb1_J0133") + 0 = k14, "○", "×")
                    HJERRW(14, OUTCNT) = "EJ09109"
                    ' The J02xx group uses tb4 J2215, tb5 J2191 and tb7.
                    HJERRW(94, OUTCNT) = Val(RS("tb1_J0211") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(k1A).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(RS("tb1_J0211") + 0 = k1A, "○", "×")
                    HJERRW(15, OUTCNT) = "EJ09110"
                    HJERRW(95, OUTCNT) = Val(RS("tb1_J0221") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(k2A).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(RS("tb1_J0221") + 0 = k2A, "○", "×")
                    HJERRW(16, OUTCNT) = "EJ09111"
                    HJERRW(96, OUTCNT) = Val(RS("tb1_J0232") + 0).ToString("0.00000000")
                    HJERRW(176, OUTCNT) = Val(k5A).ToString("0.00000000")
                    HJERRW(256, OUTCNT) = If(RS("tb1_J0232") + 0 = k5A, "○", "×")
                    HJERRW(17, OUTCNT) = "EJ09112"
                    HJERRW(97, OUTCNT) = Val(RS("tb1_J0233") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(k6A).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(RS("tb1_J0233") + 0 = k6A, "○", "×")
                    HJERRW(18, OUTCNT) = "EJ09113"
                    ' The J03xx group uses tb5 J3215, tb5 J3191 and tb8.
                    HJERRW(98, OUTCNT) = Val(RS("tb1_J0311") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(k1B).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(RS("tb1_J0311") + 0 = k1B, "○", "×")
                    HJERRW(19, OUTCNT) = "EJ09114"
                    HJERRW(99, OUTCNT) = Val(RS("tb1_J0321") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(k2B).ToString("#,0")
                    HJERRW(259, OUTCNT) = If(RS("tb1_J0321") + 0 = k2B, "○", "×")
                    HJERRW(20, OUTCNT) = "EJ09115"
                    HJERRW(100, OUTCNT) = Val(RS("tb1_J0332") + 0).ToString("0.00000000")
                    HJERRW(180, OUTCNT) = Val(k3B).ToString("0.00000000")
                    HJERRW(260, OUTCNT) = If(RS("tb1_J0332") + 0 = k3B, "○", "×")
                    HJERRW(21, OUTCNT) = "EJ09116"
                    HJERRW(101, OUTCNT) = Val(RS("tb1_J0333") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(k4B).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(RS("tb1_J0333") + 0 = k4B, "○", "×")
                    HJERRW(22, OUTCNT) = "EJ09117"
                    ' The J04xx group uses tb5 J4215, tb5 J4191 and tb9.
                    HJERRW(102, OUTCNT) = Val(RS("tb1_J0411") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(k1C).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(RS("tb1_J0411") + 0 = k1C, "○", "×")
                    HJERRW(23, OUTCNT) = "EJ09118"
                    HJERRW(103, OUTCNT) = Val(RS("tb1_J0421") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(k2C).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(RS("tb1_J0421") + 0 = k2C, "○", "×")
                    HJERRW(24, OUTCNT) = "EJ09119"
                    HJERRW(104, OUTCNT) = Val(RS("tb1_J0432") + 0).ToString("0.00000000")
                    HJERRW(184, OUTCNT) = Val(k3C).ToString("0.00000000")
                    HJERRW(264, OUTCNT) = If(RS("tb1_J0432") + 0 = k3C, "○", "×")
                    HJERRW(25, OUTCNT) = "EJ09120"
                    HJERRW(105, OUTCNT) = Val(RS("tb1_J0433") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(k4C).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(RS("tb1_J0433") + 0 = k4C, "○", "×")
                    HJERRW(26, OUTCNT) = "EJ09121"
                    ' The J05xx group has only two checks, against tb5 J5215 and J5191, and no
                    ' high-cost pair.
                    HJERRW(106, OUTCNT) = Val(RS("tb1_J0511") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(k1D).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(RS("tb1_J0511") + 0 = k1D, "○", "×")
                    HJERRW(27, OUTCNT) = "EJ09122"
                    HJERRW(107, OUTCNT) = Val(RS("tb1_J0521") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(k2D).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(RS("tb1_J0521") + 0 = k2D, "○", "×")
                    HJERRW(28, OUTCNT) = "EJ09123"
                    ' The last four checks (EJ09123 to EJ09126) compare J0161 and J0261 with tb4
                    ' J1221 and J2221, and J0361 and J0461 with tb5 J3221 and J4221.
                    HJERRW(108, OUTCNT) = Val(RS("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(k070W).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(RS("tb1_J0161") + 0 = k070W, "○", "×")
                    HJERRW(29, OUTCNT) = "EJ09124"
                    HJERRW(109, OUTCNT) = Val(RS("tb1_J0261") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(k080W).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(RS("tb1_J0261") + 0 = k080W, "○", "×")
                    HJERRW(30, OUTCNT) = "EJ09125"
                    HJERRW(110, OUTCNT) = Val(RS("tb1_J0361") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(k1DW).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(RS("tb1_J0361") + 0 = k1DW, "○", "×")
                    HJERRW(31, OUTCNT) = "EJ09126"
                    HJERRW(111, OUTCNT) = Val(RS("tb1_J0461") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(k2DW).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(RS("tb1_J0461") + 0 = k2DW, "○", "×")

                Loop
            End If
            ' The reader is disposed and set to Nothing before Exit Try. Finally, which still
            ' runs, then finds Nothing and does not dispose it a second time.
            RS.Dispose()
            RS = Nothing
            Exit Try
        Catch ex As Exception
            ' The method name is added before the message, and the original exception is kept as
            ' the inner exception, so callers can see which check failed.
            Throw New Exception("J09001CHK " + ex.Message, ex)
        Finally
            ' This disposes the reader only on the exception path, since the normal path has
            ' already released it.
            If RS Is Nothing = False Then
                RS.Dispose()
            End If
        End Try
        ' The function reaches this point only when every row has been processed. Check results
        ' are given by the ○/× marks in HJERRW, not by this return value.
        J09001CHK = True
    End Function

End Class
