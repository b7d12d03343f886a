' Recomputes and rewrites rows of JISY09F21A for the year in gﾈﾝﾄﾞ and the prefecture in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One query picks the rows. For each row, values are looked up in JISY08F21C
' (matched on NENDO, TCD, HCD and DIV) and in 基礎率, derived amounts are computed, and one UPDATE
' keyed on PKSEQ writes them back. The reader stays open while those updates run through
' db.ExecuteSql. Any failure is rethrown with the method name prefixed.
Imports System.Data.Odbc

Imports Microsoft.VisualBasic.FileIO
Imports System.Math

Partial Public Class ClsKousin
    '変数宣言（パブリック）
    '作業領域

    ''' <summary>保険機関別データ更新</summary>
    Function J08022F更1(ByVal gikbn1%) As Boolean


        Dim dr As OdbcDataReader = Nothing
        Dim w_Flg As Boolean = False
        Dim SqlCmd As String
        SqlCmd = "select "
        SqlCmd += " tb1.PKSEQ as tb1_PKSEQ"
        SqlCmd += ",tb1.NENDO as tb1_NENDO"
        SqlCmd += ",tb1.TUKI as tb1_TUKI"
        SqlCmd += ",tb1.TCD as tb1_TCD"
        SqlCmd += ",tb1.HCD as tb1_HCD"
        SqlCmd += ",tb1.DIV as tb1_DIV"
        SqlCmd += ",tb1.CHKKEY as tb1_CHKKEY"

        SqlCmd += ",tb1.J0001 as tb1_J0001"
        SqlCmd += ",tb1.J0002 as tb1_J0002"
        SqlCmd += ",tb1.J0003 as tb1_J0003"
        SqlCmd += ",tb1.J0004 as tb1_J0004"
        SqlCmd += ",tb1.J0010 as tb1_J0010"
        SqlCmd += ",tb1.J0011 as tb1_J0011"
        SqlCmd += ",tb1.J0012 as tb1_J0012"
        SqlCmd += ",tb1.J0013 as tb1_J0013"
        SqlCmd += ",tb1.J0014 as tb1_J0014"
        SqlCmd += ",tb1.J0015 as tb1_J0015"
        SqlCmd += ",tb1.J0016 as tb1_J0016"
        SqlCmd += ",tb1.J0017 as tb1_J0017"
        SqlCmd += ",tb1.J0018 as tb1_J0018"
        SqlCmd += ",tb1.J0019 as tb1_J0019"
        SqlCmd += " from JISY09F21A as tb1"


        ' When gikbn1 is 0, only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. When it is 1, every HCD whose
        ' 保険者マスタ row has SEL = 1 is taken. Any other value matches nothing. In every case HCD must
        ' also lie between 300 and 887.
        SqlCmd = SqlCmd & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
        "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or" & _
        " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & _
        "  and  tb1.HCD between 300 and 887 "

        Try
            dr = db.ExecuteSql2(SqlCmd)

            If dr.HasRows = True Then
                Do While dr.Read() = True

                    Dim w_年度 As Date = dr!tb1_NENDO

                    Dim 事業調整率 As Decimal = dr!tb1_J0011
                    Dim 外来年間調剤 As Decimal = dr!tb1_J0012
                    Dim 不就学 As Decimal = dr!tb1_J0014
                    Dim 事業調整 As Decimal = dr!tb1_J0015
                    Dim 外来 As Decimal = dr!tb1_J0016
                    ' The ratio comes from J0017 of the matching JISY08F21C row. It is read before
                    ' the loop body needs it, because w_J0018 and w_J0020 both scale by it.
                    Dim 会計年度任用職員比率 As Decimal = cm.Round(Refer2("JISY08F21C", "J0017", "NENDO = '" & dr!tb1_NENDO & "'" & " And " & "TCD" & " = " & dr!tb1_TCD & " And " & "HCD" & " = " & dr!tb1_HCD & " And " & "DIV" & " = " & dr!tb1_DIV, ""), 4, 0)

                    ' The base for the later steps is 事業調整率 minus 不就学, scaled by the ratio.
                    Dim w_J0018 As Decimal = cm.Round((事業調整率 - 不就学) * 会計年度任用職員比率, 0, 1)
                    ' A zero base yields 0 and avoids division by zero. Otherwise, with a base of
                    ' 1000, 外来 of 50 and w_J0018 of 500: (900 + 50) / 1000 = 0.95, and 0.95 × 500
                    ' = 475.
                    Dim w_J0019 As Decimal = If(事業調整率 - 不就学 = 0, 0, cm.Round(cm.Round((cm.Round((事業調整率 - 不就学) * 9 / 10, 0, 1) + 外来) / (事業調整率 - 不就学), 8, 0) * w_J0018, 0, 1))
                    Dim w_J0020 As Decimal = cm.Round(外来年間調剤 * 会計年度任用職員比率, 0, 1)
                    ' The rate comes from the 基礎率 row for this record's year with 区分コード 13.
                    Dim r1 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & w_年度 & "' And 区分コード = 13", ""), 8, 0)
                    ' Nine tenths of w_J0018 and w_J0018 × r1 are rounded separately before they
                    ' are added.
                    Dim w_Math As Decimal = cm.Round(w_J0018 * 9 / 10, 0, 1) + cm.Round(w_J0018 * r1, 0, 1)

                    ' DIV is compared against two-digit text codes. 01–09 takes w_Math, 10–18
                    ' takes w_J0019, and anything else takes w_J0020.
                    Dim w_J0021 As Decimal = If(dr!tb1_DIV >= "01" And dr!tb1_DIV <= "09", w_Math,
                               If(dr!tb1_DIV >= "10" And dr!tb1_DIV <= "18", w_J0019, w_J0020))

                    SqlCmd = "UPDATE JISY09F21A SET "

                    ' J0001–J0004 and J0010 are copied from JISY08F21C. Single quotes are doubled
                    ' so each value stays inside its SQL literal.
                    SqlCmd = SqlCmd & " J0001 =  '" & Replace(Refer("JISY08F21C", "J0001", "NENDO = '" & dr!tb1_NENDO & "'" & " And " & "TCD" & " = " & dr!tb1_TCD & " And " & "HCD" & " = " & dr!tb1_HCD & " And " & "DIV" & " = " & dr!tb1_DIV, ""), "'", "''") & "'"
                    SqlCmd = SqlCmd & ",J0002 =  '" & Replace(Refer("JISY08F21C", "J0002", "NENDO = '" & dr!tb1_NENDO & "'" & " And " & "TCD" & " = " & dr!tb1_TCD & " And " & "HCD" & " = " & dr!tb1_HCD & " And " & "DIV" & " = " & dr!tb1_DIV, ""), "'", "''") & "'"
                    SqlCmd = SqlCmd & ",J0003 =  '" & Replace(Refer("JISY08F21C", "J0003", "NENDO = '" & dr!tb1_NENDO & "'" & " And " & "TCD" & " = " & dr!tb1_TCD & " And " & "HCD" & " = " & dr!tb1_HCD & " And " & "DIV" & " = " & dr!tb1_DIV, ""), "'", "''") & "'"
                    SqlCmd = SqlCmd & ",J0004 =  '" & Replace(Refer("JISY08F21C", "J0004", "NENDO = '" & dr!tb1_NENDO & "'" & " And " & "TCD" & " = " & dr!tb1_TCD & " And " & "HCD" & " = " & dr!tb1_HCD & " And " & "DIV" & " = " & dr!tb1_DIV, ""), "'", "''") & "'"

                    SqlCmd = SqlCmd & ",J0010 =  '" & Replace(Refer("JISY08F21C", "J0010", "NENDO = '" & dr!tb1_NENDO & "'" & " And " & "TCD" & " = " & dr!tb1_TCD & " And " & "HCD" & " = " & dr!tb1_HCD & " And " & "DIV" & " = " & dr!tb1_DIV, ""), "'", "''") & "'"

                    SqlCmd = SqlCmd & ",J0013 =  " & 事業調整率 - 外来年間調剤 - 不就学 - 事業調整
                    SqlCmd = SqlCmd & ",J0017 =  " & 会計年度任用職員比率
                    SqlCmd = SqlCmd & ",J0018 =  " & w_J0018
                    ' J0019 receives the DIV-dependent w_J0021, not w_J0019 itself.
                    SqlCmd = SqlCmd & ",J0019 =  " & w_J0021
                    SqlCmd += " where PKSEQ = " & dr!tb1_PKSEQ & ";"
                    db.ExecuteSql(SqlCmd)


                Loop

            End If
            ' The flag is set only after every selected row is updated, so zero matching rows
            ' still returns True.
            w_Flg = True
        Catch ex As Exception
            Throw New Exception("J08022F更1" & " " & ex.Message, ex)
        Finally

            ' The reader is disposed whether the loop finished or threw.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        Return w_Flg
    End Function

End Class
