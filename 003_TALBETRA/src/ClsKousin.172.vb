' Recalculates stored figures in JISY08F21B rows for the current year and prefecture. J07026F更1
' selects the target rows and looks up each row's rate and text columns in the matching JISY08F21C
' row, plus a base rate from 基礎率. It derives amounts from the row's J0011–J0016 columns and writes
' them back one row at a time by PKSEQ. It depends on the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and on the class's db object.
Imports System.Data.Odbc
Imports TALBETRA.ClsComV
Imports TALBETRA.ClsCom
Imports TALBETRA.ClsHanV
Imports TALBETRA.ClsHan

Partial Public Class ClsKousin

    'J07026 事業状況表Ⅰ
#Region "J07026F更1(gikbn1)"
    Public Function J07026F更1(ByVal gikbn1 As Integer) As Boolean
        Dim dr4 As OdbcDataReader = Nothing
        Dim res As Boolean = False
        Dim strsql As String = ""
        strsql = "select "
        strsql = strsql & " tb1.PKSEQ as tb1_PKSEQ"
        strsql = strsql & ",tb1.NENDO as tb1_NENDO"
        strsql = strsql & ",tb1.TUKI as tb1_TUKI"
        strsql = strsql & ",tb1.TCD as tb1_TCD"
        strsql = strsql & ",tb1.HCD as tb1_HCD"
        strsql = strsql & ",tb1.DIV as tb1_DIV"
        strsql = strsql & ",tb1.CHKKEY as tb1_CHKKEY"
        strsql = strsql & ",tb1.J0001 as tb1_J0001"
        strsql = strsql & ",tb1.J0002 as tb1_J0002"
        strsql = strsql & ",tb1.J0003 as tb1_J0003"
        strsql = strsql & ",tb1.J0004 as tb1_J0004"
        strsql = strsql & ",tb1.J0010 as tb1_J0010"
        strsql = strsql & ",tb1.J0011 as tb1_J0011"
        strsql = strsql & ",tb1.J0012 as tb1_J0012"
        strsql = strsql & ",tb1.J0013 as tb1_J0013"
        strsql = strsql & ",tb1.J0014 as tb1_J0014"
        strsql = strsql & ",tb1.J0015 as tb1_J0015"
        strsql = strsql & ",tb1.J0016 as tb1_J0016"
        strsql = strsql & ",tb1.J0017 as tb1_J0017"
        strsql = strsql & ",tb1.J0018 as tb1_J0018"
        strsql = strsql & ",tb1.J0019 as tb1_J0019"
        strsql = strsql & " from JISY08F21B as tb1"
        ' With gikbn1 = 0, only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. With gikbn1 = 1, every HCD
        ' whose 保険者マスタ row has SEL = 1 is selected. Any other value matches no rows. Both cases
        ' stay within HCD 1–299.
        strsql = strsql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0)" & " or " & "( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & " and " & "  tb1.HCD between 001 and 299 "
        Try
            ' The updates run through Me.db.ExecuteSql while this reader is still being read, one
            ' statement per row.
            dr4 = Me.db.ExecuteSql2(strsql)
            Dim sqlQuery As String
            If dr4.HasRows = True Then
                Do While dr4.Read()
                    'JISY08F21B
                    Dim w_nendo As Date = dr4("tb1_NENDO") 'JISY08F21B.NENDO
                    Dim w_J0011 As Decimal = CDec(dr4("tb1_J0011")) 'JISY08F21B.J0011
                    Dim w_J0012 As Decimal = CDec(dr4("tb1_J0012")) 'JISY08F21B.J0012
                    Dim w_J0014 As Decimal = CDec(dr4("tb1_J0014")) 'JISY08F21B.J0014
                    Dim w_J0015 As Decimal = CDec(dr4("tb1_J0015")) 'JISY08F21B.J0015
                    Dim w_J0016 As Decimal = CDec(dr4("tb1_J0016")) 'JISY08F21B.J0016
                    ' The rate comes from the JISY08F21C row with the same NENDO, TCD, HCD and
                    ' DIV, and is also written back to J0017.
                    Dim w_率 As Decimal = Refer2("JISY08F21C", "J0017", "NENDO = '" & dr4("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr4("tb1_TCD") & " And " & "HCD" & " = " & dr4("tb1_HCD") & " And " & "DIV" & " = " & dr4("tb1_DIV"), "")
                    ' The base rate is keyed by year and 区分コード 09 and is used only for the
                    ' low-income part.
                    Dim w_基礎率 As Decimal = Refer2("基礎率", "率", "年度 = '" & w_nendo & "' And 区分コード = 09", "")
                    ' Each amount goes through cm.Round, is formatted as a whole-number string and
                    ' is parsed back with CDec. Example: J0011 1000, J0014 200 and rate 0.5 give
                    ' 一般分 400 and 再発分 360; with 基礎率 0.1, 低所得 is 40, so 合計 is 400.
                    Dim w_一般分 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round((w_J0011 - w_J0014) * w_率, 0, 1)))
                    Dim w_再発分 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(w_一般分 * 9 / 10, 0, 1)))
                    Dim w_低所得 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(w_一般分 * w_基礎率, 0, 1)))
                    Dim w_合計 As Decimal = w_再発分 + w_低所得
                    ' Continuing the example with J0016 = 80: 再発再掲 = 720 + 80 = 800.
                    Dim w_再発再掲 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round((w_J0011 - w_J0014) * 9 / 10, 0, 1) + w_J0016))
                    ' When J0011 − J0014 is zero, the result is 0 instead of a division by zero.
                    ' Otherwise eight decimals are kept: here 800 / 800 = 1, so 補全額 = 1 × 400 =
                    ' 400.
                    Dim w_１人当 As Decimal = CDec(If(w_J0011 - w_J0014 = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(w_再発再掲 / (w_J0011 - w_J0014), 8, 0))))
                    Dim w_補全額 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(w_１人当 * w_一般分, 0, 1)))
                    Dim w_一般再掲率 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(w_J0012 * w_率, 0, 1)))
                    ' DIV 1–9 stores 合計, DIV 10–18 stores 補全額, and any other DIV stores J0012
                    ' times the rate.
                    Dim w_一般再掲度 = If(dr4("tb1_DIV") >= 1 And dr4("tb1_DIV") <= 9, w_合計, If(dr4("tb1_DIV") >= 10 And dr4("tb1_DIV") <= 18, w_補全額, w_一般再掲率))

                    sqlQuery = "UPDATE " & "JISY08F21B" & " SET "
                    ' Text columns are copied from JISY08F21C with single quotes doubled, so each
                    ' value stays one SQL string literal.
                    sqlQuery &= " J0001 =  " & "'" & Refer("JISY08F21C", "J0001", "NENDO = '" & dr4("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr4("tb1_TCD") & " And " & "HCD" & " = " & dr4("tb1_HCD") & " And " & "DIV" & " = " & dr4("tb1_DIV"), "").Replace("'", "''") & "'"
                    sqlQuery &= ",J0002 =  " & "'" & Refer("JISY08F21C", "J0002", "NENDO = '" & dr4("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr4("tb1_TCD") & " And " & "HCD" & " = " & dr4("tb1_HCD") & " And " & "DIV" & " = " & dr4("tb1_DIV"), "").Replace("'", "''") & "'"
                    sqlQuery &= ",J0003 =  " & "'" & Refer("JISY08F21C", "J0003", "NENDO = '" & dr4("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr4("tb1_TCD") & " And " & "HCD" & " = " & dr4("tb1_HCD") & " And " & "DIV" & " = " & dr4("tb1_DIV"), "").Replace("'", "''") & "'"
                    sqlQuery &= ",J0004 =  " & "'" & Refer("JISY08F21C", "J0004", "NENDO = '" & dr4("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr4("tb1_TCD") & " And " & "HCD" & " = " & dr4("tb1_HCD") & " And " & "DIV" & " = " & dr4("tb1_DIV"), "").Replace("'", "''") & "'"
                    sqlQuery &= ",J0010 =  " & "'" & Refer("JISY08F21C", "J0010", "NENDO = '" & dr4("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr4("tb1_TCD") & " And " & "HCD" & " = " & dr4("tb1_HCD") & " And " & "DIV" & " = " & dr4("tb1_DIV"), "").Replace("'", "''") & "'"
                    ' J0013 holds what is left of J0011 after subtracting J0012, J0014 and J0015.
                    sqlQuery &= ",J0013 =  " & CStr(w_J0011 - w_J0012 - w_J0014 - w_J0015)
                    sqlQuery &= ",J0017 =  " & CStr(w_率)
                    sqlQuery &= ",J0018 =  " & CStr(w_一般分)
                    sqlQuery &= ",J0019 =  " & CStr(w_一般再掲度)
                    ' Each update touches only the row read, located by its PKSEQ.
                    sqlQuery += " where PKSEQ = " & dr4("tb1_PKSEQ") & ";"
                    Me.db.ExecuteSql(sqlQuery)
                Loop
            End If
            ' True is returned even when no row matched.
            res = True
        Catch ex As Exception
            ' Errors are rethrown with the method name prefixed and the original kept as the inner
            ' exception, so the caller never receives False.
            Throw New Exception("J07026F更1 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finishes or throws.
            If dr4 IsNot Nothing Then dr4.Dispose()
        End Try
        Return res
    End Function
#End Region

End Class
