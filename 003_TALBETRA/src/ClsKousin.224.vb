' Recalculates the burden-amount columns of JISY09F11 rows for the current year and prefecture and
' writes them back row by row, keyed on PKSEQ. For each row it reads the matching JISY08F121 row
' (same NENDO, TCD, HCD, DIV) and copies its J0001–J0004, J0010 and J0017 values. When that J0001
' lookup comes back empty, the input flag is reset to 0 and J0018/J0019 are recomputed. Otherwise
' the stored flag is kept, and a nonzero flag leaves the stored J0018/J0019 untouched.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsKousin


    '//======================================================================
    '//
    '// TITLE  : 後期高齢者負担金額（特別対策補助金差引後納付義務金額）の更新
    '// 処理概要 :
    '// パラメタ : gikbn1 - O
    '// 戻り値  : なし
    '// 備考   :
    '//
    '//
    '//======================================================================
    Public Function J0801F更1(ByVal gikbn1 As Int32) As Boolean
        Dim dr1 As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim SQL1 As String = "select "
        SQL1 &= " tb1.PKSEQ as tb1_PKSEQ"
        SQL1 &= ",tb1.NENDO as tb1_NENDO"
        SQL1 &= ",tb1.TUKI as tb1_TUKI"
        SQL1 &= ",tb1.TCD as tb1_TCD"
        SQL1 &= ",tb1.HCD as tb1_HCD"
        SQL1 &= ",tb1.DIV as tb1_DIV"
        SQL1 &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQL1 &= ",tb1.J0001 as tb1_J0001"
        SQL1 &= ",tb1.J0002 as tb1_J0002"
        SQL1 &= ",tb1.J0003 as tb1_J0003"
        SQL1 &= ",tb1.J0004 as tb1_J0004"
        SQL1 &= ",tb1.J0010 as tb1_J0010"
        SQL1 &= ",tb1.J0011 as tb1_J0011"
        SQL1 &= ",tb1.J0012 as tb1_J0012"
        SQL1 &= ",tb1.J0013 as tb1_J0013"
        SQL1 &= ",tb1.J0014 as tb1_J0014"
        SQL1 &= ",tb1.J0015 as tb1_J0015"
        SQL1 &= ",tb1.J0016 as tb1_J0016"
        SQL1 &= ",tb1.J0017 as tb1_J0017"
        SQL1 &= ",tb1.J0018 as tb1_J0018"
        SQL1 &= ",tb1.J0019 as tb1_J0019"
        SQL1 &= ",tb1.入力フラグ as tb1_入力フラグ"
        SQL1 &= " from JISY09F11 as tb1"
        ' When gikbn1 = 0, only the current insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. When gikbn1 = 1,
        ' every insurer whose 保険者マスタ SEL is 1 is selected. Any other gikbn1 matches no rows. Both
        ' branches are limited to HCD 300–887.
        SQL1 &= "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" & "  and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  " _
          & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( " _
                & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)" _
          & "  = 1  and   " & gikbn1.ToString() & "= 1))" _
          & "  and  tb1.HCD between 300 and 887 "
        Try
            Dim SQL2 As String
            dr1 = db.ExecuteSql2(SQL1)

            If dr1.HasRows() Then
                Do Until Not dr1.Read
                    ' An empty J0001 from JISY08F121 forces flg to 0, so the amounts are
                    ' recomputed. Otherwise the row's own 入力フラグ decides this.
                    Dim strNENDO As String = Refer("JISY08F121", "J0001", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD") & " And " & "DIV" & " = " & dr1("tb1_DIV"), "")
                    Dim flg As Decimal
                    If strNENDO = "" Then
                        flg = 0
                    Else
                        flg = dr1("tb1_入力フラグ")
                    End If
                    Dim p年度 As Date = dr1("tb1_NENDO")
                    Dim j0011 As Decimal = dr1("tb1_J0011")
                    Dim j0012 As Decimal = dr1("tb1_J0012")
                    Dim j0014 As Decimal = dr1("tb1_J0014")
                    Dim j0015 As Decimal = dr1("tb1_J0015")
                    Dim j0016 As Decimal = dr1("tb1_J0016")
                    ' The year's base rate for 区分コード 13 is kept to 8 places.
                    Dim 基礎率 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & p年度 & "' And 区分コード = 13", ""), 8, 0)
                    Dim j0017 As Decimal = cm.Round(Refer2("JISY08F121", "J0017", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD") & " And " & "DIV" & " = " & dr1("tb1_DIV"), ""), 4, 0)
                    ' Example: with J0011 = 1000, J0014 = 200 and J0017 = 0.5, J0018 becomes 800 ×
                    ' 0.5 = 400.
                    Dim j0018 As Decimal = If(flg = 0, cm.Round((j0011 - j0014) * j0017, 0, 1), dr1("tb1_J0018"))
                    ' For J0018 = 400, this is 280 plus J0018 times the base rate, with each part
                    ' rounded to whole units.
                    Dim tmp1 As Decimal = If(flg = 0, cm.Round(j0018 * 7 / 10, 0, 1) + cm.Round(j0018 * 基礎率, 0, 1), dr1("tb1_J0019"))
                    ' A zero J0011 − J0014 yields 0 instead of dividing by zero. Example: a
                    ' difference of 800 with J0016 = 40 gives (560 + 40) / 800 = 0.75, and 0.75 ×
                    ' 400 = 300.
                    Dim tmp2 As Decimal = If(flg = 0, If((j0011 - j0014) = 0, 0, cm.Round(cm.Round((cm.Round((j0011 - j0014) * 7 / 10, 0, 1) + j0016) / (j0011 - j0014), 8, 0) * j0018, 0, 1)), dr1("tb1_J0019"))
                    ' When flg is nonzero, all three candidates fall back to the stored J0019, so
                    ' the DIV choice below has no effect.
                    Dim tmp3 As Decimal = If(flg = 0, cm.Round(j0012 * j0017, 0, 1), dr1("tb1_J0019"))
                    ' DIV is compared with the strings "01"–"15" and "16"–"30". Any DIV outside
                    ' those ranges uses the J0012-based amount.
                    Dim j0019 As Decimal = If(dr1("tb1_DIV") >= "01" And dr1("tb1_DIV") <= "15", tmp1, If(dr1("tb1_DIV") >= "16" And dr1("tb1_DIV") <= "30", tmp2, tmp3))
                    SQL2 = "UPDATE JISY09F11 SET "
                    ' Text copied from JISY08F121 has its single quotes doubled so it stays a
                    ' valid SQL literal.
                    SQL2 &= " J0001 =  " & "'" & Replace(strNENDO, "'", "''") & "'"
                    SQL2 &= ",J0002 =  " & "'" & Replace(Refer("JISY08F121", "J0002", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD") & " And " & "DIV" & " = " & dr1("tb1_DIV"), ""), "'", "''") & "'"
                    SQL2 &= ",J0003 =  " & "'" & Replace(Refer("JISY08F121", "J0003", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD") & " And " & "DIV" & " = " & dr1("tb1_DIV"), ""), "'", "''") & "'"
                    SQL2 &= ",J0004 =  " & "'" & Replace(Refer("JISY08F121", "J0004", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD") & " And " & "DIV" & " = " & dr1("tb1_DIV"), ""), "'", "''") & "'"
                    SQL2 &= ",J0010 =  " & "'" & Replace(Refer("JISY08F121", "J0010", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD") & " And " & "DIV" & " = " & dr1("tb1_DIV"), ""), "'", "''") & "'"
                    ' The arithmetic binds tighter than &, so the difference is computed before
                    ' concatenation. For example, 1000 − 100 − 200 − 50 = 650.
                    SQL2 &= ",J0013 =  " & j0011 - j0012 - j0014 - j0015
                    SQL2 &= ",J0017 =  " & j0017
                    SQL2 &= ",J0018 =  " & j0018
                    SQL2 &= ",J0019 =  " & j0019
                    SQL2 &= ",入力フラグ =  " & flg
                    SQL2 += " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"
                    ' Each update runs while the reader is still open on the same table.
                    db.ExecuteSql(SQL2)
                Loop
            End If
            ' True is returned only after every selected row has been updated.
            ret = True
            Return ret
        Catch ex As Exception
            ' The method name is prefixed to the message so callers can tell which update failed.
            Throw New Exception("J0801F更1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try

        Return ret

    End Function

End Class
