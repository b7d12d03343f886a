' Checks the figures of 様式第５－１ for one fiscal year and prefecture, both within JISY061 and against
' the related JISKT02 and JISNB rows, and appends one result column per matching insurer to the
' shared HJERRW array. J0501CHK builds one query that left-joins the three tables on NENDO, TCD
' and HCD and reads it through dbj.ExecuteSql2. For each row it writes identifying keys, then
' eighteen check codes (EJ51001–EJ51018), each with a left value, a right value and a ○ or ×
' verdict. OUTCNT and HJERRW persist across calls, so each call adds columns after those already
' there. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call, because the query is
' built from them.
Partial Public Class ClsCheck

    '-------------------------------------------------------------------------------
    '　機能：様式第５－１チェック
    '　引数：g選択　0:指定保険者、1:選択済保険者
    '　戻値：True:正常終了（エラー時は例外）
    '-------------------------------------------------------------------------------
    Public Function J0501CHK(ByVal g選択 As Integer) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim SQLstr As String = ""
        Dim i As Integer

        ' tb1 columns are selected unchanged, while related tb2 and tb3 columns are summed in SQL
        ' into the *W aliases, so each group arrives as one value; under SQL rules the whole sum
        ' is NULL if any part is NULL.
        SQLstr = "SELECT "
        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"
        SQLstr = SQLstr & ", tb1.TUKI As tb1_TUKI"
        SQLstr = SQLstr & ", tb1.TCD As tb1_TCD"
        SQLstr = SQLstr & ", tb1.HCD As tb1_HCD"
        SQLstr = SQLstr & ", tb1.J0012 As tb1_J0012"
        SQLstr = SQLstr & ", tb1.J0032 As tb1_J0032"
        SQLstr = SQLstr & ", tb1.J0072 As tb1_J0072"
        SQLstr = SQLstr & ", tb1.J0092 As tb1_J0092"
        SQLstr = SQLstr & ", tb1.J0022 As tb1_J0022"
        SQLstr = SQLstr & ", tb1.J0042 As tb1_J0042"
        SQLstr = SQLstr & ", tb1.J0082 As tb1_J0082"
        SQLstr = SQLstr & ", tb1.J0102 As tb1_J0102"
        SQLstr = SQLstr & ", tb1.J0011 As tb1_J0011"
        SQLstr = SQLstr & ", tb1.J0013 As tb1_J0013"
        SQLstr = SQLstr & ", tb1.J0016 As tb1_J0016"
        SQLstr = SQLstr & ", tb1.J0021 As tb1_J0021"
        SQLstr = SQLstr & ", tb1.J0023 As tb1_J0023"
        SQLstr = SQLstr & ", tb1.J0026 As tb1_J0026"
        SQLstr = SQLstr & ", tb1.J0051 As tb1_J0051"
        SQLstr = SQLstr & ", tb1.J0052 As tb1_J0052"
        SQLstr = SQLstr & ", tb1.J0053 As tb1_J0053"
        SQLstr = SQLstr & ", tb1.J0056 As tb1_J0056"
        SQLstr = SQLstr & ", tb1.J0061 As tb1_J0061"
        SQLstr = SQLstr & ", tb1.J0062 As tb1_J0062"
        SQLstr = SQLstr & ", tb1.J0063 As tb1_J0063"
        SQLstr = SQLstr & ", tb1.J0066 As tb1_J0066"
        SQLstr = SQLstr & ", tb1.J0111 As tb1_J0111"
        SQLstr = SQLstr & ", tb1.J0112 As tb1_J0112"
        SQLstr = SQLstr & ", tb1.J0113 As tb1_J0113"
        SQLstr = SQLstr & ", tb1.J0114 As tb1_J0114"
        SQLstr = SQLstr & ", tb1.J0115 As tb1_J0115"
        SQLstr = SQLstr & ", tb1.J0121 As tb1_J0121"
        SQLstr = SQLstr & ", tb1.J0122 As tb1_J0122"
        SQLstr = SQLstr & ", tb1.J0123 As tb1_J0123"
        SQLstr = SQLstr & ", tb1.J0124 As tb1_J0124"
        SQLstr = SQLstr & ", tb1.J0125 As tb1_J0125"
        SQLstr = SQLstr & ", tb1.J0151 As tb1_J0151"
        SQLstr = SQLstr & ", tb1.J0152 As tb1_J0152"
        SQLstr = SQLstr & ", tb1.J0153 As tb1_J0153"
        SQLstr = SQLstr & ", tb1.J0154 As tb1_J0154"
        SQLstr = SQLstr & ", tb1.J0155 As tb1_J0155"
        SQLstr = SQLstr & ", tb1.J0161 As tb1_J0161"
        SQLstr = SQLstr & ", tb1.J0162 As tb1_J0162"
        SQLstr = SQLstr & ", tb1.J0163 As tb1_J0163"
        SQLstr = SQLstr & ", tb1.J0164 As tb1_J0164"
        SQLstr = SQLstr & ", tb1.J0165 As tb1_J0165"
        SQLstr = SQLstr & ", tb2.J0061 As tb2_J0061"
        SQLstr = SQLstr & ", tb2.J0071+tb2.J0091 As tb2_J0071W"
        SQLstr = SQLstr & ", tb2.J0062 As tb2_J0062"
        SQLstr = SQLstr & ", tb2.J0072+tb2.J0092 As tb2_J0072W"
        SQLstr = SQLstr & ", tb2.J0063+tb2.J0064 As tb2_J0063W"
        SQLstr = SQLstr & ", tb2.J0073+tb2.J0074+tb2.J0093+tb2.J0094 As tb2_J0073W"
        SQLstr = SQLstr & ", tb2.J0065 As tb2_J0065"
        SQLstr = SQLstr & ", tb2.J0075+tb2.J0095 As tb2_J0075W"
        SQLstr = SQLstr & ", tb3.J0011 As tb3_J0011"
        SQLstr = SQLstr & ", tb3.J0021+tb3.J0041 As tb3_J0021W"
        SQLstr = SQLstr & ", tb3.J0012 As tb3_J0012"
        SQLstr = SQLstr & ", tb3.J0022+tb3.J0042 As tb3_J0022W"
        SQLstr = SQLstr & ", tb3.J0013+tb3.J0014 As tb3_J0013W"
        SQLstr = SQLstr & ", tb3.J0023+tb3.J0024+tb3.J0043+tb3.J0044 As tb3_J0023W"
        SQLstr = SQLstr & ", tb3.J0015 As tb3_J0015"
        SQLstr = SQLstr & ", tb3.J0025+tb3.J0045 As tb3_J0025W"
        ' The LEFT JOINs keep every tb1 row even when tb2 or tb3 has no match; those aliases then
        ' come back NULL and are later counted as zero.
        SQLstr = SQLstr & " FROM JISY061 As tb1 "
        SQLstr = SQLstr & " LEFT JOIN JISKT02 As tb2"
        SQLstr = SQLstr & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        SQLstr = SQLstr & " LEFT JOIN JISNB As tb3"
        SQLstr = SQLstr & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        ' g選択 is pasted in as a literal, so with 0 only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches, and with
        ' 1 the condition reduces to "… AND 1=0 OR (select SEL …)=1 AND 1=1", which picks every
        ' insurer flagged SEL=1 in 保険者マスタ; any other value matches no row. AND binds tighter than
        ' OR, which makes this work. Rows are further limited to HCD 300–887 and DIV 00.
        SQLstr = SQLstr & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=00 "

        ' The result stays False until the loop completes; failures surface as exceptions rather
        ' than as a False return.
        J0501CHK = False
        Try
            dr = dbj.ExecuteSql2(SQLstr)
            ' An empty result appends nothing to HJERRW, and the function still returns True.
            If dr.HasRows Then
                Do While dr.Read
                    Dim nendo As Date = dr.Item("tb1_NENDO")
                    ' Slots 0–7 receive the tb2 values and slots 8–15 the tb3 values, as strings.
                    ' Each slot defaults to "0", so a missing join or a NULL sum adds nothing when
                    ' it is later passed through Val.
                    Dim EDIT項目(16) As String
                    For i = 0 To 16
                        EDIT項目(i) = "0"
                    Next
                    ' For checks EJ51004–EJ51011, each pair sets a tb1 figure plus its tb2
                    ' counterpart (the left side) against a tb3 figure (the right side).
                    Dim J0012CHK As Decimal
                    Dim J0081CHK As Decimal
                    Dim J0022CHK As Decimal
                    Dim J0091CHK As Decimal
                    Dim J0032CHK As Decimal
                    Dim J0101CHK As Decimal
                    Dim J0042CHK As Decimal
                    Dim J0111CHK As Decimal
                    Dim J0072CHK As Decimal
                    Dim J0112CHK As Decimal
                    Dim J0082CHK As Decimal
                    Dim J0121CHK As Decimal
                    Dim J0092CHK As Decimal
                    Dim J0TOTALCHK As Decimal
                    Dim J0131CHK As Decimal
                    Dim J0TOTALCHK2 As Decimal
                    Dim J0141CHK As Decimal
                    Dim J0111CHK2 As Decimal

                    If dr.HasRows Then
                        If IsDBNull(dr.Item("tb2_J0061")) = False Then
                            EDIT項目(0) = dr.Item("tb2_J0061")
                        End If

                        If IsDBNull(dr.Item("tb2_J0071W")) = False Then
                            EDIT項目(1) = dr.Item("tb2_J0071W")
                        End If

                        If IsDBNull(dr.Item("tb2_J0062")) = False Then
                            EDIT項目(2) = dr.Item("tb2_J0062")
                        End If

                        If IsDBNull(dr.Item("tb2_J0072W")) = False Then
                            EDIT項目(3) = dr.Item("tb2_J0072W")
                        End If

                        If IsDBNull(dr.Item("tb2_J0063W")) = False Then
                            EDIT項目(4) = dr.Item("tb2_J0063W")
                        End If

                        If IsDBNull(dr.Item("tb2_J0073W")) = False Then
                            EDIT項目(5) = dr.Item("tb2_J0073W")
                        End If

                        If IsDBNull(dr.Item("tb2_J0065")) = False Then
                            EDIT項目(6) = dr.Item("tb2_J0065")
                        End If

                        If IsDBNull(dr.Item("tb2_J0075W")) = False Then
                            EDIT項目(7) = dr.Item("tb2_J0075W")
                        End If

                        If IsDBNull(dr.Item("tb3_J0011")) = False Then
                            EDIT項目(8) = dr.Item("tb3_J0011")
                        End If

                        If IsDBNull(dr.Item("tb3_J0021W")) = False Then
                            EDIT項目(9) = dr.Item("tb3_J0021W")
                        End If

                        If IsDBNull(dr.Item("tb3_J0012")) = False Then
                            EDIT項目(10) = dr.Item("tb3_J0012")
                        End If

                        If IsDBNull(dr.Item("tb3_J0022W")) = False Then
                            EDIT項目(11) = dr.Item("tb3_J0022W")
                        End If

                        If IsDBNull(dr.Item("tb3_J0013W")) = False Then
                            EDIT項目(12) = dr.Item("tb3_J0013W")
                        End If

                        If IsDBNull(dr.Item("tb3_J0023W")) = False Then
                            EDIT項目(13) = dr.Item("tb3_J0023W")
                        End If

                        If IsDBNull(dr.Item("tb3_J0015")) = False Then
                            EDIT項目(14) = dr.Item("tb3_J0015")
                        End If

                        If IsDBNull(dr.Item("tb3_J0025W")) = False Then
                            EDIT項目(15) = dr.Item("tb3_J0025W")
                        End If

                    End If

                    ' Example: with tb1_J0012=100, tb2_J0061=20 and tb3_J0011=120, J0012CHK=120
                    ' and J0081CHK=120, so EJ51004 later gets ○. With no tb2 row, J0012CHK is just
                    ' 100 and gets ×.
                    J0012CHK = dr.Item("tb1_J0012") + Val(EDIT項目(0))
                    J0081CHK = Val(EDIT項目(8))
                    J0022CHK = dr.Item("tb1_J0022") + Val(EDIT項目(1))
                    J0091CHK = Val(EDIT項目(9))
                    J0032CHK = dr.Item("tb1_J0032") + Val(EDIT項目(2))
                    J0101CHK = Val(EDIT項目(10))
                    J0042CHK = dr.Item("tb1_J0042") + Val(EDIT項目(3))
                    J0111CHK = Val(EDIT項目(11))
                    J0072CHK = dr.Item("tb1_J0072") + Val(EDIT項目(4))
                    J0112CHK = Val(EDIT項目(12))
                    J0082CHK = dr.Item("tb1_J0082") + Val(EDIT項目(5))
                    J0121CHK = Val(EDIT項目(13))
                    J0092CHK = dr.Item("tb1_J0092") + Val(EDIT項目(6))
                    J0TOTALCHK = Val(EDIT項目(14))
                    ' J0131CHK pairs tb1_J0102 with the tb2 sum J0075+J0095, and its counterpart
                    ' is the tb3 sum J0025+J0045 in slot 15.
                    J0131CHK = dr.Item("tb1_J0102") + Val(EDIT項目(7))
                    J0TOTALCHK2 = Val(EDIT項目(15))
                    ' Both values are formatted with "#,0" and converted back into Decimal, so
                    ' EJ51011 compares values rounded to whole numbers, while EJ51004–EJ51010
                    ' compare exact values. For example, 10.4 and 10.2 both become 10 and yield ○.
                    J0141CHK = Val(J0131CHK).ToString("#,0")
                    J0111CHK2 = Val(J0TOTALCHK2).ToString("#,0")

                    ' Each result row takes the next column of the shared array. ReDim Preserve
                    ' can only resize the last dimension, so the 401 row slots stay fixed and the
                    ' column count grows by one per row, keeping the earlier columns.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Rows 0–3 hold the keys NENDO, TUKI, TCD and HCD. Row 4 always gets 10 and
                    ' row 5 the form label.
                    HJERRW(0, OUTCNT) = dr.Item("tb1_NENDO")

                    ' A NULL TUKI is stored as an empty string so that row 1 is never left as
                    ' DBNull.
                    If IsDBNull(dr.Item("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = dr.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = dr.Item("tb1_HCD")
                    HJERRW(4, OUTCNT) = 10
                    HJERRW(5, OUTCNT) = "様式第５－１"
                    ' Each check n (0–17) uses four rows spaced 80 apart: the code at 6+n, the
                    ' left value at 86+n, the right value at 166+n and the mark at 246+n. For
                    ' example, EJ51004 uses rows 9, 89, 169 and 249.
                    HJERRW(6, OUTCNT) = "EJ51001"

                    '他項目
                    HJERRW(86, OUTCNT) = Val(dr.Item("tb1_J0012") + 0).ToString("#,0")
                    ' EJ51001 checks within tb1 that J0012 equals J0032 − J0072 + J0092. Displayed
                    ' values pass through Val and "#,0", which gives thousands separators and no
                    ' decimals, so 1234567 shows as "1,234,567". The ○/× test itself uses the raw
                    ' values.
                    HJERRW(166, OUTCNT) = Val(dr.Item("tb1_J0032") - dr.Item("tb1_J0072") + dr.Item("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(246, OUTCNT) = If(dr.Item("tb1_J0012") + 0 = dr.Item("tb1_J0032") - dr.Item("tb1_J0072") + dr.Item("tb1_J0092") + 0, "○", "×")

                    HJERRW(7, OUTCNT) = "EJ51002"
                    ' EJ51002 applies the same rule to the second column set: J0022 must equal
                    ' J0042 − J0082 + J0102.
                    HJERRW(87, OUTCNT) = Val(dr.Item("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(dr.Item("tb1_J0042") - dr.Item("tb1_J0082") + dr.Item("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(dr.Item("tb1_J0022") + 0 = dr.Item("tb1_J0042") - dr.Item("tb1_J0082") + dr.Item("tb1_J0102") + 0, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ51003"
                    ' EJ51003 requires the total J0011 to equal the sum of its three parts J0012,
                    ' J0013 and J0016. EJ51012–EJ51014 below repeat this pattern for the J002x,
                    ' J005x and J006x groups.
                    HJERRW(88, OUTCNT) = Val(dr.Item("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(dr.Item("tb1_J0012") + dr.Item("tb1_J0013") + dr.Item("tb1_J0016") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(dr.Item("tb1_J0011") + 0 = dr.Item("tb1_J0012") + dr.Item("tb1_J0013") + dr.Item("tb1_J0016") + 0, "○", "×")

                    HJERRW(9, OUTCNT) = "EJ51004"
                    ' EJ51004–EJ51011 are the cross-table checks. The values shown come from the
                    ' combined tb1+tb2 and tb3 figures computed above, not from raw columns.
                    HJERRW(89, OUTCNT) = Val(J0012CHK).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(J0081CHK).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(J0012CHK = J0081CHK, "○", "×")

                    HJERRW(10, OUTCNT) = "EJ51005"
                    HJERRW(90, OUTCNT) = Val(J0022CHK).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(J0091CHK).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(J0022CHK = J0091CHK, "○", "×")

                    HJERRW(11, OUTCNT) = "EJ51006"
                    HJERRW(91, OUTCNT) = Val(J0032CHK).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(J0101CHK).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(J0032CHK = J0101CHK, "○", "×")

                    HJERRW(12, OUTCNT) = "EJ51007"
                    HJERRW(92, OUTCNT) = Val(J0042CHK).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(J0111CHK).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(J0042CHK = J0111CHK, "○", "×")

                    HJERRW(13, OUTCNT) = "EJ51008"
                    HJERRW(93, OUTCNT) = Val(J0072CHK).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(J0112CHK).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(J0072CHK = J0112CHK, "○", "×")

                    HJERRW(14, OUTCNT) = "EJ51009"
                    HJERRW(94, OUTCNT) = Val(J0082CHK).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(J0121CHK).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(J0082CHK = J0121CHK, "○", "×")

                    HJERRW(15, OUTCNT) = "EJ51010"
                    HJERRW(95, OUTCNT) = Val(J0092CHK).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(J0TOTALCHK).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(J0092CHK = J0TOTALCHK, "○", "×")

                    HJERRW(16, OUTCNT) = "EJ51011"
                    HJERRW(96, OUTCNT) = Val(J0131CHK).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(J0TOTALCHK2).ToString("#,0")
                    ' Unlike the displayed values in rows 96 and 176, this verdict uses the
                    ' rounded J0141CHK and J0111CHK2, so the row can show different decimals on
                    ' each side and still be marked ○.
                    HJERRW(256, OUTCNT) = If(J0141CHK = J0111CHK2, "○", "×")

                    HJERRW(17, OUTCNT) = "EJ51012"
                    HJERRW(97, OUTCNT) = Val(dr.Item("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(dr.Item("tb1_J0022") + dr.Item("tb1_J0023") + dr.Item("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(dr.Item("tb1_J0021") + 0 = dr.Item("tb1_J0022") + dr.Item("tb1_J0023") + dr.Item("tb1_J0026") + 0, "○", "×")

                    HJERRW(18, OUTCNT) = "EJ51013"
                    HJERRW(98, OUTCNT) = Val(dr.Item("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(dr.Item("tb1_J0052") + dr.Item("tb1_J0053") + dr.Item("tb1_J0056") + 0).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(dr.Item("tb1_J0051") + 0 = dr.Item("tb1_J0052") + dr.Item("tb1_J0053") + dr.Item("tb1_J0056") + 0, "○", "×")

                    HJERRW(19, OUTCNT) = "EJ51014"
                    HJERRW(99, OUTCNT) = Val(dr.Item("tb1_J0061") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(dr.Item("tb1_J0062") + dr.Item("tb1_J0063") + dr.Item("tb1_J0066") + 0).ToString("#,0")
                    HJERRW(259, OUTCNT) = If(dr.Item("tb1_J0061") + 0 = dr.Item("tb1_J0062") + dr.Item("tb1_J0063") + dr.Item("tb1_J0066") + 0, "○", "×")

                    HJERRW(20, OUTCNT) = "EJ51015"
                    ' EJ51015–EJ51018 check a total against four parts instead of three; for
                    ' example, J0111 must equal J0112 + J0113 + J0114 + J0115.
                    HJERRW(100, OUTCNT) = Val(dr.Item("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(dr.Item("tb1_J0112") + dr.Item("tb1_J0113") + dr.Item("tb1_J0114") + dr.Item("tb1_J0115") + 0).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(dr.Item("tb1_J0111") + 0 = dr.Item("tb1_J0112") + dr.Item("tb1_J0113") + dr.Item("tb1_J0114") + dr.Item("tb1_J0115") + 0, "○", "×")

                    HJERRW(21, OUTCNT) = "EJ51016"
                    HJERRW(101, OUTCNT) = Val(dr.Item("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(dr.Item("tb1_J0122") + dr.Item("tb1_J0123") + dr.Item("tb1_J0124") + dr.Item("tb1_J0125") + 0).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(dr.Item("tb1_J0121") + 0 = dr.Item("tb1_J0122") + dr.Item("tb1_J0123") + dr.Item("tb1_J0124") + dr.Item("tb1_J0125") + 0, "○", "×")

                    HJERRW(22, OUTCNT) = "EJ51017"
                    HJERRW(102, OUTCNT) = Val(dr.Item("tb1_J0151") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(dr.Item("tb1_J0152") + dr.Item("tb1_J0153") + dr.Item("tb1_J0154") + dr.Item("tb1_J0155") + 0).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(dr.Item("tb1_J0151") + 0 = dr.Item("tb1_J0152") + dr.Item("tb1_J0153") + dr.Item("tb1_J0154") + dr.Item("tb1_J0155") + 0, "○", "×")

                    HJERRW(23, OUTCNT) = "EJ51018"
                    HJERRW(103, OUTCNT) = Val(dr.Item("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(dr.Item("tb1_J0162") + dr.Item("tb1_J0163") + dr.Item("tb1_J0164") + dr.Item("tb1_J0165") + 0).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(dr.Item("tb1_J0161") + 0 = dr.Item("tb1_J0162") + dr.Item("tb1_J0163") + dr.Item("tb1_J0164") + dr.Item("tb1_J0165") + 0, "○", "×")

                Loop
            End If
            ' The reader is set to Nothing after disposal so that the Finally block does not
            ' dispose it a second time.
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            ' The message is prefixed with the method name and the original is kept as the inner
            ' exception. Columns already appended to HJERRW, and the raised OUTCNT, stay in place
            ' after the failure.
            Throw New Exception("J0501CHK " & ex.Message, ex)
        Finally
            '開放
            If dr IsNot Nothing Then
                ' This runs only when an exception skipped the normal disposal above, so the
                ' reader is released on every path.
                dr.Dispose()
            End If
        End Try
        ' This is reached only when no exception occurred, including when the query returned no
        ' rows.
        J0501CHK = True
    End Function

End Class
