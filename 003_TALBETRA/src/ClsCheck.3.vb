' Checks one year's general medical income report, prefecture by prefecture and insurer by
' insurer, by comparing each entered total against a figure recomputed from its parts or from
' related tables. One ODBC query joins the main row in JISY012 with matching rows from JISY101,
' JISY102, JISY07041 and JISY12, and returns one record per insurer. For each record, the method
' adds a new column to the shared HJERRW grid, increasing the shared counter OUTCNT. Each item
' fills four cells of that column: an item ID, the entered value, the expected value, and a "○" or
' "×" mark. Any database or conversion error is rethrown with the method name in front.
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class ClsCheck

    ''' <summary>
    ''' J0102CHK:_一般診療収入
    ''' </summary>
    Public Function J0102CHK(ByVal g選択 As Integer) As Boolean
        ' The reader is declared outside the Try block so that the Finally block can still dispose
        ' it if the query or the loop throws.
        Dim dr As OdbcDataReader = Nothing
        Dim RecStr As String = ""

        '一般診療収入
        RecStr = ""
        ' The SELECT gives every column an alias made of its table alias and column name, such as
        ' tb2_J0533. The loop below reads fields only by these aliases, so renaming an alias here
        ' means changing the matching dr("...") lookup too.
        RecStr = "SELECT "
        RecStr &= " tb1.NENDO As tb1_NENDO"
        RecStr &= ", tb1.TUKI As tb1_TUKI"
        RecStr &= ", tb1.TCD As tb1_TCD"
        RecStr &= ", tb1.HCD As tb1_HCD"
        RecStr &= ", tb1.J0061 As tb1_J0061"
        RecStr &= ", tb1.J0062 As tb1_J0062"
        RecStr &= ", tb1.J0063 As tb1_J0063"
        RecStr &= ", tb1.J0064 As tb1_J0064"
        RecStr &= ", tb1.J0065 As tb1_J0065"
        RecStr &= ", tb1.J0066 As tb1_J0066"
        RecStr &= ", tb1.J0071 As tb1_J0071"
        RecStr &= ", tb1.J0072 As tb1_J0072"
        RecStr &= ", tb1.J0073 As tb1_J0073"
        RecStr &= ", tb1.J0074 As tb1_J0074"
        RecStr &= ", tb1.J0081 As tb1_J0081"
        RecStr &= ", tb1.J0082 As tb1_J0082"
        RecStr &= ", tb1.J0083 As tb1_J0083"
        RecStr &= ", tb1.J0084 As tb1_J0084"
        RecStr &= ", tb1.J0091 As tb1_J0091"
        RecStr &= ", tb1.J0092 As tb1_J0092"
        RecStr &= ", tb1.J0093 As tb1_J0093"
        RecStr &= ", tb1.J0094 As tb1_J0094"
        RecStr &= ", tb1.J0121 As tb1_J0121"
        RecStr &= ", tb1.J0122 As tb1_J0122"
        RecStr &= ", tb1.J0123 As tb1_J0123"
        RecStr &= ", tb1.J0124 As tb1_J0124"
        RecStr &= ", tb1.J0141 As tb1_J0141"
        RecStr &= ", tb1.J0142 As tb1_J0142"
        RecStr &= ", tb1.J0143 As tb1_J0143"
        RecStr &= ", tb1.J0144 As tb1_J0144"
        RecStr &= ", tb1.J0171 As tb1_J0171"
        RecStr &= ", tb1.J0172 As tb1_J0172"
        RecStr &= ", tb1.J0173 As tb1_J0173"
        RecStr &= ", tb1.J0174 As tb1_J0174"
        RecStr &= ", tb2.J0533 As tb2_J0533"
        RecStr &= ", tb2.J0071 As tb2_J0071"
        ' This column and tb5_J0533W below are the sums of two columns from JISY102. They arrive
        ' as one value, so the loop treats each as a single figure.
        RecStr &= ", tb3.J0533+tb3.J0633 As tb3_J0533W"
        RecStr &= ", tb4.J0533 As tb4_J0533"
        RecStr &= ", tb4.J0071 As tb4_J0071"
        RecStr &= ", tb5.J0533+tb5.J0633 As tb5_J0533W"
        RecStr &= ", tb6.J5283 As tb6_J5283"
        RecStr &= ", tb7.J0084 As tb7_J0084"
        RecStr &= ", tb8.J5242 As tb8_J5242"
        RecStr &= ", tb8.J5323 As tb8_J5323"
        RecStr &= ", tb8.J5561 As tb8_J5561"
        RecStr &= ", tb9.J0114 As tb9_J0114"
        RecStr &= ", tb9.J0144 As tb9_J0144"
        RecStr &= ", tb9.J0184 As tb9_J0184"
        RecStr &= ", tb9.J0524 As tb9_J0524"
        ' tb1 is the driving table. All other tables are LEFT JOINed on the same NENDO, TCD and
        ' HCD, so an insurer with no matching detail row still appears, but its joined columns
        ' come back as DBNull.
        RecStr &= " FROM JISY012 As tb1 "
        ' JISY101, JISY102 and JISY12 are each joined twice, once with DIV=00 and once with
        ' DIV=01. This lets one record carry both divisions side by side under different aliases.
        RecStr &= " LEFT JOIN JISY101 As tb2"
        RecStr &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=00)"
        RecStr &= " LEFT JOIN JISY102 As tb3"
        RecStr &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=00)"
        RecStr &= " LEFT JOIN JISY101 As tb4"
        RecStr &= " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.DIV=01)"
        RecStr &= " LEFT JOIN JISY102 As tb5"
        RecStr &= " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.DIV=01)"
        RecStr &= " LEFT JOIN JISY07041 As tb6"
        RecStr &= " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        RecStr &= " LEFT JOIN JISY12 As tb7"
        RecStr &= " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD AND tb7.DIV=00)"
        RecStr &= " LEFT JOIN JISY07041 As tb8"
        RecStr &= " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD)"
        RecStr &= " LEFT JOIN JISY12 As tb9"
        RecStr &= " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD AND tb9.DIV=01)"
        ' The year and prefecture come from shared fields. Because AND binds tighter than OR, the
        ' insurer filter reads as ((HCD = selected insurer AND g選択=0) OR (SEL flag in 保険者マスタ = 1
        ' AND g選択=1)). So 0 checks one insurer and 1 checks every insurer whose master SEL is 1,
        ' in both cases only for codes 300 to 887.
        RecStr &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0" _
            & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" _
            & " AND tb1.HCD between 300 AND 887 "
        ' The result starts as False and becomes True only after the loop finishes. Every failure
        ' path throws instead, so whenever the function returns normally it returns True.
        J0102CHK = False


        Try

            ' ExecuteSql2 returns an open reader for the built SQL. The reader is read forward
            ' once, one insurer per row.
            dr = dbj.ExecuteSql2(RecStr)

            ' When the query returns no rows, the loop is skipped. No columns are added, OUTCNT is
            ' unchanged, and the function still returns True.
            If dr.HasRows Then
                Do Until (dr.Read() = False)
                    Dim tmpNen As Date
                    tmpNen = dr("tb1_NENDO")

                    ' This holds the fifteen joined detail values as strings before they are
                    ' converted to numbers. Each slot starts at "0", so a DBNull from a LEFT JOIN
                    ' that found nothing becomes zero rather than an error.
                    Dim wk_五訂_一般診療収入(15 - 1) As String     '数値クリア
                    Dim a一般診療収入_1 As Decimal
                    Dim a一般診療収入_2 As Decimal
                    Dim a一般診療収入_3 As Decimal
                    Dim a一般診療収入_4 As Decimal
                    Dim a一般診療収入_5 As Decimal
                    Dim a一般診療収入_21 As Decimal
                    Dim a一般診療収入_22 As Decimal
                    Dim a一般診療収入_23 As Decimal
                    Dim a一般診療収入_32 As Decimal
                    Dim a一般診療収入_33 As Decimal
                    Dim a一般診療収入_61 As Decimal
                    Dim a一般診療収入_62 As Decimal
                    Dim a一般診療収入_66 As Decimal
                    Dim a一般診療収入_67 As Decimal
                    Dim a一般診療収入_7 As Decimal
                    ' The slots must be reset to "0" for every row. Otherwise a value from the
                    ' previous insurer could remain in a slot whose field is DBNull in this row.
                    For i具 = 0 To 14
                        wk_五訂_一般診療収入(i具) = "0"
                    Next

                    '一般診療収入
                    If dr.HasRows Then
                        ' The slot order follows the aliases: 0 tb2_J0533, 1 tb2_J0071, 2
                        ' tb3_J0533W, 3 tb4_J0533, 4 tb4_J0071, 5 tb5_J0533W, 6 tb6_J5283, 7
                        ' tb7_J0084, 8 tb9_J0114, 9 tb9_J0144, 10 tb9_J0184, 11 tb8_J5242, 12
                        ' tb8_J5323, 13 tb8_J5561, and 14 tb9_J0524.
                        If IsDBNull(dr("tb2_J0533")) = False Then
                            wk_五訂_一般診療収入(0) = dr("tb2_J0533")
                        End If
                        If IsDBNull(dr("tb2_J0071")) = False Then
                            wk_五訂_一般診療収入(1) = dr("tb2_J0071")
                        End If
                        If IsDBNull(dr("tb3_J0533W")) = False Then
                            wk_五訂_一般診療収入(2) = dr("tb3_J0533W")
                        End If
                        If IsDBNull(dr("tb4_J0533")) = False Then
                            wk_五訂_一般診療収入(3) = dr("tb4_J0533")
                        End If
                        If IsDBNull(dr("tb4_J0071")) = False Then
                            wk_五訂_一般診療収入(4) = dr("tb4_J0071")
                        End If
                        If IsDBNull(dr("tb5_J0533W")) = False Then
                            wk_五訂_一般診療収入(5) = dr("tb5_J0533W")
                        End If
                        If IsDBNull(dr("tb6_J5283")) = False Then
                            wk_五訂_一般診療収入(6) = dr("tb6_J5283")
                        End If
                        If IsDBNull(dr("tb7_J0084")) = False Then
                            wk_五訂_一般診療収入(7) = dr("tb7_J0084")
                        End If
                        If IsDBNull(dr("tb9_J0114")) = False Then
                            wk_五訂_一般診療収入(8) = dr("tb9_J0114")
                        End If
                        If IsDBNull(dr("tb9_J0144")) = False Then
                            wk_五訂_一般診療収入(9) = dr("tb9_J0144")
                        End If
                        If IsDBNull(dr("tb9_J0184")) = False Then
                            wk_五訂_一般診療収入(10) = dr("tb9_J0184")
                        End If
                        If IsDBNull(dr("tb8_J5242")) = False Then
                            wk_五訂_一般診療収入(11) = dr("tb8_J5242")
                        End If
                        If IsDBNull(dr("tb8_J5323")) = False Then
                            wk_五訂_一般診療収入(12) = dr("tb8_J5323")
                        End If
                        If IsDBNull(dr("tb8_J5561")) = False Then
                            wk_五訂_一般診療収入(13) = dr("tb8_J5561")
                        End If
                        If IsDBNull(dr("tb9_J0524")) = False Then
                            wk_五訂_一般診療収入(14) = dr("tb9_J0524")
                        End If
                    End If

                    ' NENDO, TCD and HCD are read into locals here. The grid header below reads
                    ' the same fields again directly from the reader.
                    Dim NENDO As String = dr("tb1_NENDO")   '年度
                    Dim TCD As Decimal = dr("tb1_TCD")   '取得区分
                    Dim HCD As Decimal = dr("tb1_HCD")   '保険者コード

                    ' The numeric variables do not map to the slots in order. For example, _22
                    ' comes from slot 1 and _23 from slot 4, so the item sums below depend on this
                    ' exact mapping. Val parses the leading number of a string, so "12345" becomes
                    ' 12345 and "0" becomes 0.
                    a一般診療収入_1 = Val(wk_五訂_一般診療収入(0))
                    a一般診療収入_2 = Val(wk_五訂_一般診療収入(2))
                    a一般診療収入_3 = Val(wk_五訂_一般診療収入(3))
                    a一般診療収入_4 = Val(wk_五訂_一般診療収入(5))
                    a一般診療収入_21 = Val(wk_五訂_一般診療収入(6))
                    a一般診療収入_22 = Val(wk_五訂_一般診療収入(1))
                    a一般診療収入_23 = Val(wk_五訂_一般診療収入(4))
                    a一般診療収入_32 = Val(wk_五訂_一般診療収入(7))
                    a一般診療収入_33 = Val(wk_五訂_一般診療収入(8))
                    a一般診療収入_5 = Val(wk_五訂_一般診療収入(9))
                    a一般診療収入_61 = Val(wk_五訂_一般診療収入(11))
                    a一般診療収入_62 = Val(wk_五訂_一般診療収入(12))
                    a一般診療収入_7 = Val(wk_五訂_一般診療収入(10))
                    a一般診療収入_67 = Val(wk_五訂_一般診療収入(13))
                    a一般診療収入_66 = Val(wk_五訂_一般診療収入(14))

                    ' Each record claims the next column number before writing. This means the
                    ' first column written by this method is OUTCNT plus one, following whatever
                    ' columns earlier checks have already added.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension. So the first index stays
                    ' fixed at 0 to 400, and the existing columns are kept while column OUTCNT is
                    ' added.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    '一般診療収入1-1(保険診療収入)　計 (1)
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")   '年度
                    If IsDBNull(dr("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI")    '月
                    Else
                        HJERRW(1, OUTCNT) = ""    '月
                    End If

                    HJERRW(2, OUTCNT) = dr("tb1_TCD")     '取得区分
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")     '保険者コード
                    HJERRW(4, OUTCNT) = 806          '様式
                    HJERRW(5, OUTCNT) = "様式第１－２"        '帳票ID
                    '一般診療収入1-1(保険診療収入)　計 (1)
                    HJERRW(6, OUTCNT) = "EJ01201"           '項目ID
                    ' Values are shown with the "#,0" format, so 1234567 appears as "1,234,567".
                    HJERRW(6 + 80, OUTCNT) = Val(dr("tb1_J0061") + 0).ToString("#,0")       '入力値①
                    ' The expected total is the sum of four joined figures. For example, J0061=500
                    ' with parts 200, 100, 150 and 50 gives 500, so the mark is "○". A mismatch
                    ' such as 480 against 500 gives "×". The comparison uses the raw numbers, not
                    ' the formatted text.
                    HJERRW(6 + (80 * 2), OUTCNT) = Val(a一般診療収入_1 + a一般診療収入_2 + a一般診療収入_3 + a一般診療収入_4).ToString("#,0")
                    '論理チェック３
                    HJERRW(6 + (80 * 3), OUTCNT) = If(dr("tb1_J0061") + 0 = (a一般診療収入_1 + a一般診療収入_2 + a一般診療収入_3 + a一般診療収入_4), "○", "×")

                    '一般診療収入1-1.1(保険診療収入)　うち入院診療収入 (2)
                    HJERRW(7, OUTCNT) = "EJ01202"           '項目ID
                    HJERRW(7 + 80, OUTCNT) = Val(dr("tb1_J0064") + 0).ToString("#,0")       '入力値①
                    ' A single-source item: the expected value is one joined figure, and the mark
                    ' records whether the entered value equals it exactly.
                    HJERRW(7 + (80 * 2), OUTCNT) = Val(a一般診療収入_21).ToString("#,0")
                    '論理チェック３
                    HJERRW(7 + (80 * 3), OUTCNT) = If(dr("tb1_J0064") + 0 = a一般診療収入_21, "○", "×")

                    '一般診療収入1-3(保険外診療収入)　計 (3)
                    HJERRW(8, OUTCNT) = "EJ01203"           '項目ID
                    HJERRW(8 + 80, OUTCNT) = Val(dr("tb1_J0065") + 0).ToString("#,0")       '入力値①
                    ' Two joined figures, from slots 1 and 4, are added to give the expected value
                    ' for J0065.
                    HJERRW(8 + (80 * 2), OUTCNT) = Val(a一般診療収入_22 + a一般診療収入_23).ToString("#,0")
                    '論理チェック３
                    HJERRW(8 + (80 * 3), OUTCNT) = If(dr("tb1_J0065") + 0 = a一般診療収入_22 + a一般診療収入_23, "○", "×")

                    '一般診療収入1-4(その他の事業収益)　計 (4)
                    HJERRW(9, OUTCNT) = "EJ01204"           '項目ID
                    HJERRW(9 + 80, OUTCNT) = Val(dr("tb1_J0081") + 0).ToString("#,0")       '入力値①
                    HJERRW(9 + (80 * 2), OUTCNT) = Val(a一般診療収入_32).ToString("#,0")
                    '論理チェック３
                    HJERRW(9 + (80 * 3), OUTCNT) = If(dr("tb1_J0081") + 0 = a一般診療収入_32, "○", "×")

                    '一般診療収入2(受託検診・人間ドック収入) (5)
                    HJERRW(10, OUTCNT) = "EJ01205"           '項目ID
                    HJERRW(10 + 80, OUTCNT) = Val(dr("tb1_J0091") + 0).ToString("#,0")       '入力値①
                    HJERRW(10 + (80 * 2), OUTCNT) = Val(a一般診療収入_33).ToString("#,0")
                    '論理チェック３
                    HJERRW(10 + (80 * 3), OUTCNT) = If(dr("tb1_J0091") + 0 = a一般診療収入_33, "○", "×")

                    '入院（1回目から43回目まで） (7)
                    HJERRW(11, OUTCNT) = ""           '項目ID
                    ' Item 11 is left empty in all four cells, so this position in the column
                    ' carries no check but items 12 to 25 keep their fixed positions.
                    HJERRW(11 + 80, OUTCNT) = ""       '入力値①
                    HJERRW(11 + (80 * 2), OUTCNT) = ""
                    HJERRW(11 + (80 * 3), OUTCNT) = ""

                    'その他の高額 (8)
                    HJERRW(12, OUTCNT) = "EJ01207"           '項目ID
                    HJERRW(12 + 80, OUTCNT) = Val(dr("tb1_J0121") + 0).ToString("#,0")       '入力値①
                    HJERRW(12 + (80 * 2), OUTCNT) = Val(a一般診療収入_5).ToString("#,0")
                    '論理チェック３
                    HJERRW(12 + (80 * 3), OUTCNT) = If(dr("tb1_J0121") + 0 = a一般診療収入_5, "○", "×")

                    '計 (16)
                    HJERRW(13, OUTCNT) = "EJ01208"           '項目ID
                    HJERRW(13 + 80, OUTCNT) = Val(dr("tb1_J0071") + 0).ToString("#,0")       '入力値①
                    ' Here the check is inside tb1 itself: J0071 must equal J0072 + J0073 − J0074.
                    ' For example, 300 + 50 − 20 gives an expected 330.
                    HJERRW(13 + (80 * 2), OUTCNT) = Val(dr("tb1_J0072") + dr("tb1_J0073") - dr("tb1_J0074") + 0).ToString("#,0")
                    '論理チェック３
                    HJERRW(13 + (80 * 3), OUTCNT) = If(dr("tb1_J0071") + 0 = (dr("tb1_J0072") + dr("tb1_J0073") - dr("tb1_J0074") + 0), "○", "×")

                    '医療事業収益　計 (17)
                    HJERRW(14, OUTCNT) = "EJ01209"           '項目ID
                    HJERRW(14 + 80, OUTCNT) = Val(dr("tb1_J0071") + 0).ToString("#,0")       '入力値①
                    ' The next check also uses only tb1: J0071 must equal the sum of J0081, J0091,
                    ' J0141, J0121 and J0171 from the same row.
                    HJERRW(14 + (80 * 2), OUTCNT) = Val(dr("tb1_J0081") + dr("tb1_J0091") + dr("tb1_J0141") + dr("tb1_J0121") + dr("tb1_J0171") + 0).ToString("#,0")
                    '論理チェック３
                    HJERRW(14 + (80 * 3), OUTCNT) = If(dr("tb1_J0071") + 0 = (dr("tb1_J0081") + dr("tb1_J0091") + dr("tb1_J0141") + dr("tb1_J0121") + dr("tb1_J0171") + 0), "○", "×")

                    '国庫補助等収入　計 (18)
                    HJERRW(15, OUTCNT) = "EJ01210"           '項目ID
                    HJERRW(15 + 80, OUTCNT) = Val(dr("tb1_J0072") + 0).ToString("#,0")       '入力値①
                    ' J0072 is compared against the sum of the second column of each group: J0082,
                    ' J0092, J0142, J0122 and J0172.
                    HJERRW(15 + (80 * 2), OUTCNT) = Val(dr("tb1_J0082") + dr("tb1_J0092") + dr("tb1_J0142") + dr("tb1_J0122") + dr("tb1_J0172") + 0).ToString("#,0")
                    '論理チェック３
                    HJERRW(15 + (80 * 3), OUTCNT) = If(dr("tb1_J0072") + 0 = (dr("tb1_J0082") + dr("tb1_J0092") + dr("tb1_J0142") + dr("tb1_J0122") + dr("tb1_J0172") + 0), "○", "×")

                    '受託検診・人間ドック収入　計 (19)
                    HJERRW(16, OUTCNT) = "EJ01211"           '項目ID
                    HJERRW(16 + 80, OUTCNT) = Val(dr("tb1_J0081") + 0).ToString("#,0")       '入力値①
                    ' The items from here through 24 use the same pattern within one group. The
                    ' first column equals the second plus the third minus the fourth, as in J0081
                    ' = J0082 + J0083 − J0084.
                    HJERRW(16 + (80 * 2), OUTCNT) = Val(dr("tb1_J0082") + dr("tb1_J0083") - dr("tb1_J0084") + 0).ToString("#,0")
                    '論理チェック３
                    HJERRW(16 + (80 * 3), OUTCNT) = If(dr("tb1_J0081") + 0 = (dr("tb1_J0082") + dr("tb1_J0083") - dr("tb1_J0084") + 0), "○", "×")

                    'その他の事業収益　計 (20)
                    HJERRW(17, OUTCNT) = "EJ01212"           '項目ID
                    HJERRW(17 + 80, OUTCNT) = Val(dr("tb1_J0091") + 0).ToString("#,0")       '入力値①
                    HJERRW(17 + (80 * 2), OUTCNT) = Val(dr("tb1_J0092") + dr("tb1_J0093") - dr("tb1_J0094") + 0).ToString("#,0")
                    '論理チェック３
                    HJERRW(17 + (80 * 3), OUTCNT) = If(dr("tb1_J0091") + 0 = (dr("tb1_J0092") + dr("tb1_J0093") - dr("tb1_J0094") + 0), "○", "×")

                    '保健事業収益　計　（21)
                    HJERRW(18, OUTCNT) = "EJ01213"           '項目ID
                    HJERRW(18 + 80, OUTCNT) = Val(dr("tb1_J0121") + 0).ToString("#,0")       '入力値①
                    HJERRW(18 + (80 * 2), OUTCNT) = Val(dr("tb1_J0122") + dr("tb1_J0123") - dr("tb1_J0124") + 0).ToString("#,0")
                    '論理チェック３
                    HJERRW(18 + (80 * 3), OUTCNT) = If(dr("tb1_J0121") + 0 = (dr("tb1_J0122") + dr("tb1_J0123") - dr("tb1_J0124") + 0), "○", "×")

                    '1.イ (22)
                    HJERRW(19, OUTCNT) = "EJ01214"           '項目ID
                    HJERRW(19 + 80, OUTCNT) = Val(dr("tb1_J0062") + 0).ToString("#,0")       '入力値①
                    HJERRW(19 + (80 * 2), OUTCNT) = Val(a一般診療収入_61).ToString("#,0")
                    '論理チェック３
                    HJERRW(19 + (80 * 3), OUTCNT) = If(dr("tb1_J0062") + 0 = a一般診療収入_61, "○", "×")

                    '1.ロ (23)
                    HJERRW(20, OUTCNT) = "EJ01215"           '項目ID
                    HJERRW(20 + 80, OUTCNT) = Val(dr("tb1_J0063") + 0).ToString("#,0")       '入力値①
                    HJERRW(20 + (80 * 2), OUTCNT) = Val(a一般診療収入_62).ToString("#,0")
                    '論理チェック３
                    HJERRW(20 + (80 * 3), OUTCNT) = If(dr("tb1_J0063") + 0 = a一般診療収入_62, "○", "×")

                    'イ　自施設分　収入　（単位：百万円）　計　（41)
                    HJERRW(21, OUTCNT) = "EJ01216"           '項目ID
                    HJERRW(21 + 80, OUTCNT) = Val(dr("tb1_J0141") + 0).ToString("#,0")       '入力値①
                    HJERRW(21 + (80 * 2), OUTCNT) = Val(dr("tb1_J0142") + dr("tb1_J0143") - dr("tb1_J0144") + 0).ToString("#,0")
                    '論理チェック３
                    HJERRW(21 + (80 * 3), OUTCNT) = If(dr("tb1_J0141") + 0 = (dr("tb1_J0142") + dr("tb1_J0143") - dr("tb1_J0144") + 0), "○", "×")

                    '(ｲ)うち被保険者１人当たり診療収入 (43)
                    HJERRW(22, OUTCNT) = "EJ01218"           '項目ID
                    ' Items 21 and 22 both take J0141 as the entered value. Item 21 checks it
                    ' against tb1's own columns, and item 22 checks it against the joined figure
                    ' from slot 10.
                    HJERRW(22 + 80, OUTCNT) = Val(dr("tb1_J0141") + 0).ToString("#,0")       '入力値①
                    HJERRW(22 + (80 * 2), OUTCNT) = Val(a一般診療収入_7).ToString("#,0")
                    '論理チェック３
                    HJERRW(22 + (80 * 3), OUTCNT) = If(dr("tb1_J0141") + 0 = a一般診療収入_7, "○", "×")

                    'ホ　他施設分　収入 (44)
                    HJERRW(23, OUTCNT) = "EJ01219"           '項目ID
                    HJERRW(23 + 80, OUTCNT) = Val(dr("tb1_J0066") + 0).ToString("#,0")       '入力値①
                    HJERRW(23 + (80 * 2), OUTCNT) = Val(a一般診療収入_67).ToString("#,0")
                    '論理チェック３
                    HJERRW(23 + (80 * 3), OUTCNT) = If(dr("tb1_J0066") + 0 = a一般診療収入_67, "○", "×")

                    '(ﾎ)うち被保険者１人当たり診療収入 (46)
                    HJERRW(24, OUTCNT) = "EJ01220"           '項目ID
                    HJERRW(24 + 80, OUTCNT) = Val(dr("tb1_J0171") + 0).ToString("#,0")       '入力値①
                    HJERRW(24 + (80 * 2), OUTCNT) = Val(dr("tb1_J0172") + dr("tb1_J0173") - dr("tb1_J0174") + 0).ToString("#,0")
                    '論理チェック３
                    HJERRW(24 + (80 * 3), OUTCNT) = If(dr("tb1_J0171") + 0 = (dr("tb1_J0172") + dr("tb1_J0173") - dr("tb1_J0174") + 0), "○", "×")

                    '1 診療費用額 (46)
                    HJERRW(25, OUTCNT) = "EJ01221"           '項目ID
                    ' Items 24 and 25 both use J0171 as the entered value. Item 24 checks it
                    ' against the J0172/J0173/J0174 formula, and item 25 checks it against the
                    ' joined figure from slot 14.
                    HJERRW(25 + 80, OUTCNT) = Val(dr("tb1_J0171") + 0).ToString("#,0")       '入力値①
                    HJERRW(25 + (80 * 2), OUTCNT) = Val(a一般診療収入_66).ToString("#,0")
                    '論理チェック３
                    HJERRW(25 + (80 * 3), OUTCNT) = If(dr("tb1_J0171") + 0 = a一般診療収入_66, "○", "×")

                Loop

            End If

            ' The reader is set to Nothing after it is disposed, so the Finally block does not
            ' dispose it a second time on the success path.
            dr.Dispose()
            dr = Nothing
            '---------------------------------------------------------------------------'
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and "J0102CHK" is added in
            ' front of the message to show which check failed.
            Throw New Exception("J0102CHK " & ex.Message, ex)
        Finally
            ' This runs only when an exception skipped the normal disposal above, so the reader is
            ' closed before the wrapped exception leaves the method.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        '終了
        J0102CHK = True

    End Function

End Class
