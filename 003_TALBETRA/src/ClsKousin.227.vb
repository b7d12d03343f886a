' Recomputes a coefficient and several income-based amounts for rows of JISY09F21B and writes them
' back, one UPDATE per row. A select picks rows for the current year and prefecture, either for
' the single current insurer or for every insurer marked SEL = 1 in 保険者マスタ, depending on gikbn1.
' Each row's DIV is mapped to a reference division. That division picks JISY08F221 or JISY08F21F
' as the source of the coefficient and of the copied J0001–J0004 and J0010 values. The method
' depends on gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holding the target year, prefecture and
' insurer before it is called.
Imports System.Web.UI
Imports Microsoft.AspNet.Identity
Imports System.Data.Odbc
Imports Microsoft.Owin

Imports Microsoft.Owin.Host.SystemWeb


Partial Public Class ClsKousin
    '変数

    '基準収入額適用割合額 対比表 不整合
    Public Function J08021FZ更1(ByVal gikbn1 As Integer) As Boolean
        ' The reader is declared outside Try so the Finally block can dispose it even when the
        ' query itself throws.
        Dim dr As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sql As String

        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.DIVY7 as tb1_DIVY7"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        sql = sql & ",tb1.J0002 as tb1_J0002"
        sql = sql & ",tb1.J0003 as tb1_J0003"
        sql = sql & ",tb1.J0004 as tb1_J0004"
        sql = sql & ",tb1.J0010 as tb1_J0010"
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0012 as tb1_J0012"
        sql = sql & ",tb1.J0013 as tb1_J0013"
        sql = sql & ",tb1.J0014 as tb1_J0014"
        sql = sql & ",tb1.J0015 as tb1_J0015"
        sql = sql & ",tb1.J0016 as tb1_J0016"
        sql = sql & ",tb1.J0017 as tb1_J0017"
        sql = sql & ",tb1.J0018 as tb1_J0018"
        sql = sql & ",tb1.J0019 as tb1_J0019"
        sql = sql & " from " & "JISY09F21B" & " as tb1"
        ' gikbn1 is folded into the SQL as a literal. With 0, only the current insurer's row
        ' qualifies; with 1, every insurer whose 保険者マスタ SEL is 1 qualifies. Any other value
        ' matches no rows, and the method then still returns True. HCD is also limited to 300–887
        ' in both cases.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
            " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
            " and " & " (" &
            "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" &
            " or " & "( (select SEL from 保険者マスタ " &
            "where " &
            " TCD = tb1.TCD " &
            " and " &
            " HCD = tb1.HCD) " & " = 1 " &
            " and   " &
            gikbn1.ToString & "= 1)" &
            ")" &
            " and " & " tb1.HCD between 300 and 887 "

        Try
            dr = db.ExecuteSql2(sql)

            If dr.HasRows Then
                Do While dr.Read

                    Dim wk_年度 As Date = dr("tb1_NENDO")
                    Dim wk_区分 As Decimal = dr("tb1_DIV")

                    ' DIV values in 1–6, 16–21, 31–36 and 46–51 are shifted up by 9, and all
                    ' others down by 6. For example, DIV 3 maps to 12 and DIV 10 maps to 4. The
                    ' result is both the lookup key in the source tables and the value stored in
                    ' DIVY7.
                    Dim wk_24年8月MODEL_区分 As Decimal =
                        If((dr("tb1_DIV") >= "1" And dr("tb1_DIV") <= "6") _
                        Or (dr("tb1_DIV") >= "16" And dr("tb1_DIV") <= "21") _
                        Or (dr("tb1_DIV") >= "31" And dr("tb1_DIV") <= "36") _
                        Or (dr("tb1_DIV") >= "46" And dr("tb1_DIV") <= "51"), _
                        dr("tb1_DIV") + 9, dr("tb1_DIV") - 6)

                    ' Uses the same range test as the mapping above. It gives 0 for the shifted-up
                    ' ranges, which then read from JISY08F221, and 1 otherwise, which reads from
                    ' JISY08F21F.
                    Dim wk_24年8月MODEL_且つ上記区分が1か0か As Decimal = If(
                        (dr("tb1_DIV") >= "1" And dr("tb1_DIV") <= "6") Or
                        (dr("tb1_DIV") >= "16" And dr("tb1_DIV") <= "21") Or
                        (dr("tb1_DIV") >= "31" And dr("tb1_DIV") <= "36") Or
                        (dr("tb1_DIV") >= "46" And dr("tb1_DIV") <= "51"), 0, 1)

                    Dim wk_元旧所得 As Decimal = dr("tb1_J0011")
                    Dim wk_申請軽減 As Decimal = dr("tb1_J0012")
                    Dim wk_鉄所得 As Decimal = dr("tb1_J0014")
                    Dim wk_準所得 As Decimal = dr("tb1_J0015")
                    Dim wk_基礎所得 As Decimal = dr("tb1_J0016")

                    ' The coefficient J0017 is taken from the source table row with the same year,
                    ' prefecture, insurer and mapped DIV.
                    Dim wk_係数 As Decimal = cm.Round(If(wk_24年8月MODEL_且つ上記区分が1か0か = 0, _
                        Refer2("JISY08F221", "J0017", _
                            "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & wk_24年8月MODEL_区分, ""), _
                        Refer2("JISY08F21F", "J0017", _
                            "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & wk_24年8月MODEL_区分, "")), 4, 0)

                    ' The b amount is (J0011 − J0014) × coefficient. Ignoring rounding, J0011 =
                    ' 1000, J0014 = 200 and coefficient 0.5 give 400.
                    Dim wk_b額 As Decimal = cm.Round((wk_元旧所得 - wk_鉄所得) * wk_係数, 0, 1)
                    ' A zero base returns 0 before the division by (J0011 − J0014) is reached.
                    ' Otherwise the amount is ((base × 8/10) + J0016) / base × b. With base 800,
                    ' J0016 = 160 and b = 400, this is (640 + 160) / 800 × 400 = 400.
                    Dim wk_c額 As Decimal = If((wk_元旧所得 - wk_鉄所得) = 0, 0, cm.Round(cm.Round(
                                                (cm.Round((wk_元旧所得 - wk_鉄所得) * 8 / 10, 0, 1) + wk_基礎所得) / (wk_元旧所得 - wk_鉄所得), 8, 0) * wk_b額, 0, 1))
                    Dim wk_e額 As Decimal = cm.Round(wk_申請軽減 * wk_係数, 0, 1)

                    ' The rate is the 基礎率 row with 区分コード 13 for this row's year.
                    Dim wk_率 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & wk_年度 & "'" & " And " & "区分コード = 13", ""), 8, 0)
                    ' The recalculated amount is 8/10 of b plus b × rate, each part rounded
                    ' separately.
                    Dim wk_再計算結果 As Decimal = cm.Round(wk_b額 * 8 / 10, 0, 1) + cm.Round(wk_b額 * wk_率, 0, 1)
                    ' The value chosen for J0019 depends on the original DIV, not the mapped one.
                    ' DIV 01–15 takes the recalculated amount, 16–30 takes the c amount, and
                    ' anything above 30 takes the e amount.
                    Dim wk_対比が適用の場合 As Decimal = If(dr("tb1_DIV") >= "01" And dr("tb1_DIV") <= "15", wk_再計算結果, If(dr("tb1_DIV") >= "16" And dr("tb1_DIV") <= "30", wk_c額, wk_e額))


                    sql = "UPDATE " & "JISY09F21B" & " SET "
                    sql = sql & " " & "DIVY7" & " =  " & wk_24年8月MODEL_区分
                    ' The text columns are copied from the same source row as the coefficient.
                    ' Single quotes are doubled so the values stay inside the SQL string literal.
                    sql = sql & "," & "J0001" & " =  '" & (If(wk_24年8月MODEL_且つ上記区分が1か0か = 0, _
                        Refer("JISY08F221", "J0001", _
                            "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & wk_24年8月MODEL_区分, ""), _
                        Refer("JISY08F21F", "J0001", _
                            "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & wk_24年8月MODEL_区分, "")) & "").Replace("'", "''") & "'"
                    sql = sql & "," & "J0002" & " =  '" & (If(wk_24年8月MODEL_且つ上記区分が1か0か = 0, _
                        Refer("JISY08F221", "J0002", _
                            "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & wk_24年8月MODEL_区分, ""), _
                        Refer("JISY08F21F", "J0002", _
                            "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & wk_24年8月MODEL_区分, "")) & "").Replace("'", "''") & "'"
                    sql = sql & "," & "J0003" & " =  '" & (If(wk_24年8月MODEL_且つ上記区分が1か0か = 0, _
                        Refer("JISY08F221", "J0003", _
                            "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & wk_24年8月MODEL_区分, ""), _
                        Refer("JISY08F21F", "J0003", _
                            "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & wk_24年8月MODEL_区分, "")) & "").Replace("'", "''") & "'"
                    sql = sql & "," & "J0004" & " =  '" & (If(wk_24年8月MODEL_且つ上記区分が1か0か = 0, _
                        Refer("JISY08F221", "J0004", _
                            "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & wk_24年8月MODEL_区分, ""), _
                        Refer("JISY08F21F", "J0004", _
                            "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & wk_24年8月MODEL_区分, "")) & "").Replace("'", "''") & "'"
                    sql = sql & "," & "J0010" & " =  '" & (If(wk_24年8月MODEL_且つ上記区分が1か0か = 0, _
                        Refer("JISY08F221", "J0010", _
                            "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & wk_24年8月MODEL_区分, ""), _
                        Refer("JISY08F21F", "J0010", _
                            "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & wk_24年8月MODEL_区分, "")) & "").Replace("'", "''") & "'"
                    ' J0013 is rewritten as J0011 minus J0012, J0014 and J0015, using this row's
                    ' freshly read values.
                    sql = sql & "," & "J0013" & " =  " & wk_元旧所得 - wk_申請軽減 - wk_鉄所得 - wk_準所得
                    sql = sql & "," & "J0017" & " =  " & wk_係数
                    sql = sql & "," & "J0018" & " =  " & wk_b額
                    sql = sql & "," & "J0019" & " =  " & wk_対比が適用の場合
                    ' PKSEQ limits each UPDATE to the row just read.
                    sql += " where" & " PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' Each update runs immediately, while the reader is still open on the same
                    ' table, so rows are written one at a time as they are read.
                    db.ExecuteSql(sql)

                Loop
            End If

            ' True is reached only when the select and every update complete without throwing;
            ' zero matching rows also gives True.
            ret = True

        Catch oExcept As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J08021FZ更1 " & oExcept.Message, oExcept)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        Return ret
    End Function

End Class
