' Recomputes the summary columns of JISY101 rows for the year in gﾈﾝﾄﾞ and the prefecture in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J09012更 first selects the matching rows. For each row it fetches source values
' through Refer2 from JISY07011, JISY07012, JISY0812A, JISY08A and JISY061, using that row's
' NENDO, TCD and HCD. It derives sums and a ratio from those values and writes everything back
' with one UPDATE per row, keyed on PKSEQ. The function either returns True or throws, and the
' reader is released on both paths.
Imports System.Data.Odbc

Partial Public Class ClsKousin


    '--------------------------------------------------
    ' 機能：総括表データ更新
    ' 備考：
    '--------------------------------------------------
    Public Function J09012更(gikbn1 As Integer) As Boolean
        Dim datareader As OdbcDataReader = Nothing
        Dim myReturn As Boolean = False

        Dim sSQL As String          ''//　SQL 

        '' //　保険者分エクセル更新のヘッダーデータ取得用(自旧データ)
        sSQL = "select "
        sSQL = sSQL & " tb1.PKSEQ as tb1_PKSEQ"
        sSQL = sSQL & ",tb1.NENDO as tb1_NENDO"
        sSQL = sSQL & ",tb1.TUKI as tb1_TUKI"
        sSQL = sSQL & ",tb1.TCD as tb1_TCD"
        sSQL = sSQL & ",tb1.HCD as tb1_HCD"
        sSQL = sSQL & ",tb1.DIV as tb1_DIV"
        sSQL = sSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        sSQL = sSQL & ",tb1.J0211 as tb1_J0211"
        sSQL = sSQL & ",tb1.J0221 as tb1_J0221"
        sSQL = sSQL & ",tb1.J0231 as tb1_J0231"
        sSQL = sSQL & ",tb1.J0232 as tb1_J0232"
        sSQL = sSQL & ",tb1.J0233 as tb1_J0233"
        sSQL = sSQL & ",tb1.J0311 as tb1_J0311"
        sSQL = sSQL & ",tb1.J0321 as tb1_J0321"
        sSQL = sSQL & ",tb1.J0331 as tb1_J0331"
        sSQL = sSQL & ",tb1.J0332 as tb1_J0332"
        sSQL = sSQL & ",tb1.J0333 as tb1_J0333"
        sSQL = sSQL & ",tb1.J0511 as tb1_J0511"
        sSQL = sSQL & ",tb1.J0521 as tb1_J0521"
        sSQL = sSQL & ",tb1.J0531 as tb1_J0531"
        sSQL = sSQL & ",tb1.J0532 as tb1_J0532"
        sSQL = sSQL & ",tb1.J0533 as tb1_J0533"
        sSQL = sSQL & ",tb1.J0051 as tb1_J0051"
        sSQL = sSQL & ",tb1.J0061 as tb1_J0061"
        sSQL = sSQL & ",tb1.J0071 as tb1_J0071"
        sSQL = sSQL & " from JISY101 as tb1"
        ' gikbn1 decides which rows qualify. With 0, only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is chosen. With
        ' 1, every HCD whose 保険者マスタ row has SEL = 1 is chosen. Any other value matches nothing. In
        ' every case HCD must lie between 300 and 887 and DIV must be 01.
        sSQL = sSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 300 and 887  and  tb1.DIV = 01 "

        Try
            '' //　データリーダーオープン
            datareader = db.ExecuteSql2(sSQL)
            ' When no rows match, the loop is skipped and the function still reports success.
            If datareader.HasRows = True Then
                While datareader.Read
                    ' Every lookup is keyed by the current row's NENDO, TCD and HCD. The JISY0812A
                    ' and JISY08A lookups leave out the DIV = 01 condition that the other lookups
                    ' use.
                    Dim WJ0211 = Refer2("JISY07011", "J2215", "NENDO = '" & datareader("tb1_NENDO") & "' And TCD = " & datareader("tb1_TCD") & " And HCD = " & datareader("tb1_HCD") & " And DIV = 01", "")
                    Dim WJ0221 = Refer2("JISY07012", "J2191", "NENDO = '" & datareader("tb1_NENDO") & "' And TCD = " & datareader("tb1_TCD") & " And HCD = " & datareader("tb1_HCD") & " And DIV = 01", "")
                    Dim WJ0233 = Refer2("JISY0812A", "J0192", "NENDO = '" & datareader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & datareader("tb1_TCD") & " And " & "HCD" & " = " & datareader("tb1_HCD"), "")
                    Dim WJ0311 = Refer2("JISY07012", "J3215", "NENDO = '" & datareader("tb1_NENDO") & "' And TCD = " & datareader("tb1_TCD") & " And HCD = " & datareader("tb1_HCD") & " And DIV = 01", "")
                    Dim WJ0321 = Refer2("JISY07012", "J3191", "NENDO = '" & datareader("tb1_NENDO") & "' And TCD = " & datareader("tb1_TCD") & " And HCD = " & datareader("tb1_HCD") & " And DIV = 01", "")
                    Dim WJ0333 = Refer2("JISY08A", "J0192", "NENDO = '" & datareader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & datareader("tb1_TCD") & " And " & "HCD" & " = " & datareader("tb1_HCD"), "")
                    Dim WJ0511 = Refer2("JISY07012", "J5215", "NENDO = '" & datareader("tb1_NENDO") & "' And TCD = " & datareader("tb1_TCD") & " And HCD = " & datareader("tb1_HCD") & " And DIV = 01", "")
                    Dim WJ0521 = Refer2("JISY07012", "J5191", "NENDO = '" & datareader("tb1_NENDO") & "' And TCD = " & datareader("tb1_TCD") & " And HCD = " & datareader("tb1_HCD") & " And DIV = 01", "")
                    Dim WJ0051 = Refer2("JISY061", "J0151-J0154", "NENDO = '" & datareader("tb1_NENDO") & "' And TCD = " & datareader("tb1_TCD") & " And HCD = " & datareader("tb1_HCD") & " And DIV = 01", "")
                    Dim WJ0061 = Refer2("JISY061", "J0162", "NENDO = '" & datareader("tb1_NENDO") & "' And TCD = " & datareader("tb1_TCD") & " And HCD = " & datareader("tb1_HCD") & " And DIV = 01", "")

                    ' These two values are kept so they can be reused below: WJ0531 is written to
                    ' J0531 and is also the divisor for J0532, and WJ0533 is written to J0533 and
                    ' is also the dividend.
                    Dim WJ0531 As Decimal
                    Dim WJ0533 As Decimal
                    WJ0531 = WJ0511 + WJ0521
                    WJ0533 = WJ0233 + WJ0333

                    Dim ssql2 = "UPDATE JISY101 SET "
                    ssql2 = ssql2 & " J0211 =  " & WJ0211
                    ssql2 = ssql2 & ",J0221 =  " & WJ0221
                    ' In VB, + binds tighter than &, so the addition is done before the result is
                    ' appended. For example, with 120 and 30 the text gets "J0231 = 150".
                    ssql2 = ssql2 & ",J0231 =  " & WJ0211 + WJ0221
                    ' J0232 and J0332 are not taken from the local variables. Each comes from a
                    ' separate lookup of J0193, passed through cm.Round(…, 8, 0).
                    ssql2 = ssql2 & ",J0232 =  " & cm.Round(Refer2("JISY0812A", "J0193", "NENDO = '" & datareader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & datareader("tb1_TCD") & " And " & "HCD" & " = " & datareader("tb1_HCD"), ""), 8, 0)
                    ssql2 = ssql2 & ",J0233 =  " & WJ0233
                    ssql2 = ssql2 & ",J0311 =  " & WJ0311
                    ssql2 = ssql2 & ",J0321 =  " & WJ0321
                    ssql2 = ssql2 & ",J0331 =  " & WJ0311 + WJ0321
                    ssql2 = ssql2 & ",J0332 =  " & cm.Round(Refer2("JISY08A", "J0193", "NENDO = '" & datareader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & datareader("tb1_TCD") & " And " & "HCD" & " = " & datareader("tb1_HCD"), ""), 8, 0)
                    ssql2 = ssql2 & ",J0333 =  " & WJ0333
                    ssql2 = ssql2 & ",J0511 =  " & WJ0511
                    ssql2 = ssql2 & ",J0521 =  " & WJ0521
                    ssql2 = ssql2 & ",J0531 =  " & WJ0531
                    ' The guard avoids dividing by zero when J0531 is 0. For example, WJ0533 = 50
                    ' and WJ0531 = 200 gives 0.25, which is then passed to cm.Round with 8, 0.
                    ssql2 = ssql2 & ",J0532 =  " & If(WJ0531 = 0, 0, cm.Round(WJ0533 / WJ0531, 8, 0))
                    ssql2 = ssql2 & ",J0533 =  " & WJ0533
                    ssql2 = ssql2 & ",J0051 =  " & WJ0051
                    ssql2 = ssql2 & ",J0061 =  " & WJ0061
                    ssql2 = ssql2 & ",J0071 =  " & WJ0051 + WJ0061
                    ' Keying the update on PKSEQ limits it to exactly the row just read.
                    ssql2 += " where PKSEQ = " & datareader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(ssql2)
                End While
            End If

            myReturn = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Because of this, failures reach the caller as exceptions, never as
            ' a False return.
            Throw New Exception("J09012更" & " " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or threw.
            If datareader IsNot Nothing Then
                datareader.Dispose()
            End If
        End Try
        ''//　メソッド終了
        Return myReturn

    End Function

End Class
