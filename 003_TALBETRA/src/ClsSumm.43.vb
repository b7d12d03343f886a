' Writes total rows into JISY10公 for one year and one TCD, and clears that table by DIV. The two
' 公集1 methods sum JISY10 over bodies 001 to 299 flagged with J_ADD = 1 in 報告マスタ. They add figures
' read from earlier 公 tables through Refer2, then delete and reinsert the HCD 999 row. The 公集0
' methods delete every row of one DIV for the year. All of them read the shared fields gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, the 公集1 pair also gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, so the caller must set these first, and
' each rethrows failures with its own name prefixed to the message.
Partial Public Class ClsSumm
    '　2015/04/09
    Public Function J09002公集1() As Boolean
        ' Builds the DIV 01 summary row for one year and TCD. It sums the flagged bodies' JISY10
        ' records and adds figures from earlier summary tables, then replaces the previous row.
        ' It returns True or throws; it never returns False.
        Dim rcd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim Success As Boolean = False
        ' Sets the shared gchkkey from the year of gﾈﾝﾄﾞ, six zeros, then TCD in 2 digits, HCD in
        ' 3 and DIV in 2. For TCD 5, HCD 12 and DIV 1 the part after the zeros is 0501201, making
        ' 17 characters in all. The HCD used here is the global body number, not the 999 written
        ' into the row.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        Dim t As String
        Dim s As String
        Dim x As String
        '削除関連
        s = "delete from JISY10公"
        ' The delete and the inserted row both use gdiv, while the select below is fixed to DIV
        ' 01, so gdiv must be 1 for the replaced row to match the data it was summed from.
        s = s & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & " and div = " & gdiv & ";"
        t = "select "
        t += " NENDO as tb1_NENDO "
        t += ",TCD   as tb1_TCD "
        t += ",sum(J0211) as tb1_J0211"
        t += ",sum(J0221) as tb1_J0221"
        t += ",sum(J0261) as tb1_J0261"

        t += ",sum(J0311) as tb1_J0311"
        t += ",sum(J0321) as tb1_J0321"
        t += ",sum(J0361) as tb1_J0361"
        t += ",sum(J0511) as tb1_J0511"
        t += ",sum(J0521) as tb1_J0521"
        t += " from JISY10 as tb1"
        t += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        t += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        t += "  and  tb1.HCD between 001 and 299 "
        t += " and  tb1.DIV = 01 "
        '検索条件2
        t += " and  " & " (select J_ADD from 報告マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = " & 1
        ' NENDO and TCD are both fixed by the where clause, so the grouping gives at most one row,
        ' which is why a single Read is enough below.
        t += " group by nendo, tcd"
        t += ";"
        Try
            ' The delete runs after the sums have been read, just before the insert. If no body
            ' qualifies, the old row is still removed and no new row is written.
            rcd = db.ExecuteSql2(t)

            If rcd.HasRows Then
                rcd.Read()

                '算出
                Dim j0161 As Decimal
                Dim j0162 As Decimal
                ' These Refer2 filters use the global gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, not 999 or the 001 to 299
                ' range that was summed.
                j0161 = Refer2("JISY06公", "J0151-J0154" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01", "")
                j0162 = Refer2("JISY06公", "J0162" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 01", "")
                '欠席者
                Dim j0211 As Decimal = rcd("tb1_J0211")
                Dim j0221 As Decimal = rcd("tb1_J0221")
                ' Unlike the JISY06公 lookups above, these two tables are filtered with no DIV
                ' condition.
                Dim j0231 As Decimal = cm.Round(Refer2("JISY0812A公", "J0193" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                Dim j0232 As Decimal = Refer2("JISY0812A公", "J0192" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                '在籍者
                Dim j0261 As Decimal = rcd("tb1_J0261")
                Dim j0311 As Decimal = rcd("tb1_J0311")
                Dim j0321 As Decimal = rcd("tb1_J0321")
                Dim j0331 As Decimal = cm.Round(Refer2("JISY08A公", "J0193" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                Dim j0332 As Decimal = Refer2("JISY08A公", "J0192" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                Dim j0361 As Decimal = rcd("tb1_J0361")
                Dim j0511 As Decimal = rcd("tb1_J0511")
                Dim j0521 As Decimal = rcd("tb1_J0521")
                Dim j0262 As Decimal
                Dim j0362 As Decimal
                ' Both values take 32 percent of their count before cm.Round with arguments 0 and
                ' 1. For j0261 = 250 that is 250 * 32 / 100 = 80, already whole.
                j0262 = cm.Round(j0261 * 32 / 100, 0, 1)
                j0362 = cm.Round(j0361 * 32 / 100, 0, 1)
                ' j0531 combines the J0511 and J0521 sums and j0533 combines the J0192 values of
                ' both lookup tables; together they give the ratio below.
                Dim j0531 As Decimal = j0511 + j0521
                Dim j0533 As Decimal = j0232 + j0332
                ' Values bind by position, so the value list must keep the same order and the same
                ' count as this column list, 32 entries.
                x = "insert into JISY10公("
                x += "  NENDO"
                x += " ,TUKI"
                x += " ,TCD"
                x += " ,HCD"
                x += " ,DIV"
                x += " ,CHKKEY"
                x += " ,J0051"
                x += " ,J0061"
                x += " ,J0071"

                x += " ,J0211"
                x += " ,J0221"
                x += " ,J0231"
                x += " ,J0232"
                x += " ,J0233"

                x += " ,J0261"
                x += " ,J0262"
                x += " ,J0311"
                x += " ,J0321"
                x += " ,J0331"
                x += " ,J0332"
                x += " ,J0333"

                x += " ,J0361"
                x += " ,J0362"
                x += " ,J0511"
                x += " ,J0521"
                x += " ,J0531"
                x += " ,J0532"
                x += " ,J0533"

                x += " ,J0561"
                x += " ,J0562"

                x += " ,SEL"
                x += " ,CDATE"
                x += ")"
                x += " values("
                'NENDO
                x += " '" & rcd("tb1_NENDO") & "'"
                x += ",null"
                '　TCD
                x += "," & rcd("tb1_TCD")
                ' 999 marks the total row in place of a single body's HCD. The delete above
                ' matches 999 and gdiv, so a rerun replaces this row.
                x += "," & 999
                '　DIV
                x += "," & gdiv
                x += ",'" & gchkkey & "'"
                x += "," & j0161
                x += "," & j0162
                ' & binds looser than +, so this appends the numeric sum, for example 7 for j0161
                ' = 3 and j0162 = 4. By position these three values fill J0051, J0061 and J0071.
                x += "," & j0161 + j0162
                x += "," & j0211
                x += "," & j0221
                ' By position J0231 receives this sum, and j0231 and j0232 then fill J0232 and
                ' J0233.
                x += "," & j0211 + j0221

                x += "," & j0231
                x += "," & j0232

                x += "," & j0261
                x += "," & j0262
                x += "," & j0311
                x += "," & j0321
                ' J0331 receives this sum, and j0331 and j0332 then fill J0332 and J0333.
                x += "," & j0311 + j0321
                x += "," & j0331
                x += "," & j0332

                x += "," & j0361
                x += "," & j0362
                x += "," & j0511
                x += "," & j0521
                x += "," & j0531

                '欠席比率
                x += "," & If(j0531 = 0, 0, cm.Round(j0533 / j0531, 8, 0))
                x += "," & j0533

                ' J0561 and J0562 take the combined J0261/J0361 and J0262/J0362 figures.
                x += "," & j0261 + j0361
                x += "," & j0262 + j0362

                x += "," & 0 'SEL
                ' CDATE gets the local time at the moment the statement is built, quoted as text.
                x += "," & "'" & Now & "'"
                x += ");"
                ' The reader is still open while both statements run; it is disposed only in
                ' Finally.
                db.ExecuteSql(s)
                db.ExecuteSql(x)
            Else
                db.ExecuteSql(s)
            End If
            Success = True

        Catch ex As Exception
            ' Errors from the select, the lookups, the delete or the insert all surface here with
            ' the method name prefixed and the original kept as the inner exception.
            Throw New Exception("J09002公集1 " & ex.Message, ex)
        Finally
            ' Runs on every path, so the reader is closed even when a statement throws.
            If rcd IsNot Nothing Then rcd.Dispose()
        End Try

        Return Success
    End Function
    '　2015/04/09
    Public Function J09003公集0() As Boolean
        ' Deletes every DIV 02 row of the year in JISY10公 across all TCDs and HCDs, including the
        ' HCD 999 row that J09003公集1 writes. It returns True or throws.
        Dim Success As Boolean = False
        Dim s As String
        '削除関連
        s = "  Delete From JISY10公 as tb1 "
        s += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"
        ' There is no TCD condition, so this reaches beyond the single TCD that J09003公集1 works
        ' on.
        s += "  and  DIV = 02 "
        Try
            db.ExecuteSql(s) '削除
            Success = True

        Catch ex As Exception
            Throw New Exception("J09003公集0 " & ex.Message, ex)
        End Try

        Return Success
    End Function
    '　2015/04/09
    Public Function J09003公集1() As Boolean
        ' Builds the DIV 02 summary row in the same way as J09002公集1: sum the flagged bodies, add
        ' figures from earlier tables, delete the old row and insert one row with HCD 999.
        Dim rcd As System.Data.Odbc.OdbcDataReader = Nothing
        Dim Success As Boolean = False
        ' Same key layout as in J09002公集1, with gdiv in the last two digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        Dim t As String
        Dim s As String
        Dim x As String
        '削除関連
        s = "delete from JISY10公"
        ' The select is fixed to DIV 02 while this delete and the new row use gdiv, so gdiv must
        ' be 2 for them to match.
        s = s & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & " and div = " & gdiv & ";"
        t = "select "
        t += " NENDO as tb1_NENDO "
        t += ",TCD   as tb1_TCD "
        t += ",sum(J0111) as tb1_J0111"
        t += ",sum(J0121) as tb1_J0121"

        t += ",sum(J0211) as tb1_J0211"
        t += ",sum(J0221) as tb1_J0221"

        t += ",sum(J0311) as tb1_J0311"
        t += ",sum(J0321) as tb1_J0321"

        t += ",sum(J0411) as tb1_J0411"
        t += ",sum(J0421) as tb1_J0421"

        t += ",sum(J0511) as tb1_J0511"
        t += ",sum(J0521) as tb1_J0521"
        t += " from JISY10 as tb1"
        t += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        t += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        t += "  and  tb1.HCD between 001 and 299 "
        t += " and  tb1.DIV = 02 "
        '検索条件2
        t += " and  " & " (select J_ADD from 報告マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = " & 1

        t += " group by nendo, tcd"
        t += ";"
        Try
            ' The filters are those of J09002公集1 apart from the DIV and the columns summed: five
            ' pairs, from J0111/J0121 through J0511/J0521.
            rcd = db.ExecuteSql2(t)

            If rcd.HasRows Then
                rcd.Read()
                '合計
                Dim j0211 As Decimal = rcd("tb1_J0111")
                Dim j0221 As Decimal = rcd("tb1_J0121")
                ' Each group pairs with its own earlier table, JISY092公, JISY0922公, JISY0932公 and
                ' JISY093公, each read for J0193 and J0192 with no DIV condition.
                Dim j0231 As Decimal = cm.Round(Refer2("JISY092公", "J0193" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                Dim j0232 As Decimal = Refer2("JISY092公", "J0192" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                '欠席者
                Dim j0311 As Decimal = rcd("tb1_J0211")
                Dim j0321 As Decimal = rcd("tb1_J0221")
                Dim j0331 As Decimal = cm.Round(Refer2("JISY0922公", "J0193" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                Dim j0332 As Decimal = Refer2("JISY0922公", "J0192" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                '在籍者
                Dim j0411 As Decimal = rcd("tb1_J0311")
                Dim j0421 As Decimal = rcd("tb1_J0321")
                Dim j0431 As Decimal = cm.Round(Refer2("JISY0932公", "J0193" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                Dim j0432 As Decimal = Refer2("JISY0932公", "J0192" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                '一般生徒
                Dim j0511 As Decimal = rcd("tb1_J0411")
                Dim j0521 As Decimal = rcd("tb1_J0421")
                Dim j0531 As Decimal = cm.Round(Refer2("JISY093公", "J0193" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                Dim j0532 As Decimal = Refer2("JISY093公", "J0192" _
                                        , "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")
                '一般生徒人口
                Dim j0533 As Decimal = rcd("tb1_J0511")
                Dim j0551 As Decimal = rcd("tb1_J0521")
                '欠席
                Dim j0541 As Decimal = j0533 + j0551
                Dim j0561 As Decimal = j0232 + j0332 + j0432 + j0532
                ' The column list has 33 entries. By position each of the first four groups gets
                ' its two sums, their total and its two lookups. The J0511 group gets j0533,
                ' j0551, j0541, the ratio and j0561.
                x = "insert into JISY10公("
                x += "  NENDO"
                x += " ,TUKI"
                x += " ,TCD"
                x += " ,HCD"
                x += " ,DIV"
                x += " ,CHKKEY"
                x += " ,J0111"
                x += " ,J0121"
                x += " ,J0131"
                x += " ,J0132"
                x += " ,J0133"

                x += " ,J0211"
                x += " ,J0221"
                x += " ,J0231"
                x += " ,J0232"
                x += " ,J0233"

                x += " ,J0311"
                x += " ,J0321"
                x += " ,J0331"
                x += " ,J0332"
                x += " ,J0333"

                x += " ,J0411"
                x += " ,J0421"
                x += " ,J0431"
                x += " ,J0432"
                x += " ,J0433"

                x += " ,J0511"
                x += " ,J0521"
                x += " ,J0531"
                x += " ,J0532"
                x += " ,J0533"

                x += " ,SEL"
                x += " ,CDATE"
                x += ")"
                x += " values("
                'NENDO
                x += " '" & rcd("tb1_NENDO") & "'"
                x += ",null"
                '　TCD
                x += "," & rcd("tb1_TCD")
                x += "," & 999
                '　DIV
                x += "," & gdiv
                x += ",'" & gchkkey & "'"
                x += "," & j0211
                x += "," & j0221
                x += "," & j0211 + j0221
                x += "," & j0231
                x += "," & j0232

                x += "," & j0311
                x += "," & j0321
                x += "," & j0311 + j0321
                x += "," & j0331
                x += "," & j0332

                x += "," & j0411
                x += "," & j0421
                x += "," & j0411 + j0421
                x += "," & j0431
                x += "," & j0432

                x += "," & j0511
                x += "," & j0521
                x += "," & j0511 + j0521
                x += "," & j0531
                x += "," & j0532

                x += "," & j0533
                x += "," & j0551
                x += "," & j0541
                '欠席比率
                x += "," & If(j0541 = 0, 0, cm.Round(j0561 / j0541, 8, 0))
                x += "," & j0561

                x += "," & 0 'SEL
                x += "," & "'" & Now & "'"
                x += ");"
                db.ExecuteSql(s)
                db.ExecuteSql(x)
            Else
                db.ExecuteSql(s)
            End If
            Success = True

        Catch ex As Exception
            Throw New Exception("J09003公集1 " & ex.Message, ex)
        Finally
            If rcd IsNot Nothing Then rcd.Dispose()
        End Try

        Return Success
    End Function
    '　2015/04/09
    Public Function J09004公集0() As Boolean
        ' Deletes every DIV 03 row of the year in JISY10公, with no TCD or HCD condition. It
        ' returns True or throws, wrapping any error with its name.
        Dim Success As Boolean = False
        Dim s As String
        '削除関連
        s = "  Delete From JISY10公 as tb1 "
        s += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"
        s += "  and  DIV = 03 "
        Try
            db.ExecuteSql(s) '削除
            Success = True

        Catch ex As Exception
            Throw New Exception("J09004公集0 " & ex.Message, ex)
        End Try

        Return Success
    End Function
End Class
