' Recalculates and rewrites the rows of JISY09F31 for the year in gﾈﾝﾄﾞ and the TCD in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J08031F更1 reads each matching row and finds the JISY08F31 row with the same
' NENDO, TCD, HCD and DIV. From that row it copies the text columns J0001 to J0004 and J0010, and
' it derives J0013, J0017, J0018 and J0019 from the row's own amounts. The J0019 written depends
' on DIV: "01" to "09" takes J0019_3, "10" to "18" takes the ratio formula J0019, and any other
' DIV takes J0019_2. Each row is updated by its PKSEQ as soon as it is read.
Partial Public Class ClsKousin

    Function J08031F更1(gikbn1 As Integer) As Boolean
        Dim tb1_rd As Odbc.OdbcDataReader = Nothing
        Dim bl_RET As Boolean = False

        Dim SQL As String = "select "
        SQL += " tb1.PKSEQ as tb1_PKSEQ"
        SQL += ",tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TUKI as tb1_TUKI"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.DIV as tb1_DIV"
        SQL += ",tb1.CHKKEY as tb1_CHKKEY"
        SQL += ",tb1.J0001 as tb1_J0001"
        SQL += ",tb1.J0002 as tb1_J0002"
        SQL += ",tb1.J0003 as tb1_J0003"
        SQL += ",tb1.J0004 as tb1_J0004"
        SQL += ",tb1.J0010 as tb1_J0010"
        SQL += ",tb1.J0011 as tb1_J0011"
        SQL += ",tb1.J0012 as tb1_J0012"
        SQL += ",tb1.J0013 as tb1_J0013"
        SQL += ",tb1.J0014 as tb1_J0014"
        SQL += ",tb1.J0015 as tb1_J0015"
        SQL += ",tb1.J0016 as tb1_J0016"
        SQL += ",tb1.J0017 as tb1_J0017"
        SQL += ",tb1.J0018 as tb1_J0018"
        SQL += ",tb1.J0019 as tb1_J0019"


        SQL += " from JISY09F31 as tb1"


        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        SQL += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is written into the SQL as a literal, so with 0 only rows whose HCD equals
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match, and with 1 only rows whose 保険者マスタ entry has SEL = 1; any other value
        ' matches no row.
        SQL += "  and   " & gikbn1.ToString & " = 0"
        SQL += ") or ( "
        SQL += "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)" & "  = 1 "
        SQL += " and   " & gikbn1.ToString & "= 1" & "))"
        ' Whichever branch is taken, HCD must also lie between 300 and 887 inclusive.
        SQL += "  and  tb1.HCD between 300 and 887 "
        Try
            tb1_rd = db.ExecuteSql2(SQL)
            ' With no matching rows nothing is updated, and the function still returns True.
            If tb1_rd.HasRows Then

                Do Until tb1_rd.Read = False

                    'レコード変数----------------------------------------
                    Dim tb1_NENDO As Date = tb1_rd("tb1_NENDO")

                    ' A NULL in any of these columns makes the conversion throw, which ends the
                    ' whole run through the Catch below.
                    Dim tb1_J0011 As Decimal = tb1_rd("tb1_J0011")
                    Dim tb1_J0012 As Decimal = tb1_rd("tb1_J0012")
                    Dim tb1_J0014 As Decimal = tb1_rd("tb1_J0014")
                    Dim tb1_J0015 As Decimal = tb1_rd("tb1_J0015")
                    Dim tb1_J0016 As Decimal = tb1_rd("tb1_J0016")
                    'J0017--------------------------------------------------------
                    Dim tb1_J0017 = cm.Round(Refer2("JISY08F31", "J0017", "NENDO = '" & tb1_rd("tb1_NENDO") & "'" _
                                           & " And " & "TCD" & " = " & tb1_rd("tb1_TCD") & " And " & "HCD" & " = " & tb1_rd("tb1_HCD") & " And " & "DIV" & " = " & tb1_rd("tb1_DIV"), "") _
                                           , 4, 0)
                    'J0018--------------------------------------------------------
                    Dim tb1_J0018 = cm.Round(((tb1_J0011 - tb1_J0014) * tb1_J0017), 0, 1)
                    'J0019
                    Dim tb1_J0019 As Decimal = If((tb1_J0011 - tb1_J0014) = 0,
                                                        0,
                             cm.Round((cm.Round((((cm.Round(((tb1_J0011 - tb1_J0014) * 7) / 10, 0, 1)) + tb1_J0016) / (tb1_J0011 - tb1_J0014)), 8, 0) * tb1_J0018), 0, 1))

                    ' J0019_2 is J0012 times the looked-up J0017. The J0019 formula above returns
                    ' 0 when J0011 − J0014 is zero; otherwise, with J0011 1000, J0014 200, J0016
                    ' 40 and J0018 400, it gives (560 + 40) / 800 = 0.75, times 400 = 300.
                    Dim tb1_J0019_2 As Decimal = cm.Round(tb1_J0012 * tb1_J0017, 0, 1)
                    'J0019_3--------------------------------------------------------
                    Dim tb1_基礎率 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & tb1_NENDO & "' And 区分コード = 13", ""), 8, 0)
                    ' Adds 70 percent of J0018 to J0018 times the year's 基礎率 rate for 区分コード 13,
                    ' rounding each part separately; with J0018 400 and a rate of 0.1 this gives
                    ' 280 + 40 = 320.
                    Dim tb1_J0019_3 As Decimal = cm.Round((tb1_J0018 * 7) / 10, 0, 1) + cm.Round(tb1_J0018 * tb1_基礎率, 0, 1)
                    'J0019_4--------------------------------------------------------
                    Dim tb1_J0019_4 = If(tb1_rd("tb1_DIV") >= "01" And tb1_rd("tb1_DIV") <= "09",
                                         tb1_J0019_3, If(tb1_rd("tb1_DIV") >= "10" And tb1_rd("tb1_DIV") <= "18", tb1_J0019, tb1_J0019_2))

