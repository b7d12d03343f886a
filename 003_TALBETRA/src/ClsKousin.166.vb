' Recalculates the derived columns of JISY08F21D rows for the year, TCD and HCD held in gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so those must be set before the call. The single function reads
' the matching rows through an ODBC reader. For each row it resolves a business code from
' JISY08F221, fetches rates from 基礎率 and 附表事業名, and writes one UPDATE keyed by PKSEQ while the
' reader stays open.
Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region "重要事項"
    ''' <summary>
    ''' Returns True after the loop, even when no row matches; any failure is rethrown with the
    ''' function name prefixed, so a caller never sees False.
    ''' </summary>
    Public Function J07023F更1(gikbn1 As Integer) As Boolean 'JISY08F21Dを更新する。 Update
        Dim dbReader As OdbcDataReader = Nothing
        J07023F更1 = False
        Dim strSQL As String = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0010 as tb1_J0010"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"

        strSQL += " from JISY08F21D as tb1"


        ' gikbn1 is pasted in as a literal, so "0 = 0" or "1 = 1" switches branches: 0 takes only
        ' the configured HCD, 1 takes every HCD whose 保険者マスタ SEL is 1, and any other value matches
        ' nothing; HCD is further limited to 1–299.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  " & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  " _
                & "(" & "(" & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and " & "  " & gikbn1.ToString & " = 0" & ") or " _
                & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString & "= 1" & ")" & ")" _
                & "  and  tb1.HCD between 001 and 299 "

        Try
            Dim strUpdSQL As String

            dbReader = db.ExecuteSql2(strSQL)
            If dbReader.HasRows Then
                Do While dbReader.Read()
                    Dim dateNendo As DateTime = dbReader("tb1_NENDO")
                    Dim divTemp As Decimal = dbReader("tb1_DIV")
                    ' DIV is mapped onto the JISY08F221 DIV in blocks of nine: 1–9 unchanged,
                    ' 10–18 plus 6, 19–27 plus 12, 28–36 plus 18, so DIV 12 looks up 18; any DIV
                    ' outside 1–36 gives an empty code.
                    Dim fuhyo事業名CD13 As String = If(divTemp >= 1 And divTemp <= 9, Refer("JISY08F221", "J0001", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & divTemp, ""), _
                                          If(divTemp >= 10 And divTemp <= 18, Refer("JISY08F221", "J0001", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & (divTemp + 6), ""), _
                                          If(divTemp >= 19 And divTemp <= 27, Refer("JISY08F221", "J0001", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & (divTemp + 12), ""), _
                                          If(divTemp >= 28 And divTemp <= 36, Refer("JISY08F221", "J0001", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & (divTemp + 18), ""), ""))))


                    Dim dec項目別集計額7 As Decimal = dbReader("tb1_J0011") '項目別集計額
                    Dim dec資産 As Decimal = dbReader("tb1_J0012")
                    Dim dec控除額3 As Decimal = dbReader("tb1_J0014")
                    Dim dec割増3 As Decimal = dbReader("tb1_J0015")
                    Dim dec割増4 As Decimal = dbReader("tb1_J0016")
                    Dim decTemp10 As Decimal = Refer2("基礎率", "率", "年度 = '" & dateNendo & "' And 区分コード = 09", "")
                    Dim decTemp4 As Decimal = Refer2("附表事業名", "調整率", "NENDO = '" & dateNendo & "' And 区分 = 2 And CD = '" & fuhyo事業名CD13.Replace("'", "''") & "'", "") '調整率
                    ' Formatting with no decimals and parsing back with CDec keeps the
                    ' whole-number rounded result, e.g. J0011 1000, J0014 200 and rate 1.5 give
                    ' 1200.
                    Dim decTemp8 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round((dec項目別集計額7 - dec控除額3) * decTemp4, 0, 1)))
                    Dim decHBTemp1 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(decTemp8 * 8 / 10, 0, 1)))
                    ' With decTemp8 1200, decHBTemp1 is 960, and a 基礎率 rate of 0.1 would add 120,
                    ' making 1080.
                    Dim decHBTemp2 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(decTemp8 * decTemp10, 0, 1)))

                    Dim dateHBTemp3 As Decimal = decHBTemp1 + decHBTemp2
                    Dim decTemp9 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round((dec項目別集計額7 - dec控除額3) * 8 / 10, 0, 1) + dec割増4))
                    ' A zero base (J0011 equal to J0014) forces the rate to 0 instead of dividing
                    ' by zero; otherwise it keeps 8 decimals, e.g. (640 + 40) / 800 = 0.85.
                    Dim dec割増率 As Decimal = CDec(If(dec項目別集計額7 - dec控除額3 = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(decTemp9 / (dec項目別集計額7 - dec控除額3), 8, 0)))) '割増率
                    Dim decTemp11 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(dec割増率 * decTemp8, 0, 1)))
                    Dim decHBTemp4 As Decimal = CDec(String.Format("{0:###,###,###,##0}", cm.Round(dec資産 * decTemp4, 0, 1)))
                    ' J0019 takes the base-plus-rate total for DIV 1–9, the premium-rate amount
                    ' for 10–18, and the adjusted J0012 amount for every other DIV.
                    Dim chk As Decimal = If(dbReader("tb1_DIV") >= 1 And dbReader("tb1_DIV") <= 9, dateHBTemp3, If(dbReader("tb1_DIV") >= 10 And dbReader("tb1_DIV") <= 18, decTemp11, decHBTemp4))

                    strUpdSQL = "UPDATE JISY08F21D SET "
                    strUpdSQL += " J0001 =  " & "'" & fuhyo事業名CD13.Replace("'", "''") & "'"

                    ' An empty code blanks J0002–J0004; otherwise the first six characters are
                    ' split into pairs, e.g. "123456" gives "12", "34", "56".
                    If fuhyo事業名CD13 = "" Then
                        strUpdSQL += ",J0002 =  " & "''"
                        strUpdSQL += ",J0003 =  " & "''"
                        strUpdSQL += ",J0004 =  " & "''"
                    Else
                        strUpdSQL += ",J0002 =  " & "'" & fuhyo事業名CD13.Substring(0, 2).Replace("'", "''") & "'"
                        strUpdSQL += ",J0003 =  " & "'" & fuhyo事業名CD13.Substring(2, 2).Replace("'", "''") & "'"
                        strUpdSQL += ",J0004 =  " & "'" & fuhyo事業名CD13.Substring(4, 2).Replace("'", "''") & "'"
                    End If

                    strUpdSQL += ",J0010 =  " & "'" & Refer("附表事業名", "中名称", "NENDO = '" & dateNendo & "' And 区分 = 2 And CD = '" & fuhyo事業名CD13.Replace("'", "''") & "'", "").Replace("'", "''") & "'"
                    ' J0013 is the remainder of J0011 after subtracting J0012, J0014 and J0015.
                    strUpdSQL += ",J0013 =  " & (dec項目別集計額7 - dec資産 - dec控除額3 - dec割増3)
                    strUpdSQL += ",J0017 =  " & decTemp4
                    strUpdSQL += ",J0018 =  " & decTemp8
                    strUpdSQL += ",J0019 =  " & chk
                    strUpdSQL += " where PKSEQ = " & dbReader("tb1_PKSEQ") & ";"
                    ' Each row is updated by itself while the loop continues reading, so one
                    ' failing UPDATE stops the loop and leaves earlier rows already changed.
                    db.ExecuteSql(strUpdSQL)
                Loop
            End If
            J07023F更1 = True
        Catch ex As Exception
            Throw New Exception("J07023F更1 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw.
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

    End Function
#End Region '重要事項
End Class
