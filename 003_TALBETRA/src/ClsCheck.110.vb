' Cross-checks the figures in JISNC11 against JISNC11A, JISNC13 and JISNB for one NENDO and TCD,
' and appends one result record per joined row to the shared HJERRW array. TALRORA11CHK builds a
' single joined query and reads the reader from dbj.ExecuteSql2 forward once. For each row it
' writes the identifying fields and then 24 checks, coded EJ0C001 to EJ0C024. Each check fills
' four slots spaced 80 apart: the code, the left value, the right value, and a mark that is "○"
' when the values are equal and "×" otherwise ("△" for EJ0C014). OUTCNT and HJERRW are shared
' across ClsCheck, so records already present stay and new ones are added after them.
Option Explicit On
Option Strict Off
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports Microsoft

Partial Public Class ClsCheck

    ''' <summary>
    ''' 実績年報Ｃ（１）データチェック
    ''' </summary>
    Public Function TALRORA11CHK(ByVal g選択 As Integer) As Boolean

        ' The reader is declared outside Try so that Finally can still dispose it when the query
        ' or the loop throws partway through.
        Dim AdPr As OdbcDataReader = Nothing

        ' Every selected column gets an alias prefixed with its table alias (tb1_, tb2_, tb3_,
        ' tb4_), and the loop reads values only through these aliases, so renaming a column here
        ' requires the same change in the matching Item call below.
        Dim SQLSTR As String = ""
        SQLSTR = "SELECT "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ", tb1.TUKI As tb1_TUKI"
        SQLSTR += ", tb1.TCD As tb1_TCD"
        SQLSTR += ", tb1.HCD As tb1_HCD"
        SQLSTR += ", tb1.J1063 As tb1_J1063"
        SQLSTR += ", tb1.J1061 As tb1_J1061"
        SQLSTR += ", tb1.J1062 As tb1_J1062"
        SQLSTR += ", tb1.J1066 As tb1_J1066"
        SQLSTR += ", tb1.J1093 As tb1_J1093"
        SQLSTR += ", tb1.J1091 As tb1_J1091"
        SQLSTR += ", tb1.J1092 As tb1_J1092"
        SQLSTR += ", tb1.J1096 As tb1_J1096"
        SQLSTR += ", tb1.J2063 As tb1_J2063"
        SQLSTR += ", tb1.J2061 As tb1_J2061"
        SQLSTR += ", tb1.J2062 As tb1_J2062"
        SQLSTR += ", tb1.J2066 As tb1_J2066"
        SQLSTR += ", tb1.J2093 As tb1_J2093"
        SQLSTR += ", tb1.J2091 As tb1_J2091"
        SQLSTR += ", tb1.J2092 As tb1_J2092"
        SQLSTR += ", tb1.J2096 As tb1_J2096"
        SQLSTR += ", tb1.J3063 As tb1_J3063"
        SQLSTR += ", tb1.J3061 As tb1_J3061"
        SQLSTR += ", tb1.J3062 As tb1_J3062"
        SQLSTR += ", tb1.J3066 As tb1_J3066"
        SQLSTR += ", tb1.J3093 As tb1_J3093"
        SQLSTR += ", tb1.J3091 As tb1_J3091"
        SQLSTR += ", tb1.J3092 As tb1_J3092"
        SQLSTR += ", tb1.J3096 As tb1_J3096"
        SQLSTR += ", tb1.J4063 As tb1_J4063"
        SQLSTR += ", tb1.J4061 As tb1_J4061"
        SQLSTR += ", tb1.J4062 As tb1_J4062"
        SQLSTR += ", tb1.J4066 As tb1_J4066"
        SQLSTR += ", tb1.J4093 As tb1_J4093"
        SQLSTR += ", tb1.J4091 As tb1_J4091"
        SQLSTR += ", tb1.J4092 As tb1_J4092"
        SQLSTR += ", tb1.J4096 As tb1_J4096"
        SQLSTR += ", tb1.J1011 As tb1_J1011"
        SQLSTR += ", tb1.J2011 As tb1_J2011"
        SQLSTR += ", tb1.J3011 As tb1_J3011"
        SQLSTR += ", tb1.J4011 As tb1_J4011"
        SQLSTR += ", tb1.J1012 As tb1_J1012"
        SQLSTR += ", tb1.J1032 As tb1_J1032"
        SQLSTR += ", tb1.J1082 As tb1_J1082"
        SQLSTR += ", tb1.J5063 As tb1_J5063"
        SQLSTR += ", tb1.J5061 As tb1_J5061"
        SQLSTR += ", tb1.J5062 As tb1_J5062"
        SQLSTR += ", tb1.J5066 As tb1_J5066"
        SQLSTR += ", tb1.J5093 As tb1_J5093"
        SQLSTR += ", tb1.J5091 As tb1_J5091"
        SQLSTR += ", tb1.J5092 As tb1_J5092"
        SQLSTR += ", tb1.J5096 As tb1_J5096"
        SQLSTR += ", tb1.J5011 As tb1_J5011"
        ' Columns from tb2 (JISNC11A) feed checks EJ0C019 to EJ0C024.
        SQLSTR += ", tb2.J6063 As tb2_J6063"
        SQLSTR += ", tb2.J6061 As tb2_J6061"
        SQLSTR += ", tb2.J6062 As tb2_J6062"
        SQLSTR += ", tb2.J6066 As tb2_J6066"
        SQLSTR += ", tb2.J6093 As tb2_J6093"
        SQLSTR += ", tb2.J6091 As tb2_J6091"
        SQLSTR += ", tb2.J6092 As tb2_J6092"
        SQLSTR += ", tb2.J6096 As tb2_J6096"
        SQLSTR += ", tb2.J7063 As tb2_J7063"
        SQLSTR += ", tb2.J7061 As tb2_J7061"
        SQLSTR += ", tb2.J7062 As tb2_J7062"
        SQLSTR += ", tb2.J7066 As tb2_J7066"
        SQLSTR += ", tb2.J7093 As tb2_J7093"
        SQLSTR += ", tb2.J7091 As tb2_J7091"
        SQLSTR += ", tb2.J7092 As tb2_J7092"
        SQLSTR += ", tb2.J7096 As tb2_J7096"
        SQLSTR += ", tb2.J6011 As tb2_J6011"
        SQLSTR += ", tb2.J7011 As tb2_J7011"
        ' tb3 (JISNC13) supplies the seven right-hand values that are copied into COM(0) to
        ' COM(6).
        SQLSTR += ", tb3.J1083 As tb3_J1083"
        SQLSTR += ", tb3.J2083 As tb3_J2083"
        SQLSTR += ", tb3.J3083 As tb3_J3083"
        SQLSTR += ", tb3.J4083 As tb3_J4083"
        SQLSTR += ", tb3.J5083 As tb3_J5083"
        SQLSTR += ", tb3.J6083 As tb3_J6083"
        SQLSTR += ", tb3.J7083 As tb3_J7083"
        ' tb4 (JISNB) supplies the three right-hand values that are copied into COM(7) to COM(9).
        SQLSTR += ", tb4.J0011 As tb4_J0011"
        SQLSTR += ", tb4.J0021 As tb4_J0021"
        SQLSTR += ", tb4.J0041 As tb4_J0041"
        SQLSTR += " FROM JISNC11 As tb1 "
        ' tb3 and tb4 are LEFT JOINed on NENDO, TCD and HCD, so a tb1 row with no match still
        ' appears, with NULL in their columns; the loop turns those NULLs into "0".
        SQLSTR += " LEFT JOIN JISNC13 As tb3"
        SQLSTR += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        SQLSTR += " LEFT JOIN JISNB As tb4"
        SQLSTR += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        ' tb2 is an INNER JOIN, so a tb1 row with no JISNC11A row for the same NENDO, TCD and HCD
        ' is dropped and gets no result record at all.
        SQLSTR += " INNER JOIN JISNC11A As tb2 On tb1.NENDO =  tb2.NENDO AND tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD"
        ' SQL AND binds tighter than OR, so the condition reads as (HCD is gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and g選択 is
        ' 0) or (SEL in 保険者マスタ for that TCD and HCD is 1 and g選択 is 1). g選択 is pasted in as a
        ' literal, which gives tests such as "0=0" or "1=0" that switch one branch on and the
        ' other off; any other value matches nothing. NENDO is compared as a quoted string and TCD
        ' and HCD unquoted, and BETWEEN limits HCD to 1 through 887 inclusive in both modes.
        SQLSTR += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 887 "

        Dim rec As Boolean = False

        Try

            '検索実行
            AdPr = dbj.ExecuteSql2(SQLSTR)

            ' When no row matches, the loop is skipped, nothing is appended, OUTCNT is unchanged,
            ' and the method still returns True.
            If AdPr.HasRows = True Then

                ' Read advances the forward-only reader and returns False after the last row,
                ' which ends the loop; each pass handles exactly one joined row.
                Do Until AdPr.Read <> True

                    '年月
                    Dim WORK_NENDO As Date = AdPr.Item("tb1_NENDO")

                    ' Every slot starts as "0", so a NULL from the left-joined tables gives 0
                    ' after Val below.
                    Dim COM(10) As String

                    For i As Integer = 0 To 10
                        COM(i) = "0"
                    Next

                    If AdPr.HasRows = True Then
                        ' A NULL here means either that no JISNC13 row matched or that the column
                        ' itself is NULL; in both cases COM keeps "0". Assigning the Object to a
                        ' String element turns it into text, and Val turns that text back into a
                        ' number below.
                        If Not IsDBNull(AdPr.Item("tb3_J1083")) Then COM(0) = AdPr.Item("tb3_J1083")
                        If Not IsDBNull(AdPr.Item("tb3_J2083")) Then COM(1) = AdPr.Item("tb3_J2083")
                        If Not IsDBNull(AdPr.Item("tb3_J3083")) Then COM(2) = AdPr.Item("tb3_J3083")
                        If Not IsDBNull(AdPr.Item("tb3_J4083")) Then COM(3) = AdPr.Item("tb3_J4083")
                        If Not IsDBNull(AdPr.Item("tb3_J5083")) Then COM(4) = AdPr.Item("tb3_J5083")
                        If Not IsDBNull(AdPr.Item("tb3_J6083")) Then COM(5) = AdPr.Item("tb3_J6083")
                        If Not IsDBNull(AdPr.Item("tb3_J7083")) Then COM(6) = AdPr.Item("tb3_J7083")

                        ' The same defaulting applies to the three JISNB values in COM(7) to
                        ' COM(9).
                        If Not IsDBNull(AdPr.Item("tb4_J0011")) Then COM(7) = AdPr.Item("tb4_J0011")
                        If Not IsDBNull(AdPr.Item("tb4_J0021")) Then COM(8) = AdPr.Item("tb4_J0021")
                        If Not IsDBNull(AdPr.Item("tb4_J0041")) Then COM(9) = AdPr.Item("tb4_J0041")

                    End If

                    'Ｃ（３）⑧
                    Dim WORK_COM1 As Decimal = Val(COM(0))
                    ' COM(0) to COM(3) come from tb3 J1083 to J4083 and are the right-hand sides
                    ' of checks EJ0C009 to EJ0C012. Val returns a Double, which is converted to
                    ' Decimal here, and it gives 0 for the default "0".
                    Dim WORK_COM2 As Decimal = Val(COM(1))
                    Dim WORK_COM3 As Decimal = Val(COM(2))
                    Dim WORK_COM4 As Decimal = Val(COM(3))
                    'Ｃ（３）９
                    Dim WORK_D_COM1 As Decimal = Val(COM(7))
                    Dim WORK_D_COM2 As Decimal = Val(COM(8))
                    Dim WORK_D_COM3 As Decimal = Val(COM(9))

                    ' COM(4) to COM(6) hold tb3 J5083, J6083 and J7083, which are compared in
                    ' checks EJ0C018, EJ0C023 and EJ0C024.
                    Dim WORK_D_NYUIN_COM1 As Decimal = Val(COM(4))
                    Dim WORK_D_NYUIN_COM2 As Decimal = Val(COM(5))
                    Dim WORK_D_NYUIN_COM3 As Decimal = Val(COM(6))

                    'データあり

                    OUTCNT += 1
                    ' OUTCNT is incremented before the ReDim so that the new last index exists
                    ' before anything is written to it. With Preserve, Visual Basic lets only the
                    ' last dimension change, so the first bound must stay 400 wherever HJERRW is
                    ' resized. For example, if OUTCNT was 5 it becomes 6, record index 6 is added,
                    ' and records 0 to 5 keep their data.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Indices 0 to 5 of a record identify it: NENDO, TUKI, TCD, HCD, the constant
                    ' 3 at index 4, and the title at index 5; the check slots start at 6.
                    HJERRW(0, OUTCNT) = AdPr.Item("tb1_NENDO")                              '年度
                    ' TUKI is the only identifying tb1 column that is checked for NULL, and it
                    ' becomes "" when NULL.
                    If Not IsDBNull(AdPr.Item("tb1_TUKI")) Then                             '月
                        HJERRW(1, OUTCNT) = AdPr.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = AdPr.Item("tb1_TCD")                                '都道府県
                    HJERRW(3, OUTCNT) = AdPr.Item("tb1_HCD")                                '保険者
                    HJERRW(4, OUTCNT) = 3                                                   '桁数
                    HJERRW(5, OUTCNT) = "実績年報Ｃ（１）"                                  'タイトル
                    '------------------------ 1/3月Ｃ（１）① <=  Ｃ（１）② + Ｃ（１）③ + Ｃ（１）④
                    HJERRW(6, OUTCNT) = "EJ0C001"
                    ' Check k uses four slots: the code at 5+k, the left value at 85+k, the right
                    ' value at 165+k and the mark at 245+k, so EJ0C001 uses 6, 86, 166 and 246.
                    ' Values are formatted as text with "#,0", so 1234567 becomes "1,234,567".
                    HJERRW(86, OUTCNT) = Val(AdPr.Item("tb1_J1063") + 0).ToString("#,0")                                       'Ｃ（１）①
                    ' The right-hand value is J1061 minus J1062 minus J1066, not a sum; for
                    ' example, 100, 30 and 20 give 50.
                    HJERRW(166, OUTCNT) = Val(AdPr.Item("tb1_J1061") - AdPr.Item("tb1_J1062") - AdPr.Item("tb1_J1066") + 0).ToString("#,0")                               'Ｃ（１）②+③+④
                    ' The mark compares the raw late-bound Object values again rather than the
                    ' formatted strings. With the example above, J1063 = 50 gives "○" and J1063 =
                    ' 51 gives "×".
                    HJERRW(246, OUTCNT) = If(AdPr.Item("tb1_J1063") + 0 = AdPr.Item("tb1_J1061") - AdPr.Item("tb1_J1062") - AdPr.Item("tb1_J1066") + 0, "○", "×")
                    '------------------------ 2/3月Ｃ（１）⑤ <=  Ｃ（１）⑥ + Ｃ（１）⑦ + Ｃ（１）⑧
                    HJERRW(7, OUTCNT) = "EJ0C002"
                    ' EJ0C002 to EJ0C008 repeat the same pattern over J1 to J4: each J?063 is
                    ' compared with J?061 − J?062 − J?066, and each J?093 with J?091 − J?092 −
                    ' J?096.
                    HJERRW(87, OUTCNT) = Val(AdPr.Item("tb1_J1093") + 0).ToString("#,0")                                       'Ｃ（１）⑤
                    HJERRW(167, OUTCNT) = Val(AdPr.Item("tb1_J1091") - AdPr.Item("tb1_J1092") - AdPr.Item("tb1_J1096") + 0).ToString("#,0")                               'Ｃ（１）⑥+⑦+⑧
                    HJERRW(247, OUTCNT) = If(AdPr.Item("tb1_J1093") + 0 = AdPr.Item("tb1_J1091") - AdPr.Item("tb1_J1092") - AdPr.Item("tb1_J1096") + 0, "○", "×")
                    '------------------------ 3/3月Ｃ（１）⑨ <=  Ｃ（１）⑩ + Ｃ（１）⑪ + Ｃ（１）⑫
                    HJERRW(8, OUTCNT) = "EJ0C003"
                    HJERRW(88, OUTCNT) = Val(AdPr.Item("tb1_J2063") + 0).ToString("#,0")                                       'Ｃ（１）⑨
                    HJERRW(168, OUTCNT) = Val(AdPr.Item("tb1_J2061") - AdPr.Item("tb1_J2062") - AdPr.Item("tb1_J2066") + 0).ToString("#,0")                               'Ｃ（１）⑩+⑪+⑫
                    HJERRW(248, OUTCNT) = If(AdPr.Item("tb1_J2063") + 0 = AdPr.Item("tb1_J2061") - AdPr.Item("tb1_J2062") - AdPr.Item("tb1_J2066") + 0, "○", "×")
                    '------------------------ 4/3月Ｃ（１）⑬ <=  Ｃ（１）⑭ + Ｃ（１）⑮ + Ｃ（１）⑯
                    HJERRW(9, OUTCNT) = "EJ0C004"
                    HJERRW(89, OUTCNT) = Val(AdPr.Item("tb1_J2093") + 0).ToString("#,0")                                       'Ｃ（１）⑬
                    HJERRW(169, OUTCNT) = Val(AdPr.Item("tb1_J2091") - AdPr.Item("tb1_J2092") - AdPr.Item("tb1_J2096") + 0).ToString("#,0")                               'Ｃ（１）⑭+⑮+⑯
                    HJERRW(249, OUTCNT) = If(AdPr.Item("tb1_J2093") + 0 = AdPr.Item("tb1_J2091") - AdPr.Item("tb1_J2092") - AdPr.Item("tb1_J2096") + 0, "○", "×")
                    '------------------------ 5/3月Ｃ（１）㉑ <=  Ｃ（１）㉒ + Ｃ（１）㉓ + Ｃ（１）㉔
                    HJERRW(10, OUTCNT) = "EJ0C005"
                    HJERRW(90, OUTCNT) = Val(AdPr.Item("tb1_J3063") + 0).ToString("#,0")                                       'Ｃ（１）㉑
                    HJERRW(170, OUTCNT) = Val(AdPr.Item("tb1_J3061") - AdPr.Item("tb1_J3062") - AdPr.Item("tb1_J3066") + 0).ToString("#,0")                               'Ｃ（１）㉒+㉓+㉔
                    HJERRW(250, OUTCNT) = If(AdPr.Item("tb1_J3063") + 0 = AdPr.Item("tb1_J3061") - AdPr.Item("tb1_J3062") - AdPr.Item("tb1_J3066") + 0, "○", "×")
                    '------------------------ 6/3月Ｃ（１）㉕ <=  Ｃ（１）㉖ + Ｃ（１）㉗ + Ｃ（１）㉘
                    HJERRW(11, OUTCNT) = "EJ0C006"
                    HJERRW(91, OUTCNT) = Val(AdPr.Item("tb1_J3093") + 0).ToString("#,0")                                       'Ｃ（１）㉕
                    HJERRW(171, OUTCNT) = Val(AdPr.Item("tb1_J3091") - AdPr.Item("tb1_J3092") - AdPr.Item("tb1_J3096") + 0).ToString("#,0")                               'Ｃ（１）㉖+㉗+㉘
                    HJERRW(251, OUTCNT) = If(AdPr.Item("tb1_J3093") + 0 = AdPr.Item("tb1_J3091") - AdPr.Item("tb1_J3092") - AdPr.Item("tb1_J3096") + 0, "○", "×")
                    '------------------------ 7/3月Ｃ（１）㉙ <=  Ｃ（１）㉚ + Ｃ（１）㉛ + Ｃ（１）㉜
                    HJERRW(12, OUTCNT) = "EJ0C007"
                    HJERRW(92, OUTCNT) = Val(AdPr.Item("tb1_J4063") + 0).ToString("#,0")                                       'Ｃ（１）㉙
                    HJERRW(172, OUTCNT) = Val(AdPr.Item("tb1_J4061") - AdPr.Item("tb1_J4062") - AdPr.Item("tb1_J4066") + 0).ToString("#,0")                               'Ｃ（１）㉚+㉛+㉜
                    HJERRW(252, OUTCNT) = If(AdPr.Item("tb1_J4063") + 0 = AdPr.Item("tb1_J4061") - AdPr.Item("tb1_J4062") - AdPr.Item("tb1_J4066") + 0, "○", "×")
                    '------------------------ 8/3月Ｃ（１）㉝ <=  Ｃ（１）㉞ + Ｃ（１）㉟ + Ｃ（１）㊱
                    HJERRW(13, OUTCNT) = "EJ0C008"
                    HJERRW(93, OUTCNT) = Val(AdPr.Item("tb1_J4093") + 0).ToString("#,0")                                       'Ｃ（１）㉝
                    HJERRW(173, OUTCNT) = Val(AdPr.Item("tb1_J4091") - AdPr.Item("tb1_J4092") - AdPr.Item("tb1_J4096") + 0).ToString("#,0")                               'Ｃ（１）㉞+㉟+㊱
                    HJERRW(253, OUTCNT) = If(AdPr.Item("tb1_J4093") + 0 = AdPr.Item("tb1_J4091") - AdPr.Item("tb1_J4092") - AdPr.Item("tb1_J4096") + 0, "○", "×")
                    '------------------------ 9/3月Ｃ（１）③ = Ｃ（３）⑧
                    HJERRW(14, OUTCNT) = "EJ0C009"
                    ' EJ0C009 to EJ0C012 compare tb1 J1011, J2011, J3011 and J4011 with the tb3
                    ' values in WORK_COM1 to WORK_COM4. When no JISNC13 row matched, the right
                    ' side is 0, so any nonzero left value is marked "×".
                    HJERRW(94, OUTCNT) = Val(AdPr.Item("tb1_J1011") + 0).ToString("#,0")                                       'Ｃ（１）③
                    HJERRW(174, OUTCNT) = Val(WORK_COM1).ToString("#,0")
                    ' The Object from the reader is compared directly with a Decimal; Val appears
                    ' only in the displayed text, so the mark does not depend on formatting.
                    HJERRW(254, OUTCNT) = If(AdPr.Item("tb1_J1011") + 0 = WORK_COM1, "○", "×")
                    '------------------------ 10/3月Ｃ（１）⑦ = Ｃ（３）⑧
                    HJERRW(15, OUTCNT) = "EJ0C010"
                    HJERRW(95, OUTCNT) = Val(AdPr.Item("tb1_J2011") + 0).ToString("#,0")                                       'Ｃ（１）⑦
                    HJERRW(175, OUTCNT) = Val(WORK_COM2).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(AdPr.Item("tb1_J2011") + 0 = WORK_COM2, "○", "×")
                    '------------------------ 11/3月Ｃ（１）⑪ = Ｃ（３）⑧
                    HJERRW(16, OUTCNT) = "EJ0C011"
                    HJERRW(96, OUTCNT) = Val(AdPr.Item("tb1_J3011") + 0).ToString("#,0")                                       'Ｃ（１）⑪
                    HJERRW(176, OUTCNT) = Val(WORK_COM3).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(AdPr.Item("tb1_J3011") + 0 = WORK_COM3, "○", "×")
                    '------------------------ 12/3月Ｃ（１）⑮ = Ｃ（３）⑧
                    HJERRW(17, OUTCNT) = "EJ0C012"
                    HJERRW(97, OUTCNT) = Val(AdPr.Item("tb1_J4011") + 0).ToString("#,0")                                       'Ｃ（１）⑮
                    HJERRW(177, OUTCNT) = Val(WORK_COM4).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(AdPr.Item("tb1_J4011") + 0 = WORK_COM4, "○", "×")
                    '------------------------ 13/3月(Ｃ（１）⑧ = Ｃ（１）⑨ + Ｃ（１）⑩ + Ｃ（１）⑪)
                    HJERRW(18, OUTCNT) = "EJ0C013"
                    ' The left side of EJ0C013 is the sum J1012 + J1032 from tb1, compared with
                    ' tb4 J0011; for example, 40 and 60 give 100, which must equal J0011 for "○".
                    HJERRW(98, OUTCNT) = Val(AdPr.Item("tb1_J1012") + AdPr.Item("tb1_J1032") + 0).ToString("#,0")          'Ｃ（１）⑧
                    HJERRW(178, OUTCNT) = Val(WORK_D_COM1).ToString("#,0")                                     'Ｃ（９）Ｃ（１）
                    HJERRW(258, OUTCNT) = If(AdPr.Item("tb1_J1012") + AdPr.Item("tb1_J1032") + 0 = WORK_D_COM1, "○", "×")
                    '------------------------ 14/3月（Ｃ（１）⑩ = Ｃ（１）⑬ + Ｃ（１）⑭ + Ｃ（１）⑮）
                    HJERRW(19, OUTCNT) = "EJ0C014"
                    HJERRW(99, OUTCNT) = Val(AdPr.Item("tb1_J1062") + 0).ToString("#,0")                                       'Ｃ（１）⑩
                    HJERRW(179, OUTCNT) = Val(WORK_D_COM2).ToString("#,0")                  'Ｃ（９）Ｃ（１）内
                    ' EJ0C014 is the only check that marks a mismatch with "△" instead of "×", so
                    ' its mismatch can be told apart from those of the other checks.
                    HJERRW(259, OUTCNT) = If(AdPr.Item("tb1_J1062") + 0 = WORK_D_COM2, "○", "△")
                    '------------------------ 15/3月（Ｃ（１）⑫ = Ｃ（１）㉑ + Ｃ（１）㉒ + Ｃ（１）㉓）
                    HJERRW(20, OUTCNT) = "EJ0C015"
                    ' EJ0C015 compares tb1 J1082 with tb4 J0041, which defaults to 0 when no JISNB
                    ' row matched.
                    HJERRW(100, OUTCNT) = Val(AdPr.Item("tb1_J1082") + 0).ToString("#,0")                                       'Ｃ（１）⑫
                    HJERRW(180, OUTCNT) = Val(WORK_D_COM3).ToString("#,0") 'Ｃ（９）Ｃ（１）内
                    HJERRW(260, OUTCNT) = If(AdPr.Item("tb1_J1082") + 0 = WORK_D_COM3, "○", "×")
                    '------------------------ 16/3月Ｃ（１）㉝ <= Ｃ（１）㉞ + Ｃ（１）㉟ + Ｃ（１）㊱
                    HJERRW(21, OUTCNT) = "EJ0C016"
                    ' EJ0C016 and EJ0C017 apply the subtraction pattern to the J5 columns of tb1.
                    HJERRW(101, OUTCNT) = Val(AdPr.Item("tb1_J5063") + 0).ToString("#,0")                                       'Ｃ（１）㉝
                    HJERRW(181, OUTCNT) = Val(AdPr.Item("tb1_J5061") - AdPr.Item("tb1_J5062") - AdPr.Item("tb1_J5066") + 0).ToString("#,0")                               'Ｃ（１）㉞+㉟+㊱
                    HJERRW(261, OUTCNT) = If(AdPr.Item("tb1_J5063") + 0 = AdPr.Item("tb1_J5061") - AdPr.Item("tb1_J5062") - AdPr.Item("tb1_J5066") + 0, "○", "×")
                    '------------------------ 17/3月Ｃ（１）㊲ <= Ｃ（１）㊳ + Ｃ（１）㊴ + Ｃ（１）㊵
                    HJERRW(22, OUTCNT) = "EJ0C017"
                    HJERRW(102, OUTCNT) = Val(AdPr.Item("tb1_J5093") + 0).ToString("#,0")                                       'Ｃ（１）㊲
                    HJERRW(182, OUTCNT) = Val(AdPr.Item("tb1_J5091") - AdPr.Item("tb1_J5092") - AdPr.Item("tb1_J5096") + 0).ToString("#,0")                               'Ｃ（１）㊳+㊴+㊵
                    HJERRW(262, OUTCNT) = If(AdPr.Item("tb1_J5093") + 0 = AdPr.Item("tb1_J5091") - AdPr.Item("tb1_J5092") - AdPr.Item("tb1_J5096") + 0, "○", "×")
                    '------------------------ 18/3月（Ｃ（１）⑭ = Ｃ（１）㉝ + Ｃ（１）㊲）
                    HJERRW(23, OUTCNT) = "EJ0C018"
                    ' EJ0C018 compares tb1 J5011 with tb3 J5083, taken from COM(4) and defaulting
                    ' to 0 when there is no match.
                    HJERRW(103, OUTCNT) = Val(AdPr.Item("tb1_J5011") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(WORK_D_NYUIN_COM1).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(AdPr.Item("tb1_J5011") + 0 = WORK_D_NYUIN_COM1, "○", "×")

                    '----------------------------- 1.その他 ----------------------------
                    '------------------------ 19/3月Ｃ（１）B⑨ <=  Ｃ（１）B⑩ + Ｃ（１）B⑪ + Ｃ（１）B⑫
                    HJERRW(24, OUTCNT) = "EJ0C019"
                    ' EJ0C019 to EJ0C022 apply the same subtraction pattern to the J6 and J7
                    ' columns of the INNER-JOINed JISNC11A row.
                    HJERRW(104, OUTCNT) = Val(AdPr.Item("tb2_J6063") + 0).ToString("#,0")                                       'Ｃ（１）B⑨
                    HJERRW(184, OUTCNT) = Val(AdPr.Item("tb2_J6061") - AdPr.Item("tb2_J6062") - AdPr.Item("tb2_J6066") + 0).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(AdPr.Item("tb2_J6063") + 0 = AdPr.Item("tb2_J6061") - AdPr.Item("tb2_J6062") - AdPr.Item("tb2_J6066") + 0, "○", "×")
                    '------------------------ 20/3月Ｃ（１）B⑬ <=  Ｃ（１）B⑭ + Ｃ（１）B⑮ + Ｃ（１）B⑯
                    HJERRW(25, OUTCNT) = "EJ0C020"
                    HJERRW(105, OUTCNT) = Val(AdPr.Item("tb2_J6093") + 0).ToString("#,0")                                       'Ｃ（１）B⑬
                    HJERRW(185, OUTCNT) = Val(AdPr.Item("tb2_J6091") - AdPr.Item("tb2_J6092") - AdPr.Item("tb2_J6096") + 0).ToString("#,0")                               'Ｃ（１）B⑭+B⑮+B⑯
                    HJERRW(265, OUTCNT) = If(AdPr.Item("tb2_J6093") + 0 = AdPr.Item("tb2_J6091") - AdPr.Item("tb2_J6092") - AdPr.Item("tb2_J6096") + 0, "○", "×")
                    '------------------------ 21/3月Ｃ（１）B㉒ <=  Ｃ（１）B㉓ + Ｃ（１）B㉔ + Ｃ（１）B㉕
                    HJERRW(26, OUTCNT) = "EJ0C021"
                    HJERRW(106, OUTCNT) = Val(AdPr.Item("tb2_J7063") + 0).ToString("#,0")                                       'Ｃ（１）B㉒
                    HJERRW(186, OUTCNT) = Val(AdPr.Item("tb2_J7061") - AdPr.Item("tb2_J7062") - AdPr.Item("tb2_J7066") + 0).ToString("#,0")                               'Ｃ（１）B㉓+B㉔+B㉕
                    HJERRW(266, OUTCNT) = If(AdPr.Item("tb2_J7063") + 0 = AdPr.Item("tb2_J7061") - AdPr.Item("tb2_J7062") - AdPr.Item("tb2_J7066") + 0, "○", "×")
                    '------------------------ 22/3月Ｃ（１）B㉖ <=  Ｃ（１）B㉗ + Ｃ（１）B㉘ + Ｃ（１）B㉙
                    HJERRW(27, OUTCNT) = "EJ0C022"
                    HJERRW(107, OUTCNT) = Val(AdPr.Item("tb2_J7093") + 0).ToString("#,0")                                       'Ｃ（１）B㉖
                    HJERRW(187, OUTCNT) = Val(AdPr.Item("tb2_J7091") - AdPr.Item("tb2_J7092") - AdPr.Item("tb2_J7096") + 0).ToString("#,0")                               'Ｃ（１）B㉗+B㉘+B㉙
                    HJERRW(267, OUTCNT) = If(AdPr.Item("tb2_J7093") + 0 = AdPr.Item("tb2_J7091") - AdPr.Item("tb2_J7092") - AdPr.Item("tb2_J7096") + 0, "○", "×")
                    '------------------------ 23/3月Ｃ（１）B⑩ = Ｃ（１）B㊱
                    HJERRW(28, OUTCNT) = "EJ0C023"
                    ' EJ0C023 and EJ0C024 compare tb2 J6011 and J7011 with tb3 J6083 and J7083;
                    ' these are again 0 when JISNC13 has no match.
                    HJERRW(108, OUTCNT) = Val(AdPr.Item("tb2_J6011") + 0).ToString("#,0")                                       'Ｃ（１）B⑩
                    HJERRW(188, OUTCNT) = Val(WORK_D_NYUIN_COM2).ToString("#,0")                                                'Ｃ（３）⑪
                    HJERRW(268, OUTCNT) = If(AdPr.Item("tb2_J6011") + 0 = WORK_D_NYUIN_COM2, "○", "×")
                    '------------------------ 24/3月Ｃ（１）B㉓ = Ｃ（１）B㊲
                    HJERRW(29, OUTCNT) = "EJ0C024"
                    HJERRW(109, OUTCNT) = Val(AdPr.Item("tb2_J7011") + 0).ToString("#,0")                                       'Ｃ（１）B㉓
                    HJERRW(189, OUTCNT) = Val(WORK_D_NYUIN_COM3).ToString("#,0")                                                'Ｃ（３）⑭
                    HJERRW(269, OUTCNT) = If(AdPr.Item("tb2_J7011") + 0 = WORK_D_NYUIN_COM3, "○", "×")

                Loop
            End If

            ' The reader is disposed and set to Nothing on the normal path, so the Finally block
            ' does not dispose it a second time.
            AdPr.Dispose()
            AdPr = Nothing

        Catch ex As Exception
            ' Any failure, whether in the query, a column lookup or the late-bound arithmetic, is
            ' rethrown with the method name prefixed to the message and the original kept as
            ' InnerException. Records appended before the failure stay in HJERRW and OUTCNT.
            Throw New Exception("TALRORA11CHK " + ex.Message, ex)
        Finally
            ' This runs on both paths, but only the exception path still holds a reader at this
            ' point.
            If AdPr IsNot Nothing Then
                AdPr.Dispose()
            End If
        End Try

        ' The result is True whenever no exception escapes, whether or not any row matched;
        ' failure is reported only through the exception above.
        rec = True
        Return rec

    End Function

End Class
