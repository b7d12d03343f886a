' Recalculates the summary columns of JISY012 rows for the NENDO and TCD held in gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One SELECT picks the target rows. For each row read, Refer2 lookups against
' JISY12, JISY101, JISY102 and JISY07041, keyed by that row's NENDO, TCD and HCD, fetch
' current-period amounts, which are combined with the row's own carry-forward columns. Each row is
' then rewritten by its own UPDATE through db.ExecuteSql while the reader is still open. The
' method returns True once all rows are processed, and any failure is rethrown with the method
' name prefixed.
Imports System.Data.Odbc
Imports System.Web.HttpContext

Partial Public Class ClsKousin

    '*********************************************************************************
    '* 処理名　　　：JISY012の更新処理                                              *
    '*                                                                               *
    '* 機能　　　　：JISY012の更新処理をおこなう　　　　　　　　                    *
    '*                                                                               *
    '* 返り値　　　：Boolean   処理フラグ(正常終了時: True, 異常終了時: False)      *
    '*                                                                               *
    '* 機能説明　　：                                                                *
    '* 作成日　　　：                                                                *
    '*********************************************************************************
    Public Function J0102更(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can reach it; it stays Nothing if
        ' ExecuteSql2 throws, which the IsNot Nothing check there allows for.
        Dim dbR As OdbcDataReader = Nothing

        Dim strSql As String = ""

        ' The result only becomes True after the loop finishes; on an exception the method throws
        ' instead of returning False.
        J0102更 = False

        '1億対応
        Dim J0171 As Decimal
        Dim J0172 As Decimal
        Dim J0173 As Decimal
        Dim J0174 As Decimal

        Dim J0081 As Decimal
        Dim J0082 As Decimal
        Dim J0083 As Decimal
        Dim J0084 As Decimal

        Dim J0091 As Decimal
        Dim J0092 As Decimal
        Dim J0093 As Decimal
        Dim J0094 As Decimal

        Dim J0121 As Decimal
        Dim J0122 As Decimal
        Dim J0123 As Decimal
        Dim J0124 As Decimal

        Dim J0141 As Decimal
        Dim J0142 As Decimal
        Dim J0143 As Decimal
        Dim J0144 As Decimal

        ' J0071 holds the total of the five current-period amounts, and J0072 holds the total of
        ' the five carry-forward amounts.
        Dim J0071 As Decimal
        Dim J0072 As Decimal

        ' Of the selected columns, the loop reads only PKSEQ, NENDO, TCD and HCD and the
        ' carry-forward columns J0082, J0092, J0122, J0142 and J0172.
        strSql = "select "
        strSql = strSql & " tb1.PKSEQ as tb1_PKSEQ"
        strSql = strSql & ",tb1.NENDO as tb1_NENDO"
        strSql = strSql & ",tb1.TUKI as tb1_TUKI"
        strSql = strSql & ",tb1.TCD as tb1_TCD"
        strSql = strSql & ",tb1.HCD as tb1_HCD"
        strSql = strSql & ",tb1.DIV as tb1_DIV"
        strSql = strSql & ",tb1.CHKKEY as tb1_CHKKEY"
        strSql = strSql & ",tb1.J0061 as tb1_J0061"
        strSql = strSql & ",tb1.J0062 as tb1_J0062"
        strSql = strSql & ",tb1.J0063 as tb1_J0063"
        strSql = strSql & ",tb1.J0064 as tb1_J0064"
        strSql = strSql & ",tb1.J0065 as tb1_J0065"
        strSql = strSql & ",tb1.J0066 as tb1_J0066"
        strSql = strSql & ",tb1.J0071 as tb1_J0071"
        strSql = strSql & ",tb1.J0072 as tb1_J0072"
        strSql = strSql & ",tb1.J0073 as tb1_J0073"
        strSql = strSql & ",tb1.J0074 as tb1_J0074"
        strSql = strSql & ",tb1.J0081 as tb1_J0081"
        strSql = strSql & ",tb1.J0082 as tb1_J0082"
        strSql = strSql & ",tb1.J0083 as tb1_J0083"
        strSql = strSql & ",tb1.J0084 as tb1_J0084"
        strSql = strSql & ",tb1.J0091 as tb1_J0091"
        strSql = strSql & ",tb1.J0092 as tb1_J0092"
        strSql = strSql & ",tb1.J0093 as tb1_J0093"
        strSql = strSql & ",tb1.J0094 as tb1_J0094"
        strSql = strSql & ",tb1.J0121 as tb1_J0121"
        strSql = strSql & ",tb1.J0122 as tb1_J0122"
        strSql = strSql & ",tb1.J0123 as tb1_J0123"
        strSql = strSql & ",tb1.J0124 as tb1_J0124"
        strSql = strSql & ",tb1.J0141 as tb1_J0141"
        strSql = strSql & ",tb1.J0142 as tb1_J0142"
        strSql = strSql & ",tb1.J0143 as tb1_J0143"
        strSql = strSql & ",tb1.J0144 as tb1_J0144"
        strSql = strSql & ",tb1.J0171 as tb1_J0171"
        strSql = strSql & ",tb1.J0172 as tb1_J0172"
        strSql = strSql & ",tb1.J0173 as tb1_J0173"
        strSql = strSql & ",tb1.J0174 as tb1_J0174"

        strSql = strSql & " from JISY012 as tb1"

        ' When gikbn1 = 0, only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. When gikbn1 = 1, every HCD
        ' whose 保険者マスタ row for the same TCD has SEL = 1 is taken. Any other gikbn1 satisfies
        ' neither branch, so no rows match and the method returns True without updating anything.
        ' HCD must also lie between 300 and 887 inclusive. NENDO is quoted in the SQL text, and
        ' the numbers are concatenated bare.
        strSql = strSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                            & " and " _
                            & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                            & " and " _
                            & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                            & "  and   " & gikbn1.ToString & " = 0) " _
                            & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " _
                            & " = 1 " _
                            & " and   " & gikbn1.ToString & "= 1))" _
                            & " and " _
                            & " tb1.HCD between 300 and 887 "

        Try

            dbR = db.ExecuteSql2(strSql)

            ' With no matching rows the loop is skipped and the method still reports success.
            If dbR.HasRows = True Then
                ' Every lookup in the loop uses the current row's own NENDO, TCD and HCD, so each
                ' row's new values depend only on that row and the looked-up tables.
                Do While dbR.Read
                    '1億対応
                    '当期の1号欄借入金の元金の当期払込額（表１１１－９参照）の合計額　A
                    J0081 = Refer2("JISY12", "J0084", "NENDO = '" & dbR.Item("tb1_NENDO") & "' And TCD = " & dbR.Item("tb1_TCD") & " And HCD = " & dbR.Item("tb1_HCD") & " And DIV = 00", "")
                    '前期繰越額　Ｂ
                    J0082 = dbR.Item("tb1_J0082")
                    '当期の2号欄借入金の元金の当期払込額（表１１１－９参照）の合計額　C
                    J0091 = Refer2("JISY12", "J0114", "NENDO = '" & dbR.Item("tb1_NENDO") & "' And TCD = " & dbR.Item("tb1_TCD") & " And HCD = " & dbR.Item("tb1_HCD") & " And DIV = 01", "")
                    '前期繰越額　Ｄ
                    J0092 = dbR.Item("tb1_J0092")
                    '当期の3号欄借入金の元金の当期払込額（表１１１－９参照）の合計額　E
                    J0121 = Refer2("JISY12", "J0144", "NENDO = '" & dbR.Item("tb1_NENDO") & "' And TCD = " & dbR.Item("tb1_TCD") & " And HCD = " & dbR.Item("tb1_HCD") & " And DIV = 01", "")
                    '前期繰越額　Ｆ
                    J0122 = dbR.Item("tb1_J0122")
                    '当期の4号欄借入金の元金の当期払込額（表１１１－９参照）の合計額　G
                    J0141 = Refer2("JISY12", "J0184", "NENDO = '" & dbR.Item("tb1_NENDO") & "' And TCD = " & dbR.Item("tb1_TCD") & " And HCD = " & dbR.Item("tb1_HCD") & " And DIV = 01", "")
                    '前期繰越額　Ｈ
                    J0142 = dbR.Item("tb1_J0142")
                    ' The fifth current-period amount comes from JISY12 column J0524 of the DIV 01
                    ' row; it pairs with the carry-forward J0172 below.
                    J0171 = Refer2("JISY12", "J0524", "NENDO = '" & dbR.Item("tb1_NENDO") & "' And TCD = " & dbR.Item("tb1_TCD") & " And HCD = " & dbR.Item("tb1_HCD") & " And DIV = 01", "")
                    '前期繰越額　Ｊ
                    J0172 = dbR.Item("tb1_J0172")

                    ' For example, current amounts of 100, 200, 50, 0 and 0 give J0071 = 350.
                    J0071 = J0081 + J0091 + J0141 + J0121 + J0171
                    J0072 = J0082 + J0092 + J0142 + J0122 + J0172

                    ' Reusing strSql is possible because the SELECT text has already been sent, so
                    ' overwriting it does not affect the open reader.
                    strSql = "UPDATE JISY012 SET "

                    ' J0061 is the sum of four lookups: J0533 from JISY101 and J0533+J0633 from
                    ' JISY102, each taken for both the DIV 00 and DIV 01 rows.
                    strSql = strSql & " J0061 =  " & _
                            (Refer2("JISY101", "J0533", "NENDO = '" & dbR.Item("tb1_NENDO") & "' And TCD = " & dbR.Item("tb1_TCD") & " And HCD = " & dbR.Item("tb1_HCD") & " And DIV = 00", "") + _
                            Refer2("JISY102", "J0533+J0633", "NENDO = '" & dbR.Item("tb1_NENDO") & "' And TCD = " & dbR.Item("tb1_TCD") & " And HCD = " & dbR.Item("tb1_HCD") & " And DIV = 00", "") + _
                            Refer2("JISY101", "J0533", "NENDO = '" & dbR.Item("tb1_NENDO") & "' And TCD = " & dbR.Item("tb1_TCD") & " And HCD = " & dbR.Item("tb1_HCD") & " And DIV = 01", "") + _
                            Refer2("JISY102", "J0533+J0633", "NENDO = '" & dbR.Item("tb1_NENDO") & "' And TCD = " & dbR.Item("tb1_TCD") & " And HCD = " & dbR.Item("tb1_HCD") & " And DIV = 01", ""))

                    ' J0062, J0063, J0064 and J0066 each come from a single JISY07041 column
                    ' matched on NENDO, TCD and HCD, with no DIV condition.
                    strSql = strSql & ",J0062 =  " & _
                            (Refer2("JISY07041", "J5242", "NENDO = '" & dbR.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbR.Item("tb1_TCD") & " And " & "HCD" & " = " & dbR.Item("tb1_HCD"), ""))

                    strSql = strSql & ",J0063 =  " & _
                            (Refer2("JISY07041", "J5323", "NENDO = '" & dbR.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbR.Item("tb1_TCD") & " And " & "HCD" & " = " & dbR.Item("tb1_HCD"), ""))

                    strSql = strSql & ",J0064 =  " & _
                            (Refer2("JISY07041", "J5283", "NENDO = '" & dbR.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbR.Item("tb1_TCD") & " And " & "HCD" & " = " & dbR.Item("tb1_HCD"), ""))

                    ' J0065 adds the J0071 values of the DIV 00 and DIV 01 rows of JISY101.
                    strSql = strSql & ",J0065 =  " & _
                            (Refer2("JISY101", "J0071", "NENDO = '" & dbR.Item("tb1_NENDO") & "' And TCD = " & dbR.Item("tb1_TCD") & " And HCD = " & dbR.Item("tb1_HCD") & " And DIV = 00", "") + _
                            Refer2("JISY101", "J0071", "NENDO = '" & dbR.Item("tb1_NENDO") & "' And TCD = " & dbR.Item("tb1_TCD") & " And HCD = " & dbR.Item("tb1_HCD") & " And DIV = 01", ""))

                    strSql = strSql & ",J0066 =  " & _
                            (Refer2("JISY07041", "J5561", "NENDO = '" & dbR.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbR.Item("tb1_TCD") & " And " & "HCD" & " = " & dbR.Item("tb1_HCD"), ""))

                    strSql = strSql & ",J0071 =  " & J0071

                    strSql = strSql & ",J0072 =  " & J0072

                    ' Only the excess is stored. When the totals differ, exactly one of J0073 and
                    ' J0074 is nonzero; when they are equal, both are 0. For example, J0071 = 350
                    ' and J0072 = 500 give J0073 = 0 and J0074 = 150.
                    strSql = strSql & ",J0073 =  " & (If(J0071 > J0072, J0071 - J0072, 0))

                    strSql = strSql & ",J0074 =  " & (If(J0072 > J0071, J0072 - J0071, 0))

                    ' The five pairs follow one pattern. Column 1 stores the fresh current amount,
                    ' column 3 the amount by which it exceeds carry-forward column 2, and column 4
                    ' the amount by which column 2 exceeds it. Column 2 is never written, so
                    ' carry-forward values stay as stored. For example, J0081 = 500 and J0082 =
                    ' 300 give J0083 = 200 and J0084 = 0.
                    strSql = strSql & ",J0081 =  " & J0081

                    strSql = strSql & ",J0083 =  " & (If(J0081 > J0082, J0081 - J0082, 0))

                    strSql = strSql & ",J0084 =  " & (If(J0082 > J0081, J0082 - J0081, 0))

                    strSql = strSql & ",J0091 =  " & J0091

                    strSql = strSql & ",J0093 =  " & (If(J0091 > J0092, J0091 - J0092, 0))

                    strSql = strSql & ",J0094 =  " & (If(J0092 > J0091, J0092 - J0091, 0))

                    strSql = strSql & ",J0121 =  " & J0121

                    strSql = strSql & ",J0123 =  " & (If(J0121 > J0122, J0121 - J0122, 0))

                    strSql = strSql & ",J0124 =  " & (If(J0122 > J0121, J0122 - J0121, 0))

                    strSql = strSql & ",J0141 =  " & J0141

                    strSql = strSql & ",J0143 =  " & (If(J0141 > J0142, J0141 - J0142, 0))

                    strSql = strSql & ",J0144 =  " & (If(J0142 > J0141, J0142 - J0141, 0))

                    strSql = strSql & ",J0171 =  " & J0171

                    strSql = strSql & ",J0173 =  " & (If(J0171 > J0172, J0171 - J0172, 0))

                    strSql = strSql & ",J0174 =  " & (If(J0172 > J0171, J0172 - J0171, 0))

                    ' The UPDATE targets the row read in this iteration by its PKSEQ value.
                    strSql += " where PKSEQ = " & dbR.Item("tb1_PKSEQ") & ";"

                    ' This runs once per row read. If it fails, the loop ends and the Catch
                    ' rethrows, so the remaining rows are not processed.
                    db.ExecuteSql(strSql)

                Loop
            End If

            J0102更 = True

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is
            ' prefixed to its message so callers can tell which update failed.
            Throw New Exception("J0102更 " & ex.Message, ex)
        Finally

            ' Disposing here releases the reader on both normal completion and the exception path.
            If dbR IsNot Nothing Then
                dbR.Dispose()
            End If

        End Try

    End Function

End Class
