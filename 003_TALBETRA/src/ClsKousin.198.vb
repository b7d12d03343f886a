' Recomputes the summary columns of table JISY10B for one year and one prefecture code. J09006更
' selects the matching JISY10B rows. For each row it looks up source values from JISY07001B,
' JISY07002B and JISY083 through JISY0834 using the same NENDO, TCD and HCD. It then writes those
' values back along with pair sums, a four-way total and a ratio. The shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ drive the selection and must be set before the call.
Option Explicit On

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses the row set: 0 keeps only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD
    ''' whose 保険者マスタ entry has SEL = 1. Any other value matches no row, and the method just returns
    ''' True.
    ''' </summary>
    Public Function J09006更(ByVal gikbn1 As Integer) As Boolean
        Dim suD As System.Data.Odbc.OdbcDataReader = Nothing
        ' The caller never sees this False, because the method either returns True at the end or
        ' throws from the Catch.
        J09006更 = False
        Dim sql As String

        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J0111 as tb1_J0111"
        sql = sql & ",tb1.J0121 as tb1_J0121"
        sql = sql & ",tb1.J0131 as tb1_J0131"
        sql = sql & ",tb1.J0132 as tb1_J0132"
        sql = sql & ",tb1.J0133 as tb1_J0133"
        sql = sql & ",tb1.J0211 as tb1_J0211"
        sql = sql & ",tb1.J0221 as tb1_J0221"
        sql = sql & ",tb1.J0231 as tb1_J0231"
        sql = sql & ",tb1.J0232 as tb1_J0232"
        sql = sql & ",tb1.J0233 as tb1_J0233"
        sql = sql & ",tb1.J0311 as tb1_J0311"
        sql = sql & ",tb1.J0321 as tb1_J0321"
        sql = sql & ",tb1.J0331 as tb1_J0331"
        sql = sql & ",tb1.J0332 as tb1_J0332"
        sql = sql & ",tb1.J0333 as tb1_J0333"
        sql = sql & ",tb1.J0411 as tb1_J0411"
        sql = sql & ",tb1.J0421 as tb1_J0421"
        sql = sql & ",tb1.J0431 as tb1_J0431"
        sql = sql & ",tb1.J0432 as tb1_J0432"
        sql = sql & ",tb1.J0433 as tb1_J0433"
        sql = sql & ",tb1.J0511 as tb1_J0511"
        sql = sql & ",tb1.J0521 as tb1_J0521"
        sql = sql & ",tb1.J0531 as tb1_J0531"
        sql = sql & ",tb1.J0532 as tb1_J0532"
        sql = sql & ",tb1.J0533 as tb1_J0533"

        sql = sql & " from JISY10B as tb1"
        ' gikbn1 is spliced in as a literal, so each OR branch ends in a constant test such as 0 =
        ' 0 or 1 = 0, and only one branch can hold. For example, with gikbn1 = 1 the left branch
        ' ends in 1 = 0 and is false. The numeric range 001 to 299 means HCD 1 through 299 and
        ' applies in both modes.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299 "
        Try
            suD = db.ExecuteSql2(sql)

            ' With no matching rows the loop is skipped and the method still returns True.
            If suD.HasRows Then
                Do While suD.Read()
                    ' Each lookup filters on the current row's NENDO, quoted as a string, and on
                    ' its unquoted TCD and HCD. The result is converted implicitly to Decimal.
                    Dim J0111 As Decimal = Refer2("JISY07001B", "J1215", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0121 As Decimal = Refer2("JISY07002B", "J1191", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0133 As Decimal = Refer2("JISY083", "J0192", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0211 As Decimal = Refer2("JISY07001B", "J2215", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0221 As Decimal = Refer2("JISY07002B", "J2191", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0233 As Decimal = Refer2("JISY0832", "J0192", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0311 As Decimal = Refer2("JISY07002B", "J3215", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0321 As Decimal = Refer2("JISY07002B", "J3191", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0333 As Decimal = Refer2("JISY0833", "J0192", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0411 As Decimal = Refer2("JISY07002B", "J4215", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0421 As Decimal = Refer2("JISY07002B", "J4191", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0433 As Decimal = Refer2("JISY0834", "J0192", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0511 As Decimal = Refer2("JISY07002B", "J5215", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    Dim J0521 As Decimal = Refer2("JISY07002B", "J5191", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")

                    ' These two locals feed only the ratio J0532. The J0531 and J0533 columns
                    ' below recompute the same sums inline, so a change to either formula must be
                    ' made in both places.
                    Dim J0531 As Decimal = J0511 + J0521
                    Dim J0533 As Decimal = J0133 + J0233 + J0333 + J0433

                    Dim txt As String = "UPDATE JISY10B SET "
                    txt = txt & " J0111 =  " & J0111
                    txt = txt & ",J0121 =  " & J0121
                    txt = txt & ",J0131 =  " & J0111 + J0121
                    ' Each J0n32 column is taken straight from the J0193 column of the matching
                    ' JISY083x table. It is not kept in a local, so it enters no total.
                    txt = txt & ",J0132 =  " & Refer2("JISY083", "J0193", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    txt = txt & ",J0133 =  " & J0133
                    txt = txt & ",J0211 =  " & J0211
                    txt = txt & ",J0221 =  " & J0221
                    txt = txt & ",J0231 =  " & J0211 + J0221
                    txt = txt & ",J0232 =  " & Refer2("JISY0832", "J0193", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    txt = txt & ",J0233 =  " & J0233
                    txt = txt & ",J0311 =  " & J0311
                    txt = txt & ",J0321 =  " & J0321
                    txt = txt & ",J0331 =  " & J0311 + J0321
                    txt = txt & ",J0332 =  " & Refer2("JISY0833", "J0193", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    txt = txt & ",J0333 =  " & J0333
                    txt = txt & ",J0411 =  " & J0411
                    txt = txt & ",J0421 =  " & J0421
                    txt = txt & ",J0431 =  " & J0411 + J0421
                    txt = txt & ",J0432 =  " & Refer2("JISY0834", "J0193", "NENDO = '" & suD("tb1_NENDO") & "'" & " And " & "TCD" & " = " & suD("tb1_TCD") & " And " & "HCD" & " = " & suD("tb1_HCD"), "")
                    txt = txt & ",J0433 =  " & J0433
                    txt = txt & ",J0511 =  " & J0511
                    txt = txt & ",J0521 =  " & J0521
                    txt = txt & ",J0531 =  " & J0511 + J0521
                    ' J0531 = 0 writes 0 instead of dividing. Otherwise, say J0133, J0233, J0333
                    ' and J0433 are 5, 3, 2 and 0, and J0511 = 30 and J0521 = 10; then 10 / 40 =
                    ' 0.25 is passed to cm.Round with 8 and 0.
                    txt = txt & ",J0532 =  " & If(J0531 = 0, 0D, cm.Round((J0533) / J0531, 8, 0))
                    txt = txt & ",J0533 =  " & J0133 + J0233 + J0333 + J0433
                    ' PKSEQ pins the UPDATE to the row just read, so rows outside the selection
                    ' are not touched.
                    txt += " where PKSEQ = " & suD("tb1_PKSEQ") & ";"
                    db.ExecuteSql(txt)
                Loop
            End If
            Return True
        Catch ex As Exception
            ' Failures from the select, the lookups or an UPDATE are rethrown with the method name
            ' prefixed to the message, and the original exception is kept as the inner exception.
            Throw New Exception("J09006更 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure. suD is still Nothing if the select itself
            ' threw, hence the check.
            If suD IsNot Nothing Then suD.Dispose()
        End Try
    End Function
End Class