#Region "UPDTE"
                    'ＳＱＬ作成＆ＵＰＤＴＥ実行
                    SQL = "UPDATE JISY09F31 SET "

                    ' The copied text has its apostrophes doubled so it stays inside the quoted
                    ' SQL literal, and the "" & prefix turns a Nothing result into an empty
                    ' string.
                    SQL += " J0001 =  '" & ("" & Refer("JISY08F31", "J0001", "NENDO = '" & tb1_rd("tb1_NENDO") & "'" _
                                           & " And " & "TCD" & " = " & tb1_rd("tb1_TCD") & " And " & "HCD" & " = " & tb1_rd("tb1_HCD") & " And " & "DIV" & " = " & tb1_rd("tb1_DIV"), "")).Replace("'", "''") & "'"
                    SQL += ",J0002 =  '" & ("" & Refer("JISY08F31", "J0002", "NENDO = '" & tb1_rd("tb1_NENDO") & "'" _
                                           & " And " & "TCD" & " = " & tb1_rd("tb1_TCD") & " And " & "HCD" & " = " & tb1_rd("tb1_HCD") & " And " & "DIV" & " = " & tb1_rd("tb1_DIV"), "")).Replace("'", "''") & "'"

                    SQL += ",J0003 =  '" & ("" & Refer("JISY08F31", "J0003", "NENDO = '" & tb1_rd("tb1_NENDO") & "'" _
                                            & " And " & "TCD" & " = " & tb1_rd("tb1_TCD") & " And " & "HCD" & " = " & tb1_rd("tb1_HCD") & " And " & "DIV" & " = " & tb1_rd("tb1_DIV"), "")).Replace("'", "''") & "'"

                    SQL += ",J0004 =  '" & ("" & Refer("JISY08F31", "J0004", "NENDO = '" & tb1_rd("tb1_NENDO") & "'" _
                                           & " And " & "TCD" & " = " & tb1_rd("tb1_TCD") & " And " & "HCD" & " = " & tb1_rd("tb1_HCD") & " And " & "DIV" & " = " & tb1_rd("tb1_DIV"), "")).Replace("'", "''") & "'"

                    SQL += ",J0010 =  '" & ("" & Refer("JISY08F31", "J0010", "NENDO = '" & tb1_rd("tb1_NENDO") & "'" _
                                           & " And " & "TCD" & " = " & tb1_rd("tb1_TCD") & " And " & "HCD" & " = " & tb1_rd("tb1_HCD") & " And " & "DIV" & " = " & tb1_rd("tb1_DIV"), "")).Replace("'", "''") & "'"

                    ' J0013 is what remains of J0011 after taking away J0012, J0014 and J0015,
                    ' e.g. 1000 − 100 − 200 − 50 = 650.
                    SQL += ",J0013 =  " & tb1_J0011 - tb1_J0012 - tb1_J0014 - tb1_J0015

                    SQL += ",J0017 =  " & tb1_J0017
                    SQL += ",J0018 =  " & tb1_J0018
                    SQL += ",J0019 =  " & tb1_J0019_4


                    'ＳＱＬ添え字編集
                    SQL += " where PKSEQ = " & tb1_rd("tb1_PKSEQ") & ";"
                    ' Each row's UPDATE is sent while the reader is still open on the query
                    ' result.
                    db.ExecuteSql(SQL)
#End Region

                Loop

            End If

            ' Reached only after every matching row has been updated.
            bl_RET = True
        Catch ex As Exception
            ' Puts the function name in front of the message and keeps the original exception as
            ' InnerException.
            Throw (New Exception("J08031F更1 " & ex.Message, ex))
        Finally
            ' The reader is disposed whether the loop finished or threw.
            If tb1_rd IsNot Nothing Then tb1_rd.Dispose()

        End Try

        ' Because failures are rethrown, any value returned here is True.
        Return bl_RET

    End Function

End Class
