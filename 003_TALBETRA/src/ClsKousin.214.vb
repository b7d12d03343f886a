' Recalculates the settlement columns of each JISY08KF721 row for the current year, prefecture and
' given KBN, then writes them back one row at a time. Rows cover either the single insurer in
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (gikbn1 = 0) or every insurer with SEL = 1 in 保険者マスタ (gikbn1 = 1), limited to HCD
' 300 to 887. Each row's rate and text columns come from the JISY08F221 row with the same NENDO,
' TCD, HCD and DIV, and the 率 for 区分コード 13 comes from 基礎率. Updates run through db.ExecuteSql while
' the reader from db.ExecuteSql2 is still open.
Option Explicit On 

Partial Public Class ClsKousin

    ''' <summary>
    ''' J070211F更1 J070211F更1
    ''' </summary>
    ''' <returns>bool</returns>
    Function J070211F更1(ByVal gikbn1 As Integer, ByVal g区分 As String) As Boolean
        ' Disposed in Finally, so the reader is closed whether the loop ends normally or throws.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Set True only after every selected row has been updated; failures are rethrown, so no
        ' error path returns False.
        Dim ret As Boolean = False
        Dim sSql As String 
        Dim sSql1 As String 
        Dim g年度 As Date
        Dim Ｊ0011 As Decimal
        Dim Ｊ0012 As Decimal
        Dim Ｊ0014 As Decimal
        Dim Ｊ0015 As Decimal
        Dim Ｊ0016 As Decimal
        Dim Ｊ0017 As Decimal
        Dim Ｊ0018 As Decimal
        Dim Ｊ0019 As Decimal
        Dim 精算額 As Decimal
        Dim 基礎率 As Decimal
        Dim 一号精算額 As Decimal

        sSql = "select "
        sSql &= " tb1.PKSEQ as tb1_PKSEQ"
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ",tb1.TUKI as tb1_TUKI"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.DIV as tb1_DIV"
        sSql &= ",tb1.KBN as tb1_KBN"
        sSql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sSql &= ",tb1.J0001 as tb1_J0001"
        sSql &= ",tb1.J0002 as tb1_J0002"
        sSql &= ",tb1.J0003 as tb1_J0003"
        sSql &= ",tb1.J0004 as tb1_J0004"
        sSql &= ",tb1.J0010 as tb1_J0010"
        sSql &= ",tb1.J0011 as tb1_J0011"
        sSql &= ",tb1.J0012 as tb1_J0012"
        sSql &= ",tb1.J0013 as tb1_J0013"
        sSql &= ",tb1.J0014 as tb1_J0014"
        sSql &= ",tb1.J0015 as tb1_J0015"
        sSql &= ",tb1.J0016 as tb1_J0016"
        sSql &= ",tb1.J0017 as tb1_J0017"
        sSql &= ",tb1.J0018 as tb1_J0018"
        sSql &= ",tb1.J0019 as tb1_J0019"
        sSql &= " from JISY08KF721 as tb1"

        sSql &= "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' "
        sSql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is compared inside the SQL: "0 = 0" enables the single-HCD branch and "1 = 1"
        ' enables the SEL branch, so any other value matches no rows.
        sSql &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        sSql &= " and   " & gikbn1.ToString & " = 0)"
        sSql &= " or ( "
        sSql &= "(select SEL from 保険者マスタ where "
        sSql &= " TCD = tb1.TCD "
        sSql &= " and  HCD = tb1.HCD) "
        sSql &= " = 1 "
        sSql &= " and   " & gikbn1.ToString & "= 1))"
        sSql &= "  and  tb1.HCD between 300 and 887 "
        ' Quotes in g区分 are doubled so the value stays one SQL string literal.
        sSql &= " and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        Try

            'データリーダーオープン
            dr = db.ExecuteSql2(sSql)

            With dr
                If .HasRows Then
                    Do Until dr.Read = False
                        ' Worked example: J0011 = 1000, J0014 = 200, J0016 = 160 and J0017 = 0.5
                        ' give J0018 = 800 × 0.5 = 400. 精算額 is (800 × 8/10 + 160) / 800 = 1, times
                        ' 400, giving 400. With 基礎率 0.25, 一号精算額 = 320 + 100 = 420. When J0011
                        ' equals J0014, 精算額 is 0, which avoids the division by zero.
                        g年度 = dr("tb1_NENDO")
                        'Ｊ0011  Ｃ 
                        Ｊ0011 = dr("tb1_J0011")
                        'Ｊ0012  Ｄ 
                        Ｊ0012 = dr("tb1_J0012")
                        'Ｊ0014  Ｆ　下限額の計算	0 	 	数値項目 	下限額（円単位）
                        Ｊ0014 = dr("tb1_J0014")
                        'Ｊ0015  Ｇ　下限限度超過額の計算	0 	 	数値項目 	下限限度額超過額（円単位）
                        Ｊ0015 = dr("tb1_J0015")
                        'Ｊ0016  Ｊ　保険者のみの精算額	0 	 	数値項目 	保険者の負担分（円単位）
                        Ｊ0016 = dr("tb1_J0016")
                        '２号通常額

                        'Ｊ0017  Ａ　保険者の精算率	0 	 	数値項目 	
                        sSql1 = "NENDO = '" & dr("tb1_NENDO") & "'"
                        ' This NENDO/TCD/HCD/DIV key is reused for J0017 and for the J0001–J0004
                        ' and J0010 lookups below, so all of them come from the same JISY08F221
                        ' row.
                        sSql1 &= " And " & "TCD" & " = " & dr("tb1_TCD")
                        sSql1 &= " And " & "HCD" & " = " & dr("tb1_HCD")
                        sSql1 &= " And " & "DIV" & " = " & dr("tb1_DIV")
                        Ｊ0017 = cm.Round(Refer2("JISY08F221", "J0017", sSql1, ""), 4, 0)

                        'Ｊ0018  Ｂ　精算額	0 	 	数値項目 	
                        Ｊ0018 = cm.Round((Ｊ0011 - Ｊ0014) * Ｊ0017, 0, 1)

                        精算額 = If(Ｊ0011 - Ｊ0014 = 0, 0, cm.Round(cm.Round((cm.Round((Ｊ0011 - Ｊ0014) * 8 / 10, 0, 1) + Ｊ0016) / (Ｊ0011 - Ｊ0014), 8, 0) * Ｊ0018, 0, 1))
                        'Ｊ0019  Ｅ　下限度額超過判定	0 	 	数値項目 	
                        Ｊ0019 = cm.Round((Ｊ0012 * Ｊ0017), 0, 1)

                        基礎率 = cm.Round(Refer2("基礎率", "率", "年度 = '" & g年度 & "' And 区分コード = 13", ""), 8, 0)
                        '１号精算額
                        一号精算額 = cm.Round(Ｊ0018 * 8 / 10, 0, 1) + cm.Round(Ｊ0018 * 基礎率, 0, 1)
                        Ｊ0019 = If(dr("tb1_DIV") >= "01" And dr("tb1_DIV") <= "15", 一号精算額, If(dr("tb1_DIV") >= "16" And dr("tb1_DIV") <= "30", 精算額, Ｊ0019))

                        ' J0019 depends on DIV, compared as strings: "01"–"15" takes 一号精算額,
                        ' "16"–"30" takes 精算額, and any other DIV keeps round(J0012 × J0017). J0013
                        ' is J0011 − J0012 − J0014 − J0015, for example 1000 − 100 − 200 − 50 =
                        ' 650.
                        sSql = "UPDATE JISY08KF721 SET "
                        '３内容出力２号通常額
                        sSql &= " J0001 =  '" & Refer("JISY08F221", "J0001", sSql1, "").Replace("'", "''") & "'"
                        '４内容出力１号特例額
                        sSql &= ",J0002 =  '" & Refer("JISY08F221", "J0002", sSql1, "").Replace("'", "''") & "'"
                        '５内容出力２号審査減額
                        sSql &= ",J0003 =  '" & Refer("JISY08F221", "J0003", sSql1, "").Replace("'", "''") & "'"
                        '６内容出力２号財政安定化拠出金
                        sSql &= ",J0004 =  '" & Refer("JISY08F221", "J0004", sSql1, "").Replace("'", "''") & "'"
                        '２号通常額A
                        sSql &= ",J0010 =  '" & Refer("JISY08F221", "J0010", sSql1, "").Replace("'", "''") & "'"
                        '２号通常額D
                        sSql &= ",J0013 =  " & (Ｊ0011 - Ｊ0012 - Ｊ0014 - Ｊ0015)
                        'Ｊ0017  Ａ　保険者の精算率	0 	 	数値項目 	
                        sSql &= ",J0017 =  " & Ｊ0017
                        'Ｊ0018  Ｂ　精算額	0 	 	数値項目 	
                        sSql &= ",J0018 =  " & Ｊ0018
                        'Ｊ0019  Ｅ　下限度額超過判定	0 	 	数値項目 	
                        sSql &= ",J0019 =  " & Ｊ0019

                        ' The UPDATE targets the row just read through its PKSEQ, so each pass
                        ' changes exactly that one row.
                        sSql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                        'データのUpdate
                        db.ExecuteSql(sSql)
                    Loop
                End If
            End With
            ret = True
        Catch ex As Exception
            ' Adds the function name and g区分 to the message and keeps the original exception as
            ' the inner exception.
            Throw New Exception("J070211F更1(" & g区分 & ") " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return ret
    End Function

End Class
