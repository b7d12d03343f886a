' Builds one SQL query that joins a summary table (JISY101) to several detail tables on NENDO, TCD
' and HCD, then checks each summary row against values taken from those detail tables. For each
' row it converts the joined values to numbers, with a missing value counting as zero. It appends
' one row to the shared HJERRW table at the index OUTCNT after incrementing it. That row holds key
' columns, item codes, the summary value, the value computed from the detail tables and a ○/×
' match mark. The query reads gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ when it is built, so they
' must hold the wanted values before the call.
Imports System.Data.Odbc

Partial Public Class ClsCheck
    ''' <summary>
    ''' g選択 picks the row filter: 0 checks only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 checks every HCD
    ''' whose 保険者マスタ row has SEL=1. The function returns True whenever it returns normally. Any
    ''' failure reaches the caller as an exception, not as False.
    ''' </summary>
    Public Function J09011CHK(ByVal g選択 As Integer) As Boolean
        Dim DR As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Every column gets an alias prefixed with its table alias because the same column names
        ' come from several joined copies; tb6 to tb9 all supply J0193 and J0192, and the reader
        ' fetches them by these aliases.
        strSQL = "SELECT "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TUKI As tb1_TUKI"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        '２．社会保険 - 被保険者数　本人　男
        strSQL &= ", tb1.J0051 As tb1_J0051"
        '２．社会保険 - 被保険者数　本人　女
        strSQL &= ", tb1.J0061 As tb1_J0061"

        '４．総括表（１） - 被保険者数（生活保護を除く）　①　社会保険　本人　男
        strSQL &= ", tb1.J0111 As tb1_J0111"
        '４．総括表（１） - 被保険者数（生活保護を除く）　①　社会保険　本人　女
        strSQL &= ", tb1.J0121 As tb1_J0121"
        '４．総括表（１） - 一人当たり年額　①　社会保険　本人　男
        strSQL &= ", tb1.J0132 As tb1_J0132"
        '４．総括表（１） - 一人当たり年額　①　社会保険　本人　女
        strSQL &= ", tb1.J0133 As tb1_J0133"

        '４．総括表（１） - 被保険者数（生活保護を除く）　②　社会保険　本人　男
        strSQL &= ", tb1.J0211 As tb1_J0211"
        '４．総括表（１） - 被保険者数（生活保護を除く）　②　社会保険　本人　女
        strSQL &= ", tb1.J0221 As tb1_J0221"
        '４．総括表（１） - 一人当たり年額　②　社会保険　本人　男
        strSQL &= ", tb1.J0232 As tb1_J0232"
        '４．総括表（１） - 一人当たり年額　②　社会保険　本人　女
        strSQL &= ", tb1.J0233 As tb1_J0233"

        '４．総括表（１） - 被保険者数（生活保護を除く）　③　社会保険　本人　男
        strSQL &= ", tb1.J0311 As tb1_J0311"
        '４．総括表（１） - 被保険者数（生活保護を除く）　③　社会保険　本人　女
        strSQL &= ", tb1.J0321 As tb1_J0321"
        '４．総括表（１） - 一人当たり年額　③　社会保険　本人　男
        strSQL &= ", tb1.J0332 As tb1_J0332"
        '４．総括表（１） - 一人当たり年額　③　社会保険　本人　女
        strSQL &= ", tb1.J0333 As tb1_J0333"

        '４．総括表（１） - 被保険者数（生活保護を除く）　④　社会保険　本人　男
        strSQL &= ", tb1.J0411 As tb1_J0411"
        '４．総括表（１） - 被保険者数（生活保護を除く）　④　社会保険　本人　女
        strSQL &= ", tb1.J0421 As tb1_J0421"
        '４．総括表（１） - 一人当たり年額　④　社会保険　本人　男
        strSQL &= ", tb1.J0432 As tb1_J0432"
        '４．総括表（１） - 一人当たり年額　④　社会保険　本人　女
        strSQL &= ", tb1.J0433 As tb1_J0433"

        '４．総括表（１） - 後期高齢者医療制度   被保険者数　本人　男
        strSQL &= ", tb1.J0511 As tb1_J0511"
        '４．総括表（１） - 後期高齢者医療制度   被保険者数　本人　女
        strSQL &= ", tb1.J0521 As tb1_J0521"

        '２．社会保険　一般・退職　適用事業所数　合計
        strSQL &= ", tb2.J0151-tb2.J0154 As tb2_J0151W"
        '２．社会保険　一般・退職　被保険者数（任継再掲）　　合計
        strSQL &= ", tb2.J0162 As tb2_J0162"

        '４．総括表（１）　適用事業所数　合計
        strSQL &= ", tb3.J0151-tb3.J0154 As tb3_J0151W"
        '４．総括表（１）　被保険者数（任継再掲）　　合計
        strSQL &= ", tb3.J0162 As tb3_J0162"

        '４．総括表（２）任意継続被保険者　適用事業所数
        strSQL &= ", tb4.J1215 As tb4_J1215"
        '４．総括表（２）任意継続被保険者　被保険者数
        strSQL &= ", tb4.J2215 As tb4_J2215"

        '４．総括表（２）　前期　国民健康保険　適用事業所数　①　国保組合　本人
        strSQL &= ", tb5.J1191 As tb5_J1191"
        '４．総括表（２）　前期　国民健康保険　適用事業所数　②　市町村国保　本人
        strSQL &= ", tb5.J2191 As tb5_J2191"
        '４．総括表（２）　前期　国民健康保険　被保険者数　①　国保組合　本人
        strSQL &= ", tb5.J3215 As tb5_J3215"
        '４．総括表（２）　前期　国民健康保険　被保険者数　②　市町村国保　本人
        strSQL &= ", tb5.J3191 As tb5_J3191"

        '４．総括表（２）　後期　国民健康保険　適用事業所数　①　国保組合　本人
        strSQL &= ", tb5.J4215 As tb5_J4215"
        '４．総括表（２）　後期　国民健康保険　適用事業所数　②　市町村国保　本人
        strSQL &= ", tb5.J4191 As tb5_J4191"
        '４．総括表（２）　後期　国民健康保険　被保険者数　①　国保組合　本人
        strSQL &= ", tb5.J5215 As tb5_J5215"
        '４．総括表（２）　後期　国民健康保険　被保険者数　②　市町村国保　本人
        strSQL &= ", tb5.J5191 As tb5_J5191"

        '４．総括表（４）－（３）　合計　ｱ．　適用事業所数
        strSQL &= ", tb6.J0193 As tb6_J0193"
        '４．総括表（４）－（３）　合計　イ．　適用事業所数
        strSQL &= ", tb6.J0192 As tb6_J0192"
        '４．総括表（４）－（３）　合計　（再掲）/日雇特例　適用事業所数
        strSQL &= ", tb7.J0193 As tb7_J0193"
        '４．総括表（４）－（３）　合計　（再掲）/日雇特例　イ．　適用事業所数
        strSQL &= ", tb7.J0192 As tb7_J0192"

        '４．総括表（４）－（４）　合計　ｱ．　適用事業所数
        strSQL &= ", tb8.J0193 As tb8_J0193"
        '４．総括表（４）－（４）　合計　イ．　適用事業所数
        strSQL &= ", tb8.J0192 As tb8_J0192"
        '４．総括表（４）－（４）　合計　（再掲）/日雇特例　適用事業所数
        strSQL &= ", tb9.J0193 As tb9_J0193"
        '４．総括表（４）－（４）　合計　（再掲）/日雇特例　イ．　適用事業所数
        strSQL &= ", tb9.J0192 As tb9_J0192"

        ' tb1 drives the query and every join is LEFT, so each tb1 row that passes the WHERE
        ' clause yields at least one result row even when a detail table has no match.
        strSQL &= " FROM JISY101 As tb1 "

        ' JISY061 is joined twice, as DIV 00 (tb2) and DIV 01 (tb3). The check later subtracts the
        ' tb3 figure from the tb2 figure.
        strSQL &= " LEFT JOIN JISY061 As tb2"
        strSQL &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=00)"
        strSQL &= " LEFT JOIN JISY061 As tb3"
        strSQL &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=01)"
        ' tb4 and tb5 are also limited to DIV 00, so at most the DIV 00 rows for the key are
        ' matched.
        strSQL &= " LEFT JOIN JISY07011 As tb4"
        strSQL &= " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD AND tb4.DIV=00)"
        strSQL &= " LEFT JOIN JISY07012 As tb5"
        strSQL &= " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD AND tb5.DIV=00)"

        ' tb6 to tb9 join without a DIV condition. If several rows share the same NENDO, TCD and
        ' HCD, the tb1 row repeats and produces one HJERRW row per combination.
        strSQL &= " LEFT JOIN JISY081 As tb6"
        strSQL &= " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        strSQL &= " LEFT JOIN JISY0812 As tb7"
        strSQL &= " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD)"
        strSQL &= " LEFT JOIN JISY0813 As tb8"
        strSQL &= " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD)"
        strSQL &= " LEFT JOIN JISY0814 As tb9"
        strSQL &= " ON(tb9.NENDO=tb1.NENDO AND tb9.TCD=tb1.TCD AND tb9.HCD=tb1.HCD)"

        ' The year is spliced in as a quoted text literal, and the TCD number is spliced in
        ' unquoted.
        strSQL &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' AND binds tighter than OR, so this reads as (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND g選択=0) OR (master
        ' SEL=1 AND g選択=1). g選択 becomes a literal: for 1, the text has "1=0" (false) and "1=1"
        ' (true), so only the master flag decides. Any value other than 0 or 1 makes both branches
        ' false and returns no rows. The 300–887 HCD range and DIV=00 apply in both modes.
        strSQL &= " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & _
        "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & _
        g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=00 "


        J09011CHK = False
        Try
            'SQL文の実行
            DR = dbj.ExecuteSql2(strSQL)
            'レポートデータの表示
            If DR.HasRows Then
                ' Each pass handles one result row, that is, one tb1 row with its joined values.
                While DR.Read

                    Dim tb1_NENDO As Date = DR("tb1_NENDO")


                    ' wk1 has 23 slots, all preset to "0", so a detail table with no matching row
                    ' (DBNull) later converts to zero through Val. Only slots 0–21 are filled
                    ' below.
                    Dim wk1 As String() = New String(23 - 1) {}
                    For i As Integer = 0 To 23 - 1
                        wk1(i) = "0"
                    Next
                    If DR.HasRows Then

                        ' For example, if tb2 matched with J0151=150 and J0154=30, the computed
                        ' alias is 120 and wk1(0) becomes "120".
                        If Not IsDBNull(DR("tb2_J0151W")) Then
                            wk1(0) = DR("tb2_J0151W")
                        End If
                        If Not IsDBNull(DR("tb2_J0162")) Then
                            wk1(1) = DR("tb2_J0162")
                        End If

                        If Not IsDBNull(DR("tb3_J0151W")) Then
                            wk1(2) = DR("tb3_J0151W")
                        End If
                        If Not IsDBNull(DR("tb3_J0162")) Then
                            wk1(3) = DR("tb3_J0162")
                        End If

                        If Not IsDBNull(DR("tb4_J1215")) Then
                            wk1(4) = DR("tb4_J1215")
                        End If
                        If Not IsDBNull(DR("tb4_J2215")) Then
                            wk1(5) = DR("tb4_J2215")
                        End If

                        If Not IsDBNull(DR("tb5_J1191")) Then
                            wk1(6) = DR("tb5_J1191")
                        End If
                        If Not IsDBNull(DR("tb5_J2191")) Then
                            wk1(7) = DR("tb5_J2191")
                        End If
                        If Not IsDBNull(DR("tb5_J3215")) Then
                            wk1(8) = DR("tb5_J3215")
                        End If
                        If Not IsDBNull(DR("tb5_J3191")) Then
                            wk1(9) = DR("tb5_J3191")
                        End If
                        If Not IsDBNull(DR("tb5_J4215")) Then
                            wk1(10) = DR("tb5_J4215")
                        End If
                        If Not IsDBNull(DR("tb5_J4191")) Then
                            wk1(11) = DR("tb5_J4191")
                        End If
                        If Not IsDBNull(DR("tb5_J5215")) Then
                            wk1(12) = DR("tb5_J5215")
                        End If
                        If Not IsDBNull(DR("tb5_J5191")) Then
                            wk1(13) = DR("tb5_J5191")
                        End If

                        If Not IsDBNull(DR("tb6_J0193")) Then
                            wk1(14) = DR("tb6_J0193")
                        End If
                        If Not IsDBNull(DR("tb6_J0192")) Then
                            wk1(15) = DR("tb6_J0192")
                        End If
                        If Not IsDBNull(DR("tb7_J0193")) Then
                            wk1(16) = DR("tb7_J0193")
                        End If
                        If Not IsDBNull(DR("tb7_J0192")) Then
                            wk1(17) = DR("tb7_J0192")
                        End If
                        If Not IsDBNull(DR("tb8_J0193")) Then
                            wk1(18) = DR("tb8_J0193")
                        End If
                        If Not IsDBNull(DR("tb8_J0192")) Then
                            wk1(19) = DR("tb8_J0192")
                        End If
                        If Not IsDBNull(DR("tb9_J0193")) Then
                            wk1(20) = DR("tb9_J0193")
                        End If
                        If Not IsDBNull(DR("tb9_J0192")) Then
                            wk1(21) = DR("tb9_J0192")
                        End If
                    End If


                    ' sum1 and sum2 are the DIV 00 and DIV 01 office counts from JISY061. sum3 and
                    ' sum4 are the matching J0162 counts. Val returns a Double, which is stored
                    ' here as Decimal.
                    Dim J09011sum1 As Decimal = Val(wk1(0 + 0))
                    Dim J09011sum2 As Decimal = Val(wk1(0 + 2))
                    Dim J09011sum3 As Decimal = Val(wk1(0 + 1))
                    Dim J09011sum4 As Decimal = Val(wk1(0 + 3))
                    ''社会保険　本人　男
                    Dim J09011wsum1 As Decimal = Val(wk1(0 + 4))
                    ' wsum1–wsum4 come from tb4_J1215, tb5_J1191, tb6_J0193 and tb6_J0192. They
                    ' are compared with tb1_J0111, J0121, J0132 and J0133 in that order.
                    Dim J09011wsum2 As Decimal = Val(wk1(0 + 6))
                    Dim J09011wsum3 As Decimal = Val(wk1(0 + 14))
                    Dim J09011wsum4 As Decimal = Val(wk1(0 + 15))
                    ''社会保険　本人　女
                    Dim J09011wsum5 As Decimal = Val(wk1(0 + 5))
                    ' wsum5–wsum8 come from tb4_J2215, tb5_J2191, tb7_J0193 and tb7_J0192. They
                    ' are checked against tb1_J0211, J0221, J0232 and J0233.
                    Dim J09011wsum6 As Decimal = Val(wk1(0 + 7))
                    Dim J09011wsum7 As Decimal = Val(wk1(0 + 16))
                    Dim J09011wsum8 As Decimal = Val(wk1(0 + 17))
                    ''国民健康　本人　男
                    Dim J09011wsum9 As Decimal = Val(wk1(0 + 8))
                    ' wsum9–wsum12 come from tb5_J3215, tb5_J3191, tb8_J0193 and tb8_J0192. They
                    ' are checked against the ③ columns J0311, J0321, J0332 and J0333.
                    Dim J09011wsum10 As Decimal = Val(wk1(0 + 9))
                    Dim J09011wsum11 As Decimal = Val(wk1(0 + 18))
                    Dim J09011wsum12 As Decimal = Val(wk1(0 + 19))
                    ''国民健康　本人　女
                    Dim J09011wsum13 As Decimal = Val(wk1(0 + 10))
                    ' wsum13–wsum16 come from tb5_J4215, tb5_J4191, tb9_J0193 and tb9_J0192. They
                    ' are checked against the ④ columns J0411, J0421, J0432 and J0433.
                    Dim J09011wsum14 As Decimal = Val(wk1(0 + 11))
                    Dim J09011wsum15 As Decimal = Val(wk1(0 + 20))
                    Dim J09011wsum16 As Decimal = Val(wk1(0 + 21))
                    ''後期高齢　本人　男
                    Dim J09011wsum17 As Decimal = Val(wk1(0 + 12))
                    ' wsum17 and wsum18 come from tb5_J5215 and tb5_J5191. They are checked
                    ' against tb1_J0511 and J0521.
                    Dim J09011wsum18 As Decimal = Val(wk1(0 + 13))

                    ' OUTCNT is incremented before writing, so this row lands at the new OUTCNT
                    ' index and rows from earlier calls are kept.
                    OUTCNT += 1


                    ' ReDim Preserve can only grow the last dimension, so the first dimension must
                    ' stay at 400 (indexes 0–400). The existing contents are kept while a new row
                    ' index is added.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Columns 0–3 hold the row's year, month, TCD and HCD keys.
                    HJERRW(0, OUTCNT) = DR("tb1_NENDO")
                    ' A null month is stored as an empty string rather than left as DBNull.
                    If Not IsDBNull(DR("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = DR("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = DR("tb1_TCD")
                    HJERRW(3, OUTCNT) = DR("tb1_HCD")
                    ' The constant 757 and the form title mark every row written by this check.
                    HJERRW(4, OUTCNT) = 757
                    HJERRW(5, OUTCNT) = "様式第９－１（その１）"
                    ' Each item occupies four columns: its code at k (6–27), the tb1 value at
                    ' k+80, the computed value at k+160 and the ○/× mark at k+240. Slots 6 and 9
                    ' are blanked in all four places.
                    HJERRW(6, OUTCNT) = ""
                    HJERRW(86, OUTCNT) = ""
                    HJERRW(166, OUTCNT) = ""
                    HJERRW(246, OUTCNT) = ""
                    HJERRW(7, OUTCNT) = "EJ91102"
                    ' "+ 0" turns the late-bound reader value into a number before formatting.
                    ' "#,0" adds thousands separators with no decimals, so 1234567 prints as
                    ' "1,234,567".
                    HJERRW(87, OUTCNT) = Val(DR("tb1_J0051") + 0).ToString("#,0")
                    ' The expected value is the DIV 00 count minus the DIV 01 count. For example,
                    ' 120 − 20 gives 100.
                    HJERRW(167, OUTCNT) = Val(J09011sum1 - J09011sum2).ToString("#,0")
                    ' The mark is "○" only on exact equality. For example, tb1_J0051 = 100 against
                    ' 120 − 20 gives "○", and 99 gives "×".
                    HJERRW(247, OUTCNT) = If(DR("tb1_J0051") + 0 = J09011sum1 - J09011sum2, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ91103"
                    HJERRW(88, OUTCNT) = Val(DR("tb1_J0061") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(J09011sum3 - J09011sum4).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(DR("tb1_J0061") + 0 = J09011sum3 - J09011sum4, "○", "×")
                    HJERRW(9, OUTCNT) = ""
                    HJERRW(89, OUTCNT) = ""
                    HJERRW(169, OUTCNT) = ""
                    HJERRW(249, OUTCNT) = ""
                    HJERRW(10, OUTCNT) = "EJ91105"
                    HJERRW(90, OUTCNT) = Val(DR("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(J09011wsum1).ToString("#,0")
                    ' If tb4 had no matching row, wsum1 is 0, so tb1_J0111 must also be 0 to get
                    ' "○".
                    HJERRW(250, OUTCNT) = If(DR("tb1_J0111") + 0 = J09011wsum1, "○", "×")
                    HJERRW(11, OUTCNT) = "EJ91106"
                    HJERRW(91, OUTCNT) = Val(DR("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(J09011wsum2).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(DR("tb1_J0121") + 0 = J09011wsum2, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ91107"
                    ' The J0132, J0232, J0332 and J0432 columns print with eight decimals, so 0.5
                    ' shows as "0.50000000". The mark compares the unformatted values, so two
                    ' values that print alike can still get "×".
                    HJERRW(92, OUTCNT) = Val(DR("tb1_J0132") + 0).ToString("0.00000000")
                    HJERRW(172, OUTCNT) = Val(J09011wsum3).ToString("0.00000000")
                    HJERRW(252, OUTCNT) = If(DR("tb1_J0132") + 0 = J09011wsum3, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ91108"
                    HJERRW(93, OUTCNT) = Val(DR("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(J09011wsum4).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(DR("tb1_J0133") + 0 = J09011wsum4, "○", "×")
                    HJERRW(14, OUTCNT) = "EJ91109"
                    ' From here on, each item pairs a tb1 column with one wsum value in the order
                    ' listed where the wsums are declared.
                    HJERRW(94, OUTCNT) = Val(DR("tb1_J0211") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(J09011wsum5).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(DR("tb1_J0211") + 0 = J09011wsum5, "○", "×")
                    HJERRW(15, OUTCNT) = "EJ91110"
                    HJERRW(95, OUTCNT) = Val(DR("tb1_J0221") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(J09011wsum6).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(DR("tb1_J0221") + 0 = J09011wsum6, "○", "×")
                    HJERRW(16, OUTCNT) = "EJ91111"
                    HJERRW(96, OUTCNT) = Val(DR("tb1_J0232") + 0).ToString("0.00000000")
                    HJERRW(176, OUTCNT) = Val(J09011wsum7).ToString("0.00000000")
                    HJERRW(256, OUTCNT) = If(DR("tb1_J0232") + 0 = J09011wsum7, "○", "×")
                    HJERRW(17, OUTCNT) = "EJ91112"
                    HJERRW(97, OUTCNT) = Val(DR("tb1_J0233") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(J09011wsum8).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(DR("tb1_J0233") + 0 = J09011wsum8, "○", "×")
                    HJERRW(18, OUTCNT) = "EJ91113"
                    HJERRW(98, OUTCNT) = Val(DR("tb1_J0311") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(J09011wsum9).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(DR("tb1_J0311") + 0 = J09011wsum9, "○", "×")
                    HJERRW(19, OUTCNT) = "EJ91114"
                    HJERRW(99, OUTCNT) = Val(DR("tb1_J0321") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(J09011wsum10).ToString("#,0")
                    HJERRW(259, OUTCNT) = If(DR("tb1_J0321") + 0 = J09011wsum10, "○", "×")
                    HJERRW(20, OUTCNT) = "EJ91115"
                    HJERRW(100, OUTCNT) = Val(DR("tb1_J0332") + 0).ToString("0.00000000")
                    HJERRW(180, OUTCNT) = Val(J09011wsum11).ToString("0.00000000")
                    HJERRW(260, OUTCNT) = If(DR("tb1_J0332") + 0 = J09011wsum11, "○", "×")
                    HJERRW(21, OUTCNT) = "EJ91116"
                    HJERRW(101, OUTCNT) = Val(DR("tb1_J0333") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(J09011wsum12).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(DR("tb1_J0333") + 0 = J09011wsum12, "○", "×")
                    HJERRW(22, OUTCNT) = "EJ91117"
                    ' The ④ items draw on the tb5 後期 columns and the tb9 JISY0814 columns.
                    HJERRW(102, OUTCNT) = Val(DR("tb1_J0411") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(J09011wsum13).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(DR("tb1_J0411") + 0 = J09011wsum13, "○", "×")
                    HJERRW(23, OUTCNT) = "EJ91118"
                    HJERRW(103, OUTCNT) = Val(DR("tb1_J0421") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(J09011wsum14).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(DR("tb1_J0421") + 0 = J09011wsum14, "○", "×")
                    HJERRW(24, OUTCNT) = "EJ91119"
                    HJERRW(104, OUTCNT) = Val(DR("tb1_J0432") + 0).ToString("0.00000000")
                    HJERRW(184, OUTCNT) = Val(J09011wsum15).ToString("0.00000000")
                    HJERRW(264, OUTCNT) = If(DR("tb1_J0432") + 0 = J09011wsum15, "○", "×")
                    HJERRW(25, OUTCNT) = "EJ91120"
                    HJERRW(105, OUTCNT) = Val(DR("tb1_J0433") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(J09011wsum16).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(DR("tb1_J0433") + 0 = J09011wsum16, "○", "×")
                    HJERRW(26, OUTCNT) = "EJ91121"
                    ' The last two items check the 後期高齢者医療制度 counts against the two tb5 J5
                    ' columns, ending at code column 27 and mark column 267.
                    HJERRW(106, OUTCNT) = Val(DR("tb1_J0511") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(J09011wsum17).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(DR("tb1_J0511") + 0 = J09011wsum17, "○", "×")
                    HJERRW(27, OUTCNT) = "EJ91122"
                    HJERRW(107, OUTCNT) = Val(DR("tb1_J0521") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(J09011wsum18).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(DR("tb1_J0521") + 0 = J09011wsum18, "○", "×")

                End While
            End If
            ' The reader is disposed and cleared here so that the Finally block, which runs on the
            ' way out, does not dispose it again.
            DR.Dispose()
            DR = Nothing
            ' Leaving the Try with GoTo still runs the Finally block before reaching JUMP1.
            GoTo JUMP1
        Catch ex As Exception
            ' The exception is rethrown with the method name prepended to the message, and the
            ' original is kept as the inner exception for the caller.
            Throw New Exception("J09011CHK " & ex.Message, ex)
        Finally
            ' This disposal matters on the exception path, where the reader is still set when
            ' Finally runs.
            If DR IsNot Nothing Then
                DR.Dispose()
            End If
        End Try
JUMP1:
        ' This line is reached only after every row has been written without error.
        J09011CHK = True
        Exit Function
    End Function


End Class
