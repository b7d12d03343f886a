' For the year, prefecture and insurer selection held in globals, reads rows of JISNC12 with nine
' amount columns from each of twelve related tables, and compares J1019 + J7014 against two totals
' of those amounts. The work is one pass. The query is built as a string, and the reader is walked
' row by row. The 108 joined values are copied into a string buffer, with NULLs counted as zero,
' and two sums are taken. Each row becomes one new record in the shared array HJERRW, indexed by
' the shared counter OUTCNT, holding its keys, error codes, compared amounts and ○/× verdicts.
Imports System.Data.Odbc
Partial Public Class ClsCheck
    ''' <summary>
    ''' 実績年報C（２）チェック
    ''' </summary>
    Public Function TALRORA12CHK(ByVal g選択 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can still reach and dispose the reader
        ' when the query or the loop throws.
        Dim WW_dbDataReader As OdbcDataReader = Nothing
        Dim SQLStr As String = ""
        ' Every column is aliased as tableAlias_column because the twelve joined tables share the
        ' column names J0017…J0177. Nine columns per joined table give 12 × 9 = 108 values, which
        ' is the size of WK_DATA(0 To 107).
        SQLStr = "" _
            & "SELECT " _
            & " tb1.NENDO As tb1_NENDO" _
            & ", tb1.TUKI As tb1_TUKI" _
            & ", tb1.TCD As tb1_TCD" _
            & ", tb1.HCD As tb1_HCD" _
            & ", tb1.J1019 As tb1_J1019" _
            & ", tb1.J7014 As tb1_J7014" _
            & ", tb2.J0017 As tb2_J0017" _
            & ", tb2.J0027 As tb2_J0027" _
            & ", tb2.J0037 As tb2_J0037" _
            & ", tb2.J0047 As tb2_J0047" _
            & ", tb2.J0057 As tb2_J0057" _
            & ", tb2.J0137 As tb2_J0137" _
            & ", tb2.J0147 As tb2_J0147" _
            & ", tb2.J0167 As tb2_J0167" _
            & ", tb2.J0177 As tb2_J0177" _
            & ", tb3.J0017 As tb3_J0017" _
            & ", tb3.J0027 As tb3_J0027" _
            & ", tb3.J0037 As tb3_J0037" _
            & ", tb3.J0047 As tb3_J0047" _
            & ", tb3.J0057 As tb3_J0057" _
            & ", tb3.J0137 As tb3_J0137" _
            & ", tb3.J0147 As tb3_J0147" _
            & ", tb3.J0167 As tb3_J0167" _
            & ", tb3.J0177 As tb3_J0177" _
            & ", tb4.J0017 As tb4_J0017" _
            & ", tb4.J0027 As tb4_J0027" _
            & ", tb4.J0037 As tb4_J0037" _
            & ", tb4.J0047 As tb4_J0047" _
            & ", tb4.J0057 As tb4_J0057" _
            & ", tb4.J0137 As tb4_J0137" _
            & ", tb4.J0147 As tb4_J0147" _
            & ", tb4.J0167 As tb4_J0167" _
            & ", tb4.J0177 As tb4_J0177" _
            & ", tb5.J0017 As tb5_J0017" _
            & ", tb5.J0027 As tb5_J0027" _
            & ", tb5.J0037 As tb5_J0037" _
            & ", tb5.J0047 As tb5_J0047" _
            & ", tb5.J0057 As tb5_J0057" _
            & ", tb5.J0137 As tb5_J0137" _
            & ", tb5.J0147 As tb5_J0147" _
            & ", tb5.J0167 As tb5_J0167" _
            & ", tb5.J0177 As tb5_J0177" _
            & ", tb6.J0017 As tb6_J0017" _
            & ", tb6.J0027 As tb6_J0027" _
            & ", tb6.J0037 As tb6_J0037" _
            & ", tb6.J0047 As tb6_J0047" _
            & ", tb6.J0057 As tb6_J0057" _
            & ", tb6.J0137 As tb6_J0137" _
            & ", tb6.J0147 As tb6_J0147" _
            & ", tb6.J0167 As tb6_J0167" _
            & ", tb6.J0177 As tb6_J0177" _
            & ", tb7.J0017 As tb7_J0017" _
            & ", tb7.J0027 As tb7_J0027" _
            & ", tb7.J0037 As tb7_J0037" _
            & ", tb7.J0047 As tb7_J0047" _
            & ", tb7.J0057 As tb7_J0057" _
            & ", tb7.J0137 As tb7_J0137" _
            & ", tb7.J0147 As tb7_J0147" _
            & ", tb7.J0167 As tb7_J0167" _
            & ", tb7.J0177 As tb7_J0177" _
            & ", tb8.J0017 As tb8_J0017" _
            & ", tb8.J0027 As tb8_J0027" _
            & ", tb8.J0037 As tb8_J0037" _
            & ", tb8.J0047 As tb8_J0047" _
            & ", tb8.J0057 As tb8_J0057" _
            & ", tb8.J0137 As tb8_J0137" _
            & ", tb8.J0147 As tb8_J0147" _
            & ", tb8.J0167 As tb8_J0167" _
            & ", tb8.J0177 As tb8_J0177" _
            & ", tb9.J0017 As tb9_J0017" _
            & ", tb9.J0027 As tb9_J0027" _
            & ", tb9.J0037 As tb9_J0037" _
            & ", tb9.J0047 As tb9_J0047" _
            & ", tb9.J0057 As tb9_J0057" _
            & ", tb9.J0137 As tb9_J0137" _
            & ", tb9.J0147 As tb9_J0147" _
            & ", tb9.J0167 As tb9_J0167" _
            & ", tb9.J0177 As tb9_J0177" _
            & ", tb10.J0017 As tb10_J0017" _
            & ", tb10.J0027 As tb10_J0027" _
            & ", tb10.J0037 As tb10_J0037" _
            & ", tb10.J0047 As tb10_J0047" _
            & ", tb10.J0057 As tb10_J0057" _
            & ", tb10.J0137 As tb10_J0137" _
            & ", tb10.J0147 As tb10_J0147" _
            & ", tb10.J0167 As tb10_J0167" _
            & ", tb10.J0177 As tb10_J0177" _
            & ", tb11.J0017 As tb11_J0017" _
            & ", tb11.J0027 As tb11_J0027" _
            & ", tb11.J0037 As tb11_J0037" _
            & ", tb11.J0047 As tb11_J0047" _
            & ", tb11.J0057 As tb11_J0057" _
            & ", tb11.J0137 As tb11_J0137" _
            & ", tb11.J0147 As tb11_J0147" _
            & ", tb11.J0167 As tb11_J0167" _
            & ", tb11.J0177 As tb11_J0177" _
            & ", tb12.J0017 As tb12_J0017" _
            & ", tb12.J0027 As tb12_J0027" _
            & ", tb12.J0037 As tb12_J0037" _
            & ", tb12.J0047 As tb12_J0047" _
            & ", tb12.J0057 As tb12_J0057" _
            & ", tb12.J0137 As tb12_J0137" _
            & ", tb12.J0147 As tb12_J0147" _
            & ", tb12.J0167 As tb12_J0167" _
            & ", tb12.J0177 As tb12_J0177" _
            & ", tb13.J0017 As tb13_J0017" _
            & ", tb13.J0027 As tb13_J0027" _
            & ", tb13.J0037 As tb13_J0037" _
            & ", tb13.J0047 As tb13_J0047" _
            & ", tb13.J0057 As tb13_J0057" _
            & ", tb13.J0137 As tb13_J0137" _
            & ", tb13.J0147 As tb13_J0147" _
            & ", tb13.J0167 As tb13_J0167" _
            & ", tb13.J0177 As tb13_J0177" _
            & " FROM JISNC12 As tb1 "
        ' Each LEFT JOIN matches on year, prefecture and insurer code. Because the join is LEFT,
        ' the JISNC12 row is kept even when a table has no matching row; that table's columns then
        ' come back NULL and count as zero in the sums.
        SQLStr &= " LEFT JOIN JISY081 As tb2"
        SQLStr &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"

        SQLStr &= " LEFT JOIN JISY0812 As tb3"
        SQLStr &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"

        SQLStr &= " LEFT JOIN JISY0812A As tb4"
        SQLStr &= " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"

        SQLStr &= " LEFT JOIN JISY0813 As tb5"
        SQLStr &= " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"

        SQLStr &= " LEFT JOIN JISY08A As tb6"
        SQLStr &= " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"

        SQLStr &= " LEFT JOIN JISY0814 As tb7"
        SQLStr &= " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD)"

        ' Tables tb8 through tb13 feed WK_DATA slots 54 to 107, which enter only WW_SUM and never
        ' KEY1.
        SQLStr &= " LEFT JOIN JISY091 As tb8"
        SQLStr &= " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD)"

        SQLStr &= " LEFT JOIN JISY0912 As tb9"
        SQLStr &= " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD)"

        SQLStr &= " LEFT JOIN JISY0912A As tb10"
        SQLStr &= " ON(tb10.NENDO=tb1.NENDO AND tb10.TCD=tb1.TCD AND tb10.HCD=tb1.HCD)"

        SQLStr &= " LEFT JOIN JISY0913 As tb11"
        SQLStr &= " ON(tb11.NENDO=tb1.NENDO AND tb11.TCD=tb1.TCD AND tb11.HCD=tb1.HCD)"

        SQLStr &= " LEFT JOIN JISY08B As tb12"
        SQLStr &= " ON(tb12.NENDO=tb1.NENDO AND tb12.TCD=tb1.TCD AND tb12.HCD=tb1.HCD)"

        SQLStr &= " LEFT JOIN JISY0914 As tb13"
        SQLStr &= " ON(tb13.NENDO=tb1.NENDO AND tb13.TCD=tb1.TCD AND tb13.HCD=tb1.HCD)"

        ' The year is quoted as text, while the prefecture code is inserted unquoted as a number;
        ' both come from class or module values, not from the parameter.
        SQLStr &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        ' AND binds tighter than OR, so this reads (HCD = selected insurer AND g選択 = 0) OR (SEL =
        ' 1 in 保険者マスタ AND g選択 = 1). With 0, only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is checked; with 1,
        ' every insurer flagged SEL = 1 is checked; any other value makes both branches false and
        ' returns no rows.
        SQLStr &= " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))"
        ' Insurer codes are limited to 1 through 887 (the leading zeros are only part of a numeric
        ' literal). This is the union of the ranges used below for EJ0C041 (1–299) and EJ0C042
        ' (300–887).
        SQLStr &= " AND tb1.HCD between 001 AND 887 "
        ' Assigning to the function name sets the return value. Any exception is rethrown, so a
        ' caller that receives a value at all receives the True set at the end.
        TALRORA12CHK = False
        Try
            ' dbj.ExecuteSql2 runs the built SQL and hands back an open OdbcDataReader; a failure
            ' here is caught and rethrown below with the method name added.
            WW_dbDataReader = dbj.ExecuteSql2(SQLStr) '   取得SQL実行
            If WW_dbDataReader.HasRows Then
                ' Every row returned produces one HJERRW record whether its totals match or not;
                ' the verdict lives in the ○/× fields, not in whether a record exists.
                While WW_dbDataReader.Read
                    ' 年度
                    Dim WW_NENDO As Date
                    WW_NENDO = WW_dbDataReader("tb1_NENDO")
                    Dim WW_SUM As Decimal
                    ' One string slot per joined column. Each slot is reset to "0" for every row,
                    ' so values from the previous row never carry over, and a NULL column or a
                    ' missing joined row adds nothing to the sums.
                    Dim WK_DATA(107) As String
                    Dim KEY1 As Decimal
                    Dim KEY2 As Integer
                    For KEY2 = 0 To 107
                        WK_DATA(KEY2) = "0"
                    Next
                    If WW_dbDataReader.HasRows Then
                        ' Table tbN fills slots (N−2)×9 through (N−2)×9+8, in the column order
                        ' J0017, J0027, J0037, J0047, J0057, J0137, J0147, J0167, J0177. For
                        ' example, tb4_J0047 lands in slot 18+3 = 21. Values are kept as strings
                        ' here and turned back into numbers with CDbl when summed.
                        If IsDBNull(WW_dbDataReader("tb2_J0017")) = False Then WK_DATA(0) = WW_dbDataReader("tb2_J0017")
                        If IsDBNull(WW_dbDataReader("tb2_J0027")) = False Then WK_DATA(1) = WW_dbDataReader("tb2_J0027")
                        If IsDBNull(WW_dbDataReader("tb2_J0037")) = False Then WK_DATA(2) = WW_dbDataReader("tb2_J0037")
                        If IsDBNull(WW_dbDataReader("tb2_J0047")) = False Then WK_DATA(3) = WW_dbDataReader("tb2_J0047")
                        If IsDBNull(WW_dbDataReader("tb2_J0057")) = False Then WK_DATA(4) = WW_dbDataReader("tb2_J0057")
                        If IsDBNull(WW_dbDataReader("tb2_J0137")) = False Then WK_DATA(5) = WW_dbDataReader("tb2_J0137")
                        If IsDBNull(WW_dbDataReader("tb2_J0147")) = False Then WK_DATA(6) = WW_dbDataReader("tb2_J0147")
                        If IsDBNull(WW_dbDataReader("tb2_J0167")) = False Then WK_DATA(7) = WW_dbDataReader("tb2_J0167")
                        If IsDBNull(WW_dbDataReader("tb2_J0177")) = False Then WK_DATA(8) = WW_dbDataReader("tb2_J0177")
                        If IsDBNull(WW_dbDataReader("tb3_J0017")) = False Then WK_DATA(9) = WW_dbDataReader("tb3_J0017")
                        If IsDBNull(WW_dbDataReader("tb3_J0027")) = False Then WK_DATA(10) = WW_dbDataReader("tb3_J0027")
                        If IsDBNull(WW_dbDataReader("tb3_J0037")) = False Then WK_DATA(11) = WW_dbDataReader("tb3_J0037")
                        If IsDBNull(WW_dbDataReader("tb3_J0047")) = False Then WK_DATA(12) = WW_dbDataReader("tb3_J0047")
                        If IsDBNull(WW_dbDataReader("tb3_J0057")) = False Then WK_DATA(13) = WW_dbDataReader("tb3_J0057")
                        If IsDBNull(WW_dbDataReader("tb3_J0137")) = False Then WK_DATA(14) = WW_dbDataReader("tb3_J0137")
                        If IsDBNull(WW_dbDataReader("tb3_J0147")) = False Then WK_DATA(15) = WW_dbDataReader("tb3_J0147")
                        If IsDBNull(WW_dbDataReader("tb3_J0167")) = False Then WK_DATA(16) = WW_dbDataReader("tb3_J0167")
                        If IsDBNull(WW_dbDataReader("tb3_J0177")) = False Then WK_DATA(17) = WW_dbDataReader("tb3_J0177")
                        If IsDBNull(WW_dbDataReader("tb4_J0017")) = False Then WK_DATA(18) = WW_dbDataReader("tb4_J0017")
                        If IsDBNull(WW_dbDataReader("tb4_J0027")) = False Then WK_DATA(19) = WW_dbDataReader("tb4_J0027")
                        If IsDBNull(WW_dbDataReader("tb4_J0037")) = False Then WK_DATA(20) = WW_dbDataReader("tb4_J0037")
                        If IsDBNull(WW_dbDataReader("tb4_J0047")) = False Then WK_DATA(21) = WW_dbDataReader("tb4_J0047")
                        If IsDBNull(WW_dbDataReader("tb4_J0057")) = False Then WK_DATA(22) = WW_dbDataReader("tb4_J0057")
                        If IsDBNull(WW_dbDataReader("tb4_J0137")) = False Then WK_DATA(23) = WW_dbDataReader("tb4_J0137")
                        If IsDBNull(WW_dbDataReader("tb4_J0147")) = False Then WK_DATA(24) = WW_dbDataReader("tb4_J0147")
                        If IsDBNull(WW_dbDataReader("tb4_J0167")) = False Then WK_DATA(25) = WW_dbDataReader("tb4_J0167")
                        If IsDBNull(WW_dbDataReader("tb4_J0177")) = False Then WK_DATA(26) = WW_dbDataReader("tb4_J0177")
                        If IsDBNull(WW_dbDataReader("tb5_J0017")) = False Then WK_DATA(27) = WW_dbDataReader("tb5_J0017")
                        If IsDBNull(WW_dbDataReader("tb5_J0027")) = False Then WK_DATA(28) = WW_dbDataReader("tb5_J0027")
                        If IsDBNull(WW_dbDataReader("tb5_J0037")) = False Then WK_DATA(29) = WW_dbDataReader("tb5_J0037")
                        If IsDBNull(WW_dbDataReader("tb5_J0047")) = False Then WK_DATA(30) = WW_dbDataReader("tb5_J0047")
                        If IsDBNull(WW_dbDataReader("tb5_J0057")) = False Then WK_DATA(31) = WW_dbDataReader("tb5_J0057")
                        If IsDBNull(WW_dbDataReader("tb5_J0137")) = False Then WK_DATA(32) = WW_dbDataReader("tb5_J0137")
                        If IsDBNull(WW_dbDataReader("tb5_J0147")) = False Then WK_DATA(33) = WW_dbDataReader("tb5_J0147")
                        If IsDBNull(WW_dbDataReader("tb5_J0167")) = False Then WK_DATA(34) = WW_dbDataReader("tb5_J0167")
                        If IsDBNull(WW_dbDataReader("tb5_J0177")) = False Then WK_DATA(35) = WW_dbDataReader("tb5_J0177")
                        If IsDBNull(WW_dbDataReader("tb6_J0017")) = False Then WK_DATA(36) = WW_dbDataReader("tb6_J0017")
                        If IsDBNull(WW_dbDataReader("tb6_J0027")) = False Then WK_DATA(37) = WW_dbDataReader("tb6_J0027")
                        If IsDBNull(WW_dbDataReader("tb6_J0037")) = False Then WK_DATA(38) = WW_dbDataReader("tb6_J0037")
                        If IsDBNull(WW_dbDataReader("tb6_J0047")) = False Then WK_DATA(39) = WW_dbDataReader("tb6_J0047")
                        If IsDBNull(WW_dbDataReader("tb6_J0057")) = False Then WK_DATA(40) = WW_dbDataReader("tb6_J0057")
                        If IsDBNull(WW_dbDataReader("tb6_J0137")) = False Then WK_DATA(41) = WW_dbDataReader("tb6_J0137")
                        If IsDBNull(WW_dbDataReader("tb6_J0147")) = False Then WK_DATA(42) = WW_dbDataReader("tb6_J0147")
                        If IsDBNull(WW_dbDataReader("tb6_J0167")) = False Then WK_DATA(43) = WW_dbDataReader("tb6_J0167")
                        If IsDBNull(WW_dbDataReader("tb6_J0177")) = False Then WK_DATA(44) = WW_dbDataReader("tb6_J0177")
                        If IsDBNull(WW_dbDataReader("tb7_J0017")) = False Then WK_DATA(45) = WW_dbDataReader("tb7_J0017")
                        If IsDBNull(WW_dbDataReader("tb7_J0027")) = False Then WK_DATA(46) = WW_dbDataReader("tb7_J0027")
                        If IsDBNull(WW_dbDataReader("tb7_J0037")) = False Then WK_DATA(47) = WW_dbDataReader("tb7_J0037")
                        If IsDBNull(WW_dbDataReader("tb7_J0047")) = False Then WK_DATA(48) = WW_dbDataReader("tb7_J0047")
                        If IsDBNull(WW_dbDataReader("tb7_J0057")) = False Then WK_DATA(49) = WW_dbDataReader("tb7_J0057")
                        If IsDBNull(WW_dbDataReader("tb7_J0137")) = False Then WK_DATA(50) = WW_dbDataReader("tb7_J0137")
                        If IsDBNull(WW_dbDataReader("tb7_J0147")) = False Then WK_DATA(51) = WW_dbDataReader("tb7_J0147")
                        If IsDBNull(WW_dbDataReader("tb7_J0167")) = False Then WK_DATA(52) = WW_dbDataReader("tb7_J0167")
                        If IsDBNull(WW_dbDataReader("tb7_J0177")) = False Then WK_DATA(53) = WW_dbDataReader("tb7_J0177")
                        If IsDBNull(WW_dbDataReader("tb8_J0017")) = False Then WK_DATA(54) = WW_dbDataReader("tb8_J0017")
                        If IsDBNull(WW_dbDataReader("tb8_J0027")) = False Then WK_DATA(55) = WW_dbDataReader("tb8_J0027")
                        If IsDBNull(WW_dbDataReader("tb8_J0037")) = False Then WK_DATA(56) = WW_dbDataReader("tb8_J0037")
                        If IsDBNull(WW_dbDataReader("tb8_J0047")) = False Then WK_DATA(57) = WW_dbDataReader("tb8_J0047")
                        If IsDBNull(WW_dbDataReader("tb8_J0057")) = False Then WK_DATA(58) = WW_dbDataReader("tb8_J0057")
                        If IsDBNull(WW_dbDataReader("tb8_J0137")) = False Then WK_DATA(59) = WW_dbDataReader("tb8_J0137")
                        If IsDBNull(WW_dbDataReader("tb8_J0147")) = False Then WK_DATA(60) = WW_dbDataReader("tb8_J0147")
                        If IsDBNull(WW_dbDataReader("tb8_J0167")) = False Then WK_DATA(61) = WW_dbDataReader("tb8_J0167")
                        If IsDBNull(WW_dbDataReader("tb8_J0177")) = False Then WK_DATA(62) = WW_dbDataReader("tb8_J0177")
                        If IsDBNull(WW_dbDataReader("tb9_J0017")) = False Then WK_DATA(63) = WW_dbDataReader("tb9_J0017")
                        If IsDBNull(WW_dbDataReader("tb9_J0027")) = False Then WK_DATA(64) = WW_dbDataReader("tb9_J0027")
                        If IsDBNull(WW_dbDataReader("tb9_J0037")) = False Then WK_DATA(65) = WW_dbDataReader("tb9_J0037")
                        If IsDBNull(WW_dbDataReader("tb9_J0047")) = False Then WK_DATA(66) = WW_dbDataReader("tb9_J0047")
                        If IsDBNull(WW_dbDataReader("tb9_J0057")) = False Then WK_DATA(67) = WW_dbDataReader("tb9_J0057")
                        If IsDBNull(WW_dbDataReader("tb9_J0137")) = False Then WK_DATA(68) = WW_dbDataReader("tb9_J0137")
                        If IsDBNull(WW_dbDataReader("tb9_J0147")) = False Then WK_DATA(69) = WW_dbDataReader("tb9_J0147")
                        If IsDBNull(WW_dbDataReader("tb9_J0167")) = False Then WK_DATA(70) = WW_dbDataReader("tb9_J0167")
                        If IsDBNull(WW_dbDataReader("tb9_J0177")) = False Then WK_DATA(71) = WW_dbDataReader("tb9_J0177")
                        If IsDBNull(WW_dbDataReader("tb10_J0017")) = False Then WK_DATA(72) = WW_dbDataReader("tb10_J0017")
                        If IsDBNull(WW_dbDataReader("tb10_J0027")) = False Then WK_DATA(73) = WW_dbDataReader("tb10_J0027")
                        If IsDBNull(WW_dbDataReader("tb10_J0037")) = False Then WK_DATA(74) = WW_dbDataReader("tb10_J0037")
                        If IsDBNull(WW_dbDataReader("tb10_J0047")) = False Then WK_DATA(75) = WW_dbDataReader("tb10_J0047")
                        If IsDBNull(WW_dbDataReader("tb10_J0057")) = False Then WK_DATA(76) = WW_dbDataReader("tb10_J0057")
                        If IsDBNull(WW_dbDataReader("tb10_J0137")) = False Then WK_DATA(77) = WW_dbDataReader("tb10_J0137")
                        If IsDBNull(WW_dbDataReader("tb10_J0147")) = False Then WK_DATA(78) = WW_dbDataReader("tb10_J0147")
                        If IsDBNull(WW_dbDataReader("tb10_J0167")) = False Then WK_DATA(79) = WW_dbDataReader("tb10_J0167")
                        If IsDBNull(WW_dbDataReader("tb10_J0177")) = False Then WK_DATA(80) = WW_dbDataReader("tb10_J0177")
                        If IsDBNull(WW_dbDataReader("tb11_J0017")) = False Then WK_DATA(81) = WW_dbDataReader("tb11_J0017")
                        If IsDBNull(WW_dbDataReader("tb11_J0027")) = False Then WK_DATA(82) = WW_dbDataReader("tb11_J0027")
                        If IsDBNull(WW_dbDataReader("tb11_J0037")) = False Then WK_DATA(83) = WW_dbDataReader("tb11_J0037")
                        If IsDBNull(WW_dbDataReader("tb11_J0047")) = False Then WK_DATA(84) = WW_dbDataReader("tb11_J0047")
                        If IsDBNull(WW_dbDataReader("tb11_J0057")) = False Then WK_DATA(85) = WW_dbDataReader("tb11_J0057")
                        If IsDBNull(WW_dbDataReader("tb11_J0137")) = False Then WK_DATA(86) = WW_dbDataReader("tb11_J0137")
                        If IsDBNull(WW_dbDataReader("tb11_J0147")) = False Then WK_DATA(87) = WW_dbDataReader("tb11_J0147")
                        If IsDBNull(WW_dbDataReader("tb11_J0167")) = False Then WK_DATA(88) = WW_dbDataReader("tb11_J0167")
                        If IsDBNull(WW_dbDataReader("tb11_J0177")) = False Then WK_DATA(89) = WW_dbDataReader("tb11_J0177")
                        If IsDBNull(WW_dbDataReader("tb12_J0017")) = False Then WK_DATA(90) = WW_dbDataReader("tb12_J0017")
                        If IsDBNull(WW_dbDataReader("tb12_J0027")) = False Then WK_DATA(91) = WW_dbDataReader("tb12_J0027")
                        If IsDBNull(WW_dbDataReader("tb12_J0037")) = False Then WK_DATA(92) = WW_dbDataReader("tb12_J0037")
                        If IsDBNull(WW_dbDataReader("tb12_J0047")) = False Then WK_DATA(93) = WW_dbDataReader("tb12_J0047")
                        If IsDBNull(WW_dbDataReader("tb12_J0057")) = False Then WK_DATA(94) = WW_dbDataReader("tb12_J0057")
                        If IsDBNull(WW_dbDataReader("tb12_J0137")) = False Then WK_DATA(95) = WW_dbDataReader("tb12_J0137")
                        If IsDBNull(WW_dbDataReader("tb12_J0147")) = False Then WK_DATA(96) = WW_dbDataReader("tb12_J0147")
                        If IsDBNull(WW_dbDataReader("tb12_J0167")) = False Then WK_DATA(97) = WW_dbDataReader("tb12_J0167")
                        If IsDBNull(WW_dbDataReader("tb12_J0177")) = False Then WK_DATA(98) = WW_dbDataReader("tb12_J0177")
                        ' tb13 fills the last nine slots, 99 to 107. Adding a table or column
                        ' means widening WK_DATA and both loop bounds below together.
                        If IsDBNull(WW_dbDataReader("tb13_J0017")) = False Then WK_DATA(99) = WW_dbDataReader("tb13_J0017")
                        If IsDBNull(WW_dbDataReader("tb13_J0027")) = False Then WK_DATA(100) = WW_dbDataReader("tb13_J0027")
                        If IsDBNull(WW_dbDataReader("tb13_J0037")) = False Then WK_DATA(101) = WW_dbDataReader("tb13_J0037")
                        If IsDBNull(WW_dbDataReader("tb13_J0047")) = False Then WK_DATA(102) = WW_dbDataReader("tb13_J0047")
                        If IsDBNull(WW_dbDataReader("tb13_J0057")) = False Then WK_DATA(103) = WW_dbDataReader("tb13_J0057")
                        If IsDBNull(WW_dbDataReader("tb13_J0137")) = False Then WK_DATA(104) = WW_dbDataReader("tb13_J0137")
                        If IsDBNull(WW_dbDataReader("tb13_J0147")) = False Then WK_DATA(105) = WW_dbDataReader("tb13_J0147")
                        If IsDBNull(WW_dbDataReader("tb13_J0167")) = False Then WK_DATA(106) = WW_dbDataReader("tb13_J0167")
                        If IsDBNull(WW_dbDataReader("tb13_J0177")) = False Then WK_DATA(107) = WW_dbDataReader("tb13_J0177")
                    End If
                    ' KEY1 sums slots 0 to 53 (18 × 3 = 54 values), which are the six tables tb2
                    ' to tb7. Example: if only tb2_J0017 = 100 and tb5_J0027 = 20 are non-null,
                    ' KEY1 = 120.
                    KEY1 = 0
                    For KEY2 = 0 To (18 * 3) - 1
                        KEY1 = KEY1 + CDbl(WK_DATA(KEY2))
                    Next
                    ' WW_SUM sums all 108 slots (18 × 6), so it equals KEY1 plus whatever tables
                    ' tb8 to tb13 contribute.
                    WW_SUM = 0
                    For KEY2 = 0 To (18 * 6) - 1
                        WW_SUM = WW_SUM + CDbl(WK_DATA(KEY2))
                    Next
                    ' OUTCNT is not reset in this method, so each call appends after any records
                    ' already in HJERRW, and each new record goes at the incremented index.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension. That is why the record
                    ' index is the second subscript and the field index (0 to 400) is the first;
                    ' each row grows the array by one record while keeping the existing contents.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Fields 0 to 3 hold the record's keys: year, month, prefecture and insurer.
                    HJERRW(0, OUTCNT) = WW_dbDataReader("tb1_NENDO")
                    ' Month can be NULL in JISNC12; an empty string is stored in that case so the
                    ' field always holds a value.
                    If IsDBNull(WW_dbDataReader("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = WW_dbDataReader("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = WW_dbDataReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = WW_dbDataReader("tb1_HCD")
                    ' Fields 4 and 5 tag the record with this check's numeric kind and its display
                    ' name.
                    HJERRW(4, OUTCNT) = 4 ' 4 = 実績年報Ｃ（２）
                    HJERRW(5, OUTCNT) = "実績年報Ｃ（２）"
                    ' The first check belongs to insurer codes 1 to 299: field 6 gets EJ0C041 only
                    ' in that range and is empty otherwise. The compared values in fields 86, 166
                    ' and 246 are still filled for every row.
                    HJERRW(6, OUTCNT) = If(WW_dbDataReader("tb1_HCD") >= 1 And WW_dbDataReader("tb1_HCD") <= 299, "EJ0C041", "")
                    ' Field 86 (7×12+2) holds J1019 + J7014, formatted with thousands separators;
                    ' for example, 1234567 becomes "1,234,567".
                    HJERRW(7 * 12 + 2, OUTCNT) = Val(WW_dbDataReader("tb1_J1019") + WW_dbDataReader("tb1_J7014") + 0).ToString("#,0")
                    ' Field 166 (13×12+10) holds KEY1, the tb2 to tb7 total, formatted the same
                    ' way.
                    HJERRW(13 * 12 + 10, OUTCNT) = Val(KEY1).ToString("#,0")
                    ' Field 246 (20×12+6) is ○ when J1019 + J7014 equals KEY1 and × otherwise. For
                    ' example, 100 + 20 against KEY1 = 120 gives ○, while against KEY1 = 119 it
                    ' gives ×.
                    HJERRW(20 * 12 + 6, OUTCNT) = If(WW_dbDataReader("tb1_J1019") + WW_dbDataReader("tb1_J7014") + 0 = KEY1, "○", "×")
                    ' The second check mirrors the first for codes 300 to 887, writing EJ0C042
                    ' into field 7. With HCD limited to 1 to 887, a whole-number code receives
                    ' exactly one of the two error codes.
                    HJERRW(7, OUTCNT) = If(WW_dbDataReader("tb1_HCD") >= 300 And WW_dbDataReader("tb1_HCD") <= 887, "EJ0C042", "")
                    ' Field 87 repeats the J1019 + J7014 total, so the second check has its own
                    ' left-hand value next to its own sum.
                    HJERRW(7 * 12 + 3, OUTCNT) = Val(WW_dbDataReader("tb1_J1019") + WW_dbDataReader("tb1_J7014") + 0).ToString("#,0")
                    ' Field 167 holds WW_SUM, the total across all twelve joined tables.
                    HJERRW(13 * 12 + 11, OUTCNT) = Val(WW_SUM).ToString("#,0")
                    ' Field 247 is ○ when J1019 + J7014 equals WW_SUM and × otherwise. For
                    ' example, if KEY1 = 120 and tb8 to tb13 add 30, WW_SUM = 150; the same 120
                    ' then gives ○ in field 246 but × in field 247.
                    HJERRW(20 * 12 + 7, OUTCNT) = If(WW_dbDataReader("tb1_J1019") + WW_dbDataReader("tb1_J7014") + 0 = WW_SUM, "○", "×")
                End While
            End If
            ' Disposing and clearing the variable on the normal path lets the Finally block see
            ' Nothing and skip a second Dispose.
            WW_dbDataReader.Dispose()
            WW_dbDataReader = Nothing
        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed to its message and the
            ' original kept as the inner exception, so the caller sees an exception instead of a
            ' False result.
            Throw New Exception("TALRORA12CHK " & ex.Message, ex)
        Finally
            ' Closes the reader on the exception path, when the loop or a column read threw before
            ' the normal Dispose was reached.
            If WW_dbDataReader IsNot Nothing Then WW_dbDataReader.Dispose()
        End Try

        ' Reached only after the query and every row have been processed without error.
        TALRORA12CHK = True
    End Function
End Class
