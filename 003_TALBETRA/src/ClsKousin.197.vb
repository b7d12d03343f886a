' Recalculates the J-columns of JISY10A for one fiscal year and prefecture code. The function
' selects the qualifying rows and, for each one, reads figures from the JISY07001A, JISY07002A and
' JISY082 to JISY0824 tables through Refer2. All of these lookups use the row's own NENDO, TCD and
' HCD. It then derives totals and a ratio and writes them back with one UPDATE per row while the
' reader stays open.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks the insurer filter: 0 limits the run to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1
    ''' covers every insurer flagged SEL = 1 in 保険者マスタ, and any other value matches no rows.
    ''' </summary>
    Public Function J09005更(ByVal gikbn1 As Integer) As Boolean
        Dim reader As OdbcDataReader = Nothing
        ' Only set to True after the loop ends without error; because the Catch rethrows, a normal
        ' return always yields True.
        Dim success As Boolean = False

        Dim sql As String = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J0111 as tb1_J0111"
        sql &= ",tb1.J0121 as tb1_J0121"
        sql &= ",tb1.J0131 as tb1_J0131"
        sql &= ",tb1.J0132 as tb1_J0132"
        sql &= ",tb1.J0133 as tb1_J0133"
        sql &= ",tb1.J0211 as tb1_J0211"
        sql &= ",tb1.J0221 as tb1_J0221"
        sql &= ",tb1.J0231 as tb1_J0231"
        sql &= ",tb1.J0232 as tb1_J0232"
        sql &= ",tb1.J0233 as tb1_J0233"
        sql &= ",tb1.J0311 as tb1_J0311"
        sql &= ",tb1.J0321 as tb1_J0321"
        sql &= ",tb1.J0331 as tb1_J0331"
        sql &= ",tb1.J0332 as tb1_J0332"
        sql &= ",tb1.J0333 as tb1_J0333"
        sql &= ",tb1.J0411 as tb1_J0411"
        sql &= ",tb1.J0421 as tb1_J0421"
        sql &= ",tb1.J0431 as tb1_J0431"
        sql &= ",tb1.J0432 as tb1_J0432"
        sql &= ",tb1.J0433 as tb1_J0433"
        sql &= ",tb1.J0511 as tb1_J0511"
        sql &= ",tb1.J0521 as tb1_J0521"
        sql &= ",tb1.J0531 as tb1_J0531"
        sql &= ",tb1.J0532 as tb1_J0532"
        sql &= ",tb1.J0533 as tb1_J0533"
        sql &= " from JISY10A as tb1"
        ' The year filter is quoted as a string, while TCD and HCD below are spliced in unquoted
        ' as numbers.
        sql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        sql &= " " & " and" & " " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is inlined as a literal, so each branch becomes a constant test. For example,
        ' with gikbn1 = 0 the text reads "0 = 0", which keeps the HCD match, and "0= 1", which
        ' disables the master-table branch.
        sql &= " and" & " " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " " & " " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1" & " " & " and " & " " & " " & gikbn1.ToString & "= 1))"
        ' The bounds are concatenated without quotes, so the database compares HCD numerically
        ' against 1 and 299.
        sql &= " " & " and" & " " & " tb1.HCD between " & "001" & " and " & "299" & " "
        Try
            reader = db.ExecuteSql2(sql)
            If reader.HasRows = True Then
                While reader.Read()            '読み込み
                    ' Each Refer2 call builds the same NENDO/TCD/HCD condition from the current
                    ' reader row, so every lookup targets the matching record in the source table.
                    Dim tb1_J0111_0 As Decimal = Refer2("JISY07001A", "J1215", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0121_0 As Decimal = Refer2("JISY07002A", "J1191", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0131_0 As Decimal = Refer2("JISY082", "J0192", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0211_0 As Decimal = Refer2("JISY07001A", "J2215", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0221_0 As Decimal = Refer2("JISY07002A", "J2191", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0231_0 As Decimal = Refer2("JISY0822", "J0192", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0311_0 As Decimal = Refer2("JISY07002A", "J3215", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0321_0 As Decimal = Refer2("JISY07002A", "J3191", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0331_0 As Decimal = Refer2("JISY0823", "J0192", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0411_0 As Decimal = Refer2("JISY07002A", "J4215", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0421_0 As Decimal = Refer2("JISY07002A", "J4191", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0431_0 As Decimal = Refer2("JISY0824", "J0192", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0511_0 As Decimal = Refer2("JISY07002A", "J5215", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    Dim tb1_J0521_0 As Decimal = Refer2("JISY07002A", "J5191", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    ' Total of the fifth group's two parts, reused below as the denominator of
                    ' J0532.
                    Dim tb1_J0531_0 As Decimal = tb1_J0511_0 + tb1_J0521_0
                    ' Sums the J0192 figures from JISY082, JISY0822, JISY0823 and JISY0824, giving
                    ' the numerator of J0532.
                    Dim tb1_J0533_0 As Decimal = tb1_J0131_0 + tb1_J0231_0 + tb1_J0331_0 + tb1_J0431_0
                    Dim sql2 As String
                    sql2 = "UPDATE JISY10A SET "
                    sql2 += " J0111 =  " & tb1_J0111_0
                    sql2 += ",J0121 =  " & tb1_J0121_0
                    ' In each group the *31 column gets the sum of its *11 and *21 parts. The *33
                    ' column instead gets the J0192 figure looked up earlier, and the *32 column
                    ' gets that table's J0193 read here.
                    sql2 += ",J0131 =  " & CDec(tb1_J0111_0 + tb1_J0121_0)
                    sql2 += ",J0132 =  " & Refer2("JISY082", "J0193", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    sql2 += ",J0133 =  " & tb1_J0131_0
                    sql2 += ",J0211 =  " & tb1_J0211_0
                    sql2 += ",J0221 =  " & tb1_J0221_0
                    sql2 += ",J0231 =  " & CDec(tb1_J0211_0 + tb1_J0221_0)
                    sql2 += ",J0232 =  " & Refer2("JISY0822", "J0193", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    sql2 += ",J0233 =  " & tb1_J0231_0
                    sql2 += ",J0311 =  " & tb1_J0311_0
                    sql2 += ",J0321 =  " & tb1_J0321_0
                    sql2 += ",J0331 =  " & CDec(tb1_J0311_0 + tb1_J0321_0)
                    sql2 += ",J0332 =  " & Refer2("JISY0823", "J0193", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    sql2 += ",J0333 =  " & tb1_J0331_0
                    sql2 += ",J0411 =  " & tb1_J0411_0
                    sql2 += ",J0421 =  " & tb1_J0421_0
                    sql2 += ",J0431 =  " & tb1_J0411_0 + tb1_J0421_0
                    sql2 += ",J0432 =  " & Refer2("JISY0824", "J0193", "NENDO = '" & reader.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader.Item("tb1_TCD") & " And " & "HCD" & " = " & reader.Item("tb1_HCD"), "")
                    sql2 += ",J0433 =  " & tb1_J0431_0
                    sql2 += ",J0511 =  " & tb1_J0511_0
                    sql2 += ",J0521 =  " & tb1_J0521_0
                    sql2 += ",J0531 =  " & tb1_J0511_0 + tb1_J0521_0
                    ' Guards against division by zero by writing 0 when J0531 is 0. Otherwise the
                    ' ratio is rounded through cm.Round with arguments 8 and 0. For example, J0533
                    ' = 300 and J0531 = 1200 give 0.25.
                    sql2 += ",J0532 =  " & If(CDec(tb1_J0531_0) = 0, 0, cm.Round(CDec(tb1_J0533_0) / CDec(tb1_J0531_0), 8, 0))
                    sql2 += ",J0533 =  " & CDec(tb1_J0131_0 + tb1_J0231_0 + tb1_J0331_0 + tb1_J0431_0)
                    ' The WHERE uses the PKSEQ read in this same iteration, so each UPDATE
                    ' rewrites exactly the row the reader just returned.
                    sql2 += " where PKSEQ = " & reader.Item("tb1_PKSEQ") & ";"
                    ' Runs while the reader is still open, so each update is issued before the
                    ' next row is read.
                    db.ExecuteSql(sql2)
                End While
            End If
            ' Also reached when the select returns no rows, so an empty selection still counts as
            ' success.
            success = True
        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original as the inner
            ' exception. Any updates already executed for earlier rows are not undone here.
            Throw New Exception("J09005更 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released even when a lookup or an
            ' update throws partway through the loop.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try

        Return success
    End Function
End Class
