' Builds a prefecture-wide total row for one year. It sums the J columns of JISNC11A over the
' units with HCD 1–887 whose 報告マスタ entry has J_ADD = 1, derives balance and subtotal columns from
' those sums, and writes them to JBNC11A as one row with HCD 0 and DIV 03. The year and TCD come
' from the shared values gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which must be set before the call, and all SQL
' goes through db. On success, any earlier HCD-0 row for that year and TCD is deleted whether or
' not a new one is written, so each run replaces the previous total.
Partial Public Class ClsSumm
    ''' <summary>
    ''' JBC11３A　年集計_別表３A行政サービス実施コスト計算書（法人単位）
    ''' </summary>
    Public Function JBC11集3A() As Boolean
        Dim dbdr As Odbc.OdbcDataReader = Nothing
        ' Stays False only until the Try block finishes, and every failure is rethrown, so a
        ' caller sees either True or an exception.
        Dim bRtn As Boolean = False
        Dim strSql2 As String
        Dim strSql_del As String
        Dim strSql_sel As String
        Dim hcd As String
        ' This value goes into the DIV column of the inserted row, not into HCD; the HCD written
        ' is 0.
        hcd = "03"

        Dim sUriageCHK As String
        ' Key for the CHKKEY column: the year part of gﾈﾝﾄﾞ as four digits, six zeros, the TCD
        ' padded to two digits, then 00003. For example, year 2021 and TCD 7 give "2021" &
        ' "000000" & "07" & "00003" = "20210000000700003".
        sUriageCHK = CStr(gﾈﾝﾄﾞ.ToString("yyyy")) & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "00003"

        strSql_del = "delete from JBNC11A"
        ' Filters only on year, TCD and HCD 0 (000 is the number 0), so it removes every HCD-0 row
        ' for that year and TCD, whatever its DIV value.
        strSql_del = strSql_del & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = 000;"
        strSql_sel = ""
        ' Both NENDO and TCD are fixed by the WHERE clause and also form the GROUP BY, so the
        ' query returns at most one row, the total over all qualifying units.
        strSql_sel = strSql_sel & "select "
        strSql_sel = strSql_sel & " NENDO as tb1_NENDO "
        strSql_sel = strSql_sel & ",TCD   as tb1_TCD "
        strSql_sel = strSql_sel & ",sum(J1101) as tb1_J1101"
        strSql_sel = strSql_sel & ",sum(J1102) as tb1_J1102"
        strSql_sel = strSql_sel & ",sum(J1106) as tb1_J1106"
        strSql_sel = strSql_sel & ",sum(J1111) as tb1_J1111"
        strSql_sel = strSql_sel & ",sum(J1112) as tb1_J1112"
        strSql_sel = strSql_sel & ",sum(J1116) as tb1_J1116"
        strSql_sel = strSql_sel & ",sum(J1121) as tb1_J1121"
        strSql_sel = strSql_sel & ",sum(J1122) as tb1_J1122"
        strSql_sel = strSql_sel & ",sum(J1126) as tb1_J1126"
        strSql_sel = strSql_sel & ",sum(J1131) as tb1_J1131"
        strSql_sel = strSql_sel & ",sum(J1132) as tb1_J1132"
        strSql_sel = strSql_sel & ",sum(J1136) as tb1_J1136"

        ' The 603x group has no first column here. J6032 and J6036 are summed, but the derived and
        ' subtotal columns treat its first value as 0.
        strSql_sel = strSql_sel & ",sum(J6011) as tb1_J6011"
        strSql_sel = strSql_sel & ",sum(J6012) as tb1_J6012"
        strSql_sel = strSql_sel & ",sum(J6016) as tb1_J6016"
        strSql_sel = strSql_sel & ",sum(J6021) as tb1_J6021"
        strSql_sel = strSql_sel & ",sum(J6022) as tb1_J6022"
        strSql_sel = strSql_sel & ",sum(J6026) as tb1_J6026"
        strSql_sel = strSql_sel & ",sum(J6032) as tb1_J6032"
        strSql_sel = strSql_sel & ",sum(J6036) as tb1_J6036"

        strSql_sel = strSql_sel & ",sum(J6061) as tb1_J6061"
        strSql_sel = strSql_sel & ",sum(J6062) as tb1_J6062"
        strSql_sel = strSql_sel & ",sum(J6066) as tb1_J6066"

        strSql_sel = strSql_sel & ",sum(J6081) as tb1_J6081"
        strSql_sel = strSql_sel & ",sum(J6082) as tb1_J6082"
        strSql_sel = strSql_sel & ",sum(J6086) as tb1_J6086"

        strSql_sel = strSql_sel & ",sum(J7011) as tb1_J7011"
        strSql_sel = strSql_sel & ",sum(J7012) as tb1_J7012"
        strSql_sel = strSql_sel & ",sum(J7016) as tb1_J7016"
        strSql_sel = strSql_sel & ",sum(J7021) as tb1_J7021"
        strSql_sel = strSql_sel & ",sum(J7022) as tb1_J7022"
        strSql_sel = strSql_sel & ",sum(J7026) as tb1_J7026"
        strSql_sel = strSql_sel & ",sum(J7032) as tb1_J7032"
        strSql_sel = strSql_sel & ",sum(J7036) as tb1_J7036"

        strSql_sel = strSql_sel & ",sum(J7061) as tb1_J7061"
        strSql_sel = strSql_sel & ",sum(J7062) as tb1_J7062"
        strSql_sel = strSql_sel & ",sum(J7066) as tb1_J7066"

        strSql_sel = strSql_sel & ",sum(J7081) as tb1_J7081"
        strSql_sel = strSql_sel & ",sum(J7082) as tb1_J7082"
        strSql_sel = strSql_sel & ",sum(J7086) as tb1_J7086"


        strSql_sel = strSql_sel & " from JISNC11A as tb1"
        ' HCD 0 and codes above 887 are left out, so the HCD-0 total row this method writes is
        ' never summed into itself. The correlated subquery keeps a unit only when its 報告マスタ row
        ' has J_ADD = 1; a unit with no master row compares NULL to 1 and is excluded.
        strSql_sel = strSql_sel & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD between 001 and 887  and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 group by nendo, tcd;"

        Try
            '----SELECT-INSERT実行------
            dbdr = db.ExecuteSql2(strSql_sel)
            ' When no unit qualifies, the delete below still runs, no row is inserted, and the
            ' method returns True.
            If dbdr.HasRows Then
                ' A single Read is enough because the query yields at most one row.
                dbdr.Read()

                ' SUM is NULL when every value in the group is NULL. CDec throws on DBNull, so
                ' such a column fails the whole run, before the delete.
                Dim tb1_J1101 As Decimal = CDec(dbdr("tb1_J1101"))
                Dim tb1_J1102 As Decimal = CDec(dbdr("tb1_J1102"))
                Dim tb1_J1106 As Decimal = CDec(dbdr("tb1_J1106"))
                Dim tb1_J1111 As Decimal = CDec(dbdr("tb1_J1111"))
                Dim tb1_J1112 As Decimal = CDec(dbdr("tb1_J1112"))
                Dim tb1_J1116 As Decimal = CDec(dbdr("tb1_J1116"))
                Dim tb1_J1121 As Decimal = CDec(dbdr("tb1_J1121"))
                Dim tb1_J1122 As Decimal = CDec(dbdr("tb1_J1122"))
                Dim tb1_J1126 As Decimal = CDec(dbdr("tb1_J1126"))
                Dim tb1_J1131 As Decimal = CDec(dbdr("tb1_J1131"))
                Dim tb1_J1132 As Decimal = CDec(dbdr("tb1_J1132"))
                Dim tb1_J1136 As Decimal = CDec(dbdr("tb1_J1136"))

                Dim tb1_J6011 As Decimal = CDec(dbdr("tb1_J6011"))
                Dim tb1_J6012 As Decimal = CDec(dbdr("tb1_J6012"))
                Dim tb1_J6016 As Decimal = CDec(dbdr("tb1_J6016"))
                Dim tb1_J6021 As Decimal = CDec(dbdr("tb1_J6021"))
                Dim tb1_J6022 As Decimal = CDec(dbdr("tb1_J6022"))
                Dim tb1_J6026 As Decimal = CDec(dbdr("tb1_J6026"))
                Dim tb1_J6032 As Decimal = CDec(dbdr("tb1_J6032"))
                Dim tb1_J6036 As Decimal = CDec(dbdr("tb1_J6036"))
                Dim tb1_J6061 As Decimal = CDec(dbdr("tb1_J6061"))
                Dim tb1_J6062 As Decimal = CDec(dbdr("tb1_J6062"))
                Dim tb1_J6066 As Decimal = CDec(dbdr("tb1_J6066"))
                Dim tb1_J6081 As Decimal = CDec(dbdr("tb1_J6081"))
                Dim tb1_J6082 As Decimal = CDec(dbdr("tb1_J6082"))
                Dim tb1_J6086 As Decimal = CDec(dbdr("tb1_J6086"))
                Dim tb1_J7011 As Decimal = CDec(dbdr("tb1_J7011"))
                Dim tb1_J7012 As Decimal = CDec(dbdr("tb1_J7012"))
                Dim tb1_J7016 As Decimal = CDec(dbdr("tb1_J7016"))
                Dim tb1_J7021 As Decimal = CDec(dbdr("tb1_J7021"))
                Dim tb1_J7022 As Decimal = CDec(dbdr("tb1_J7022"))
                Dim tb1_J7026 As Decimal = CDec(dbdr("tb1_J7026"))
                Dim tb1_J7032 As Decimal = CDec(dbdr("tb1_J7032"))
                Dim tb1_J7036 As Decimal = CDec(dbdr("tb1_J7036"))
                Dim tb1_J7061 As Decimal = CDec(dbdr("tb1_J7061"))
                Dim tb1_J7062 As Decimal = CDec(dbdr("tb1_J7062"))
                Dim tb1_J7066 As Decimal = CDec(dbdr("tb1_J7066"))
                Dim tb1_J7081 As Decimal = CDec(dbdr("tb1_J7081"))
                Dim tb1_J7082 As Decimal = CDec(dbdr("tb1_J7082"))
                Dim tb1_J7086 As Decimal = CDec(dbdr("tb1_J7086"))

                ' Derived balance of each group (first minus second minus sixth column). These
                ' locals exist only to build JB6093 and JB7093 below; the per-group balance
                ' columns repeat the same arithmetic inline.
                Dim J6091 As Decimal = (tb1_J6011 - tb1_J6012 - tb1_J6016)
                ' With no first column in the 603x group, its balance is the negated sum of the
                ' other two. For example, J6032 = 40 and J6036 = 10 give -50.
                Dim J6092 As Decimal = (0 - tb1_J6032 - tb1_J6036)
                Dim J6093 As Decimal = (tb1_J6061 - tb1_J6062 - tb1_J6066)
                Dim J6096 As Decimal = (tb1_J6081 - tb1_J6082 - tb1_J6086)
                Dim J7091 As Decimal = (tb1_J7011 - tb1_J7012 - tb1_J7016)
                Dim J7092 As Decimal = (0 - tb1_J7032 - tb1_J7036)
                Dim J7093 As Decimal = (tb1_J7061 - tb1_J7062 - tb1_J7066)
                Dim J7096 As Decimal = (tb1_J7081 - tb1_J7082 - tb1_J7086)


                ' The column list and the values list further down must stay in the same order.
                ' Both have 68 entries: 6 key columns, 16 for the 11xx groups, 23 for 60xx and 23
                ' for 70xx.
                strSql2 = "insert into JBNC11A("
                strSql2 = strSql2 & "  NENDO"
                strSql2 = strSql2 & " ,TUKI"
                strSql2 = strSql2 & " ,TCD"
                strSql2 = strSql2 & " ,HCD"
                strSql2 = strSql2 & " ,DIV"
                strSql2 = strSql2 & " ,CHKKEY"

                strSql2 = strSql2 & " ,JB1101"
                strSql2 = strSql2 & " ,JB1102"
                strSql2 = strSql2 & " ,JB1103"
                strSql2 = strSql2 & " ,JB1106"
                strSql2 = strSql2 & " ,JB1111"
                strSql2 = strSql2 & " ,JB1112"
                strSql2 = strSql2 & " ,JB1113"
                strSql2 = strSql2 & " ,JB1116"
                strSql2 = strSql2 & " ,JB1121"
                strSql2 = strSql2 & " ,JB1122"
                strSql2 = strSql2 & " ,JB1123"
                strSql2 = strSql2 & " ,JB1126"
                strSql2 = strSql2 & " ,JB1131"
                strSql2 = strSql2 & " ,JB1132"
                strSql2 = strSql2 & " ,JB1133"
                strSql2 = strSql2 & " ,JB1136"

                strSql2 = strSql2 & " ,JB6011"
                strSql2 = strSql2 & " ,JB6012"
                strSql2 = strSql2 & " ,JB6013"
                strSql2 = strSql2 & " ,JB6016"
                strSql2 = strSql2 & " ,JB6021"
                strSql2 = strSql2 & " ,JB6022"
                strSql2 = strSql2 & " ,JB6023"
                strSql2 = strSql2 & " ,JB6026"
                strSql2 = strSql2 & " ,JB6032"
                strSql2 = strSql2 & " ,JB6033"
                strSql2 = strSql2 & " ,JB6036"
                strSql2 = strSql2 & " ,JB6061"
                strSql2 = strSql2 & " ,JB6062"
                strSql2 = strSql2 & " ,JB6063"
                strSql2 = strSql2 & " ,JB6066"
                strSql2 = strSql2 & " ,JB6081"
                strSql2 = strSql2 & " ,JB6082"
                strSql2 = strSql2 & " ,JB6083"
                strSql2 = strSql2 & " ,JB6086"
                strSql2 = strSql2 & " ,JB6091"
                strSql2 = strSql2 & " ,JB6092"
                strSql2 = strSql2 & " ,JB6093"
                strSql2 = strSql2 & " ,JB6096"

                strSql2 = strSql2 & " ,JB7011"
                strSql2 = strSql2 & " ,JB7012"
                strSql2 = strSql2 & " ,JB7013"
                strSql2 = strSql2 & " ,JB7016"
                strSql2 = strSql2 & " ,JB7021"
                strSql2 = strSql2 & " ,JB7022"
                strSql2 = strSql2 & " ,JB7023"
                strSql2 = strSql2 & " ,JB7026"
                strSql2 = strSql2 & " ,JB7032"
                strSql2 = strSql2 & " ,JB7033"
                strSql2 = strSql2 & " ,JB7036"
                strSql2 = strSql2 & " ,JB7061"
                strSql2 = strSql2 & " ,JB7062"
                strSql2 = strSql2 & " ,JB7063"
                strSql2 = strSql2 & " ,JB7066"
                strSql2 = strSql2 & " ,JB7081"
                strSql2 = strSql2 & " ,JB7082"
                strSql2 = strSql2 & " ,JB7083"
                strSql2 = strSql2 & " ,JB7086"
                strSql2 = strSql2 & " ,JB7091"
                strSql2 = strSql2 & " ,JB7092"
                strSql2 = strSql2 & " ,JB7093"
                strSql2 = strSql2 & " ,JB7096"
                strSql2 = strSql2 & ")"
                strSql2 = strSql2 & " values("
                ' NENDO and TCD are read back from the result row. They equal the filter values,
                ' because those were the grouping keys.
                strSql2 += " '" & dbdr("tb1_NENDO") & "'"
                ' TUKI is left null because the row holds a yearly total, not a monthly one.
                strSql2 = strSql2 & ",null"
                strSql2 += "," & dbdr("tb1_TCD")
                strSql2 = strSql2 & "," & 0
                strSql2 = strSql2 & "," & hcd
                ' CHKKEY is the only text value besides NENDO, so it is the only other one wrapped
                ' in quotes.
                strSql2 = strSql2 & ",'" & sUriageCHK & "'"
                strSql2 = strSql2 & "," & tb1_J1101
                strSql2 = strSql2 & "," & tb1_J1102
                ' Each third column of a group is first − second − sixth. For example, J1101 =
                ' 1000, J1102 = 300 and J1106 = 200 give JB1103 = 500.
                strSql2 = strSql2 & "," & (tb1_J1101 - tb1_J1102 - tb1_J1106)
                strSql2 = strSql2 & "," & tb1_J1106
                strSql2 = strSql2 & "," & tb1_J1111
                strSql2 = strSql2 & "," & tb1_J1112
                strSql2 = strSql2 & "," & (tb1_J1111 - tb1_J1112 - tb1_J1116)
                strSql2 = strSql2 & "," & tb1_J1116
                strSql2 = strSql2 & "," & tb1_J1121
                strSql2 = strSql2 & "," & tb1_J1122
                strSql2 = strSql2 & "," & (tb1_J1121 - tb1_J1122 - tb1_J1126)
                strSql2 = strSql2 & "," & tb1_J1126
                strSql2 = strSql2 & "," & tb1_J1131
                strSql2 = strSql2 & "," & tb1_J1132
                strSql2 = strSql2 & "," & (tb1_J1131 - tb1_J1132 - tb1_J1136)
                strSql2 = strSql2 & "," & tb1_J1136

                strSql2 = strSql2 & "," & tb1_J6011
                strSql2 = strSql2 & "," & tb1_J6012
                strSql2 = strSql2 & "," & (tb1_J6011 - tb1_J6012 - tb1_J6016)
                strSql2 = strSql2 & "," & tb1_J6016
                strSql2 = strSql2 & "," & tb1_J6021
                strSql2 = strSql2 & "," & tb1_J6022
                strSql2 = strSql2 & "," & (tb1_J6021 - tb1_J6022 - tb1_J6026)
                strSql2 = strSql2 & "," & tb1_J6026
                strSql2 = strSql2 & "," & tb1_J6032
                ' JB6033 matches the J6092 local: 0 − J6032 − J6036.
                strSql2 = strSql2 & "," & (0 - tb1_J6032 - tb1_J6036)
                strSql2 = strSql2 & "," & tb1_J6036
                strSql2 = strSql2 & "," & tb1_J6061
                strSql2 = strSql2 & "," & tb1_J6062
                strSql2 = strSql2 & "," & (tb1_J6061 - tb1_J6062 - tb1_J6066)
                strSql2 = strSql2 & "," & tb1_J6066
                strSql2 = strSql2 & "," & tb1_J6081
                strSql2 = strSql2 & "," & tb1_J6082
                strSql2 = strSql2 & "," & (tb1_J6081 - tb1_J6082 - tb1_J6086)
                strSql2 = strSql2 & "," & tb1_J6086
                ' In VB, + binds tighter than &, so the three decimals are added before the result
                ' is appended. JB6091 sums the first columns of the 601x, 606x and 608x groups;
                ' the 602x group is not part of any subtotal, and 603x has no first column.
                strSql2 = strSql2 & "," & tb1_J6011 + tb1_J6061 + tb1_J6081
                ' JB6092 sums the second columns of 601x, 603x, 606x and 608x, again leaving out
                ' 602x.
                strSql2 = strSql2 & "," & tb1_J6012 + tb1_J6032 + tb1_J6062 + tb1_J6082
                ' The sum of the four group balances equals JB6091 − JB6092 − JB6096. For example,
                ' balances of 500, −50, 0 and 20 give 470.
                strSql2 = strSql2 & "," & J6091 + J6092 + J6093 + J6096
                ' JB6096 sums the sixth columns of the same four groups as JB6092.
                strSql2 = strSql2 & "," & tb1_J6016 + tb1_J6036 + tb1_J6066 + tb1_J6086

                strSql2 = strSql2 & "," & tb1_J7011
                strSql2 = strSql2 & "," & tb1_J7012
                strSql2 = strSql2 & "," & (tb1_J7011 - tb1_J7012 - tb1_J7016)
                strSql2 = strSql2 & "," & tb1_J7016
                strSql2 = strSql2 & "," & tb1_J7021
                strSql2 = strSql2 & "," & tb1_J7022
                strSql2 = strSql2 & "," & (tb1_J7021 - tb1_J7022 - tb1_J7026)
                strSql2 = strSql2 & "," & tb1_J7026
                strSql2 = strSql2 & "," & tb1_J7032
                strSql2 = strSql2 & "," & (0 - tb1_J7032 - tb1_J7036)
                strSql2 = strSql2 & "," & tb1_J7036
                strSql2 = strSql2 & "," & tb1_J7061
                strSql2 = strSql2 & "," & tb1_J7062
                strSql2 = strSql2 & "," & (tb1_J7061 - tb1_J7062 - tb1_J7066)
                strSql2 = strSql2 & "," & tb1_J7066
                strSql2 = strSql2 & "," & tb1_J7081
                strSql2 = strSql2 & "," & tb1_J7082
                strSql2 = strSql2 & "," & (tb1_J7081 - tb1_J7082 - tb1_J7086)
                strSql2 = strSql2 & "," & tb1_J7086
                ' The 70xx subtotals follow the 60xx pattern exactly: first columns of 701x, 706x
                ' and 708x, with 702x excluded.
                strSql2 = strSql2 & "," & tb1_J7011 + tb1_J7061 + tb1_J7081
                strSql2 = strSql2 & "," & tb1_J7012 + tb1_J7032 + tb1_J7062 + tb1_J7082
                ' Sum of the J7091–J7096 balances, equal to JB7091 − JB7092 − JB7096.
                strSql2 = strSql2 & "," & J7091 + J7092 + J7093 + J7096
                strSql2 = strSql2 & "," & tb1_J7016 + tb1_J7036 + tb1_J7066 + tb1_J7086


                ' Once the statement is complete, the old total row is deleted and the new one
                ' inserted. Every conversion and calculation happens before the delete, so a
                ' failure there leaves the previous total in place.
                strSql2 = strSql2 & ");"
                '----DELETE実行------
                db.ExecuteSql(strSql_del)
                '----INSERT実行------
                db.ExecuteSql(strSql2)
            Else
                ' When no unit qualifies, the earlier total is still removed, so no stale figure
                ' stays behind for this year and TCD.
                db.ExecuteSql(strSql_del)
            End If
            '----FINISH処理------
            bRtn = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so the caller can tell which aggregation failed.
            Throw New Exception("JBC11集3A " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, releasing the reader whether or not the query or a
            ' conversion threw.
            If dbdr IsNot Nothing Then dbdr.Dispose()
        End Try
        ' Reached only when the Try block completed, so the value returned here is always True.
        Return bRtn
    End Function

End Class
