' Recalculates contribution amounts for rows of JISY08F21E and writes them back row by row. The
' rows are chosen from the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be
' set before the call. For each row, rates and text columns are read from JISY08F21C with the same
' NENDO/TCD/HCD/DIV key, and a further rate comes from 基礎率. Amounts are derived from these and the
' row is updated by its PKSEQ through db.
Option Explicit On
Imports TALBETRA.ClsComFnc
Imports System.Data.Odbc

Partial Public Class ClsKousin

    Function J07024F更1(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim flg As Boolean = False

        Dim sql As String = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J0001 as tb1_J0001"
        sql += ",tb1.J0002 as tb1_J0002"
        sql += ",tb1.J0003 as tb1_J0003"
        sql += ",tb1.J0004 as tb1_J0004"
        sql += ",tb1.J0010 as tb1_J0010"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0012 as tb1_J0012"
        sql += ",tb1.J0013 as tb1_J0013"
        sql += ",tb1.J0014 as tb1_J0014"
        sql += ",tb1.J0015 as tb1_J0015"
        sql += ",tb1.J0016 as tb1_J0016"
        sql += ",tb1.J0017 as tb1_J0017"
        sql += ",tb1.J0018 as tb1_J0018"
        sql += ",tb1.J0019 as tb1_J0019"
        sql += " from JISY08F21E as tb1"
        ' With gikbn1 = 0 only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With gikbn1 = 1 every HCD
        ' whose 保険者マスタ row has SEL = 1 matches. Any other value matches nothing. In every case HCD
        ' must lie between 1 and 299.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  " &
               "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString() & " = 0) or ( " &
               "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))  and  tb1.HCD between 001 and 299 "
        Try
            '①保険者抽出
            dr = db.ExecuteSql2(sql)
            Dim sql_upd As String
            ' When no row matches, the loop is skipped and the function still returns True.
            If dr.HasRows Then
                While dr.Read
                    Dim year As Date = dr("tb1_NENDO")
                    Dim J0011 As Decimal = dr("tb1_J0011") '総報酬
                    Dim J0012 As Decimal = dr("tb1_J0012") '件数
                    Dim J0014 As Decimal = dr("tb1_J0014") '本人のみ報酬
                    Dim J0015 As Decimal = dr("tb1_J0015") '本人のみ件数
                    Dim J0016 As Decimal = dr("tb1_J0016") '別立件数分の報酬

                    ' The rate comes from the companion table JISY08F21C, matched on all four key
                    ' columns of the current row.
                    Dim J0017 As Decimal = Refer2("JISY08F21C", "J0017", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), "") '一般拠出金掛け率
                    ' This rate is looked up by the row's year with 区分コード 09. It only scales the
                    ' 後期 amount J0021.
                    Dim J1 As Decimal = Refer2("基礎率", "率", "年度 = '" & year & "' And 区分コード = 09", "")

                    ' Each amount is rounded to a whole number by cm.Round, formatted with group
                    ' separators, then parsed back by CDec. For example, with J0011 = 1,000,000,
                    ' J0014 = 200,000 and J0017 = 0.0173, this gives 800,000 × 0.0173 = 13,840,
                    ' and J0020_9 becomes 12,456.
                    Dim J0020 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round((J0011 - J0014) * J0017, 0, 1))) '介護金額
                    Dim J0020_9 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(J0020 * 9 / 10, 0, 1))) '介護金額の9/10
                    Dim J0021 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(J0020 * J1, 0, 1))) '後期
                    Dim J0022 As Decimal = J0020_9 + J0021 '介護(9/10)＋後期
                    Dim J0023 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round((J0011 - J0014) * 9 / 10, 0, 1) + J0016)) '一般拠出金算定基礎額 （9/10）
                    ' A zero base gives a rate of 0 and avoids division by zero. Otherwise the
                    ' rate keeps 8 decimals. Continuing the example with J0016 = 0, J0023 =
                    ' 720,000, so J0024 = 0.9 and J0025 = 12,456.
                    Dim J0024 As Decimal = CDec(CDec(If(J0011 - J0014 = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(J0023 / (J0011 - J0014), 8, 0))))) '一般拠出金率
                    Dim J0025 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(J0024 * J0020, 0, 1))) '一般拠出金（9/10)
                    Dim J0026 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(J0012 * J0017, 0, 1))) '介護対象外分(人数ﾍﾞｰｽ)

                    Dim J0019 As Decimal
                    ' DIV decides which figure is stored in J0019: 1–9 takes J0022, 10–18 takes
                    ' J0025, and anything else takes J0026.
                    If dr("tb1_DIV") >= 1 And dr("tb1_DIV") <= 9 Then
                        J0019 = J0022 '介護＋後期
                    ElseIf dr("tb1_DIV") >= 10 And dr("tb1_DIV") <= 18 Then
                        J0019 = J0025 '一般拠出金
                    Else
                        J0019 = J0026 '介護対象外分ﾍﾞｰｽ(人数ﾍﾞｰｽ)
                    End If

                    sql_upd = "UPDATE JISY08F21E SET "
                    ' Text columns are copied from JISY08F21C. Single quotes are doubled so the
                    ' value stays a valid SQL literal.
                    sql_upd += " J0001 =  '" & Replace(Refer("JISY08F21C", "J0001", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), ""), "'", "''") & "'"
                    sql_upd += ",J0002 =  '" & Replace(Refer("JISY08F21C", "J0002", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), ""), "'", "''") & "'"
                    sql_upd += ",J0003 =  '" & Replace(Refer("JISY08F21C", "J0003", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), ""), "'", "''") & "'"
                    sql_upd += ",J0004 =  '" & Replace(Refer("JISY08F21C", "J0004", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), ""), "'", "''") & "'"
                    sql_upd += ",J0010 =  '" & Replace(Refer("JISY08F21C", "J0010", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), ""), "'", "''") & "'"
                    ' J0013 is stored as J0011 minus J0012, J0014 and J0015.
                    sql_upd += ",J0013 =  " & J0011 - J0012 - J0014 - J0015 '本人標準報酬総額

                    sql_upd += ",J0017 =  " & J0017 '一般拠出金掛け率
                    sql_upd += ",J0018 =  " & J0020 '介護金額

                    sql_upd += ",J0019 =  " & J0019 '介護＋後期分ﾍﾞｰｽ/一般拠出金ﾍﾞｰｽ/介護対象外分ﾍﾞｰｽ(人数ﾍﾞｰｽ)
                    ' The WHERE clause on PKSEQ limits each update to the row just read.
                    sql_upd += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(sql_upd)
                End While
            End If

            flg = True

        Catch ex As Exception
            ' Failures propagate as an exception prefixed with the function name, so callers never
            ' receive False.
            Throw New Exception("J07024F更1 " + ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the failure path.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return flg

    End Function

End Class
