' Recalculates and rewrites rows of JISY08F11B for one year and TCD. J07016F更1 selects the
' matching rows, then for each row reads values from JISY08F121, 基礎率 and the row itself, and
' computes J0018 and J0019. It then issues one UPDATE per row while the reader is still open, so
' each row is written before the next one is read. The shared globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call.
Imports System.Data.Odbc
Partial Public Class ClsKousin

    Public Function J07016F更1(ByVal gikbn1 As Integer) As Boolean
        ' Prefixed to the message of any wrapped exception so the failing routine can be
        ' identified.
        Const PROGRAM_ID As String = "J07016F更1"

        Dim dataReader As OdbcDataReader = Nothing
        ' This only stays False if an exception occurs, and that exception is always rethrown, so
        ' a normal return always yields True.
        Dim result As Boolean = False
        Dim strSQL As String
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0002 as tb1_J0002"
        strSQL = strSQL & ",tb1.J0003 as tb1_J0003"
        strSQL = strSQL & ",tb1.J0004 as tb1_J0004"
        strSQL = strSQL & ",tb1.J0010 as tb1_J0010"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0018 as tb1_J0018"
        strSQL = strSQL & ",tb1.J0019 as tb1_J0019"
        strSQL = strSQL & ",tb1.入力フラグ as tb1_入力フラグ"
        strSQL = strSQL & " from JISY08F11B as tb1"
        ' With gikbn1 = 0 only the single HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With gikbn1 = 1 every HCD
        ' whose 保険者マスタ row has SEL = 1 is taken. Any other value matches no rows, so nothing is
        ' updated and the result is still True.
        strSQL = strSQL & " " _
                        & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                        & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                        & " and   " & gikbn1.ToString & " = 0) or ( " _
                        & " (select SEL from 保険者マスタ where " _
                        & " TCD = tb1.TCD " _
                        & " and  HCD = tb1.HCD)  = 1 " _
                        & " and   " & gikbn1.ToString & "= 1))" _
                        & " and  tb1.HCD between 001 and 299 "

        Try
            dataReader = db.ExecuteSql2(strSQL)
            If dataReader.HasRows = True Then
                Do Until dataReader.Read() = False
                    Dim wstrDSEQ As String
                    Dim whhCHKKEY As Decimal
                    Dim w年度 As Date
                    Dim wJ0011 As Decimal
                    Dim wJ0012 As Decimal
                    Dim wJ0161 As Decimal
                    Dim wJ0014 As Decimal
                    Dim wJ0015 As Decimal
                    Dim wJ0016 As Decimal
                    Dim w基礎率 As Decimal
                    Dim wJ0017 As Decimal
                    Dim wJ0018 As Decimal
                    Dim w率0021 As Decimal
                    Dim wJ0019 As Decimal
                    Dim wJ0019eq1 As Decimal
                    Dim wJ0019ne1 As Decimal
                    Dim wJ0019都道府県 As Decimal
                    Dim wJ0019国保 As Decimal
                    Dim wJ0019他県 As Decimal
                    Dim wJ0019A As Decimal
                    Dim wJ0019B As Decimal
                    Dim wJ0019C As Decimal
                    ' The empty-string default doubles as a test for whether JISY08F121 has a
                    ' J0001 value for this NENDO/TCD/HCD/DIV key.
                    wstrDSEQ = Refer("JISY08F121", "J0001", _
                         "NENDO = '" & dataReader("tb1_NENDO") & "'" & " And " _
                        & "TCD" & " = " & (dataReader("tb1_TCD")) & " And " _
                        & "HCD" & " = " & (dataReader("tb1_HCD")) & " And " _
                        & "DIV" & " = " & (dataReader("tb1_DIV")) _
                        , "")
                    ' A flag of 0 means recalculate. That happens when the lookup is empty, or
                    ' when the row's stored 入力フラグ is already 0. Any nonzero stored flag keeps the
                    ' stored J0018 and J0019.
                    If wstrDSEQ = "" Then
                        whhCHKKEY = 0
                    Else
                        whhCHKKEY = dataReader("tb1_入力フラグ")
                    End If
                    w年度 = dataReader("tb1_NENDO")
                    wJ0011 = dataReader("tb1_J0011")
                    wJ0012 = dataReader("tb1_J0012")
                    wJ0161 = dataReader("tb1_J0161")
                    wJ0014 = dataReader("tb1_J0014")
                    wJ0015 = dataReader("tb1_J0015")
                    wJ0016 = dataReader("tb1_J0016")
                    w基礎率 = Refer2("基礎率", "率", "年度 = '" & w年度 & "' And 区分コード = 09", "")
                    ' J0017 always comes from JISY08F121, even when recalculation is skipped, and
                    ' it is written back unconditionally.
                    wJ0017 = Refer2("JISY08F121", "J0017", _
                         "NENDO = '" & dataReader("tb1_NENDO") & "'" & " And " _
                        & "TCD" & " = " & (dataReader("tb1_TCD")) & " And " _
                        & "HCD" & " = " & (dataReader("tb1_HCD")) & " And " _
                        & "DIV" & " = " & (dataReader("tb1_DIV")) _
                        , "")
                    ' Example: with J0011 1000, J0014 200 and J0017 0.5, the result is
                    ' (1000-200)*0.5 = 400.
                    wJ0018 = If(whhCHKKEY = 0, _
                         cm.Round((wJ0011 - wJ0014) * wJ0017, 0, 1) _
                         , dataReader("tb1_J0018"))
                    ' Continuing the example, 400*7/10 = 280. With J0161 100, wJ0019eq1 is 50, and
                    ' with 基礎率 0.1, wJ0019都道府県 is 40.
                    w率0021 = cm.Round(wJ0018 * 7 / 10, 0, 1)
                    wJ0019eq1 = cm.Round(wJ0161 * wJ0017, 0, 1)
                    wJ0019都道府県 = cm.Round(wJ0018 * w基礎率, 0, 1)
                    ' Continuing the example with J0016 0, this is 800*7/10 - 100 + 0 = 460.
                    wJ0019国保 = ((cm.Round((wJ0011 - wJ0014) * 7 / 10, 0, 1) - wJ0161) + wJ0016)
                    ' The zero test avoids dividing by zero. The ratio keeps 8 decimal places, so
                    ' 460/800 gives 0.575, and wJ0019ne1 becomes 0.575*400 = 230.
                    wJ0019他県 = If(wJ0011 - wJ0014 = 0, 0, _
                         cm.Round(wJ0019国保 / (wJ0011 - wJ0014), 8, 0))
                    wJ0019ne1 = cm.Round(wJ0019他県 * wJ0018, 0, 1)
                    ' Under recalculation this is 280 - 50 + 40 = 270 in the example. When the
                    ' flag is nonzero, all three candidates equal the stored J0019, so J0019 is
                    ' written back unchanged.
                    wJ0019A = If(whhCHKKEY = 0, (w率0021 - wJ0019eq1) + wJ0019都道府県 _
                         , dataReader("tb1_J0019"))
                    wJ0019B = If(whhCHKKEY = 0, wJ0019ne1, dataReader("tb1_J0019"))
                    wJ0019C = If(whhCHKKEY = 0, cm.Round(wJ0012 * wJ0017, 0, 1) _
                         , dataReader("tb1_J0019"))
                    ' DIV 1 to 15 selects A and 16 to 30 selects B. Every other DIV, including 0,
                    ' negative values and values above 30, falls through to C.
                    wJ0019 = If(dataReader("tb1_DIV") >= 1 And dataReader("tb1_DIV") <= 15, wJ0019A, _
                         If(dataReader("tb1_DIV") >= 16 And dataReader("tb1_DIV") <= 30, wJ0019B, wJ0019C))

                    ' strSQL is reused for the UPDATE once the SELECT has been executed and the
                    ' reader is positioned on the current row.
                    strSQL = "UPDATE JISY08F11B SET "
                    strSQL = strSQL & " J0001 =  '" & Replace(wstrDSEQ, "'", "''") & "'"
                    ' The J0002, J0003, J0004 and J0010 text columns are copied from the same
                    ' JISY08F121 key. Single quotes are doubled so the copied text stays inside
                    ' its SQL literal.
                    strSQL = strSQL & ",J0002 =  '" & Replace(Refer("JISY08F121", "J0002", _
                         "NENDO = '" & dataReader("tb1_NENDO") & "'" & " And " _
                        & "TCD" & " = " & (dataReader("tb1_TCD")) & " And " _
                        & "HCD" & " = " & (dataReader("tb1_HCD")) & " And " _
                        & "DIV" & " = " & (dataReader("tb1_DIV")) _
                        , ""), "'", "''") & "'"
                    strSQL = strSQL & ",J0003 =  '" & Replace(Refer("JISY08F121", "J0003", _
                         "NENDO = '" & dataReader("tb1_NENDO") & "'" & " And " _
                        & "TCD" & " = " & (dataReader("tb1_TCD")) & " And " _
                        & "HCD" & " = " & (dataReader("tb1_HCD")) & " And " _
                        & "DIV" & " = " & (dataReader("tb1_DIV")) _
                        , ""), "'", "''") & "'"
                    strSQL = strSQL & ",J0004 =  '" & Replace(Refer("JISY08F121", "J0004", _
                         "NENDO = '" & dataReader("tb1_NENDO") & "'" & " And " _
                        & "TCD" & " = " & (dataReader("tb1_TCD")) & " And " _
                        & "HCD" & " = " & (dataReader("tb1_HCD")) & " And " _
                        & "DIV" & " = " & (dataReader("tb1_DIV")) _
                        , ""), "'", "''") & "'"
                    strSQL = strSQL & ",J0010 =  '" & Replace(Refer("JISY08F121", "J0010", _
                         "NENDO = '" & dataReader("tb1_NENDO") & "'" & " And " _
                        & "TCD" & " = " & (dataReader("tb1_TCD")) & " And " _
                        & "HCD" & " = " & (dataReader("tb1_HCD")) & " And " _
                        & "DIV" & " = " & (dataReader("tb1_DIV")) _
                        , ""), "'", "''") & "'"
                    ' J0013 is recomputed from the row's own amounts whatever the flag is.
                    strSQL = strSQL & ",J0013 =  " & (wJ0011 - wJ0012 - wJ0014 - wJ0015)
                    strSQL = strSQL & ",J0017 =  " & (wJ0017)
                    strSQL = strSQL & ",J0018 =  " & (wJ0018)
                    strSQL = strSQL & ",J0019 =  " & (wJ0019)
                    ' Writing 0 here when the lookup was empty means later runs will recalculate
                    ' that row as well.
                    strSQL = strSQL & ",入力フラグ =  " & (whhCHKKEY)
                    ' PKSEQ targets only the row currently under the reader.
                    strSQL = strSQL + (" where PKSEQ = " & dataReader("tb1_PKSEQ") & ";")
                    db.ExecuteSql(strSQL)
                Loop
            End If
            result = True
        Catch e As Exception
            ' The original exception is kept as the inner exception. Updates issued before the
            ' failure are not undone by this method.
            Throw New Exception(PROGRAM_ID & " " & e.Message, e)
        Finally
            ' Disposed in Finally so the reader is released on both the success path and the
            ' failure path.
            If dataReader IsNot Nothing Then
                dataReader.Dispose()
            End If
        End Try
        Return result
    End Function

End Class
