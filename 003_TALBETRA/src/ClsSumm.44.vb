' Builds prefecture-wide summary rows under HCD 999 in JISY10公 and JISY10A公, and clears year-level
' rows in JISY10A公 and JISY10B公. The summing methods read the shared globals gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, and set gchkkey from them. Each one totals the J columns
' over HCD 001 to 299 rows whose 報告マスタ.J_ADD is 1, takes per-group figures from companion 公 tables
' through Refer2, and then deletes and rewrites its 999 row through db. Any failure is rethrown
' with the method name prefixed and the original exception kept inside.
Imports System.Data.Odbc

Partial Public Class ClsSumm

    ''' <summary>
    ''' Returns True once the JISY10公 summary for the current year, prefecture and gdiv has been
    ''' rewritten; it cannot return False, because every error is rethrown.
    ''' </summary>
    Function J09004公集1() As Boolean
        Dim cn As OdbcDataReader = Nothing
        Dim ret = False

        ' 報告のリターンキー準備
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' gchkkey, set just above, goes into CHKKEY of the inserted row; for example, year 2023,
        ' prefecture 5, insurer 12 and div 3 give 20230000000501203, so the key carries
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ even though the row is stored under HCD 999.
        Dim wsql As String
        Dim wsql_i As String
        wsql = "delete from JISY10公"
        ' The delete matches hcd 999, the HCD the insert writes, so a rerun replaces the earlier
        ' summary.
        wsql = wsql & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & " and div = " & gdiv & ";"
        Dim wsql2 As String
        ' Sums only DIV 03 rows of insurers 001 to 299 whose 報告マスタ entry has J_ADD = 1, and an HCD
        ' with no master row is left out because the subquery yields null; grouping by year and
        ' prefecture gives at most one row, so a single Read is enough, and the row written later
        ' carries gdiv rather than 03.
        wsql2 = "select "
        wsql2 &= " NENDO as tb1_NENDO "
        wsql2 &= ",TCD   as tb1_TCD "
        wsql2 &= ",sum(J0211) as tb1_J0211"
        wsql2 &= ",sum(J0221) as tb1_J0221"
        wsql2 &= ",sum(J0311) as tb1_J0311"
        wsql2 &= ",sum(J0321) as tb1_J0321"
        wsql2 &= ",sum(J0511) as tb1_J0511"
        wsql2 &= ",sum(J0521) as tb1_J0521"
        wsql2 &= " from JISY10 as tb1"
        wsql2 &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        wsql2 &= "   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD between 001 and 299  and  tb1.DIV = 03 "
        wsql2 &= " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1"
        wsql2 &= " group by nendo, tcd;"
        Dim j0232 As Decimal
        Dim j0233 As Decimal
        Dim j0332 As Decimal
        Dim j0333 As Decimal
        Dim j0511 As Decimal
        Dim j0521 As Decimal
        Dim j05sum As Decimal

        Dim j0191sum As Decimal
        Dim j0211 As Decimal
        Dim j0221 As Decimal
        Dim j0311 As Decimal
        Dim j0321 As Decimal


        Try
            ' The delete runs after the sums have been read, just before the insert. If no insurer
            ' qualifies, the old summary is still removed, nothing is inserted, and the method
            ' still returns True.
            cn = db.ExecuteSql2(wsql2)
            If cn.HasRows = True Then
                cn.Read()
                j0211 = cn("tb1_J0211")
                j0221 = cn("tb1_J0221")

                ' J0232 and J0332 take J0193 from the 0923 and 0933 公 tables, passed through
                ' cm.Round with 8 and 0, while J0233 and J0333 take J0192 as is; these lookups use
                ' the current gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as HCD, not 999.
                j0232 = cm.Round(Refer2("JISY0923公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                j0233 = Refer2("JISY0923公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                j0311 = cn("tb1_J0311")
                j0321 = cn("tb1_J0321")

                j0332 = cm.Round(Refer2("JISY0933公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                j0333 = Refer2("JISY0933公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")


                j0511 = cn("tb1_J0511")
                j0521 = cn("tb1_J0521")

                ' j05sum totals the two J05 sums and j0191sum the two J0192 lookups; they become
                ' J0531, J0533 and the J0532 ratio.
                j05sum = j0511 + j0521
                j0191sum = j0233 + j0333

                wsql_i = "insert into JISY10公("
                wsql_i &= "  NENDO"
                wsql_i &= " ,TUKI"
                wsql_i &= " ,TCD"
                wsql_i &= " ,HCD"
                wsql_i &= " ,DIV"
                wsql_i &= " ,CHKKEY"
                wsql_i &= " ,J0211"
                wsql_i &= " ,J0221"
                wsql_i &= " ,J0231"
                wsql_i &= " ,J0232"
                wsql_i &= " ,J0233"
                wsql_i &= " ,J0311"
                wsql_i &= " ,J0321"
                wsql_i &= " ,J0331"
                wsql_i &= " ,J0332"
                wsql_i &= " ,J0333"
                wsql_i &= " ,J0511"
                wsql_i &= " ,J0521"
                wsql_i &= " ,J0531"
                wsql_i &= " ,J0532"
                wsql_i &= " ,J0533"
                wsql_i &= " ,SEL"
                wsql_i &= " ,CDATE"
                wsql_i &= ")"
                wsql_i &= " values("
                ' Values are concatenated straight into the SQL text: the year is quoted, TUKI is
                ' null, and HCD is fixed at 999 so the row stays apart from the 001 to 299 rows it
                ' summarises.
                wsql_i &= " '" & cn("tb1_NENDO") & "'"
                wsql_i &= ",null"
                wsql_i &= "," & cn("tb1_TCD")
                wsql_i &= "," & 999
                wsql_i &= "," & gdiv

                wsql_i &= ",'" & gchkkey & "'"
                wsql_i &= "," & j0211
                wsql_i &= "," & j0221
                ' In VB, + binds tighter than &, so the Decimals are added before concatenation;
                ' 40 and 60 write 100 as J0231.
                wsql_i &= "," & j0211 + j0221
                wsql_i &= "," & j0232
                wsql_i &= "," & j0233

                wsql_i &= "," & j0311
                wsql_i &= "," & j0321
                wsql_i &= "," & j0311 + j0321
                wsql_i &= "," & j0332
                wsql_i &= "," & j0333

                wsql_i &= "," & j0511
                wsql_i &= "," & j0521
                wsql_i &= "," & j05sum
                ' J0532 is the J0192 total divided by the J05 total, and 0 is written when the
                ' divisor is 0 so no division by zero occurs; for example, 30 + 20 over 100 + 150
                ' gives 50 / 250 = 0.2 before cm.Round.
                wsql_i &= "," & If(j05sum = 0, 0, cm.Round(j0191sum / j05sum, 8, 0))
                wsql_i &= "," & j0191sum
                wsql_i &= "," & 0                             'ﾚｺｰﾄﾞの新規・変更・消去 = 0, 1, 2
                ' CDATE is Now converted to text by the current culture, then quoted.
                wsql_i &= ",'" & Now & "'"
                wsql_i &= ");"
                ' The delete and the insert are separate ExecuteSql calls, so if the insert
                ' throws, the old 999 row is already gone.
                db.ExecuteSql(wsql)
                db.ExecuteSql(wsql_i)
            Else
                db.ExecuteSql(wsql)
            End If
            ret = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and ex stays as the InnerException for
            ' callers.
            Throw New Exception("J09004公集1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both paths; it stays Nothing if ExecuteSql2 itself threw.
            If cn IsNot Nothing Then cn.Dispose()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Removes every JISY10A公 row for the year, across all prefectures, HCDs and divisions; it
    ''' returns True on success and rethrows any error.
    ''' </summary>
    Function J09005公集0() As Boolean
        Dim ret As Boolean = False

        Dim wsql As String
        wsql = "  Delete From JISY10A公 as tb1 "
        wsql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            db.ExecuteSql(wsql)
            ret = True
        Catch ex As Exception
            Throw New Exception("J09005公集0 " & ex.Message, ex)
        End Try


        Return ret
    End Function

    ''' <summary>
    ''' Follows the same flow as J09004公集1 but targets JISY10A公, summing five J0 groups instead of
    ''' three.
    ''' </summary>
    Function J09005公集1() As Boolean
        Dim cn As OdbcDataReader = Nothing
        Dim ret = False

        ' 報告のリターンキー準備
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Dim wsql As String
        Dim wsql_i As String
        wsql = "delete from JISY10A公"
        ' Unlike JISY10公, this delete does not filter on div. All divisions for the prefecture
        ' and HCD 999 are removed.
        wsql &= " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"
        Dim wsql2 As String
        wsql2 = "select "
        wsql2 &= " NENDO as tb1_NENDO "
        wsql2 &= ",TCD   as tb1_TCD "
        wsql2 &= ",sum(J0111) as tb1_J0111"
        wsql2 &= ",sum(J0121) as tb1_J0121"
        wsql2 &= ",sum(J0211) as tb1_J0211"
        wsql2 &= ",sum(J0221) as tb1_J0221"
        wsql2 &= ",sum(J0311) as tb1_J0311"
        wsql2 &= ",sum(J0321) as tb1_J0321"
        wsql2 &= ",sum(J0411) as tb1_J0411"
        wsql2 &= ",sum(J0421) as tb1_J0421"
        wsql2 &= ",sum(J0511) as tb1_J0511"
        wsql2 &= ",sum(J0521) as tb1_J0521"
        wsql2 &= " from JISY10A as tb1"
        wsql2 &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' There is no DIV condition here, so every division of the qualifying insurers is summed
        ' into the one row written under gdiv.
        wsql2 &= "   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD between 001 and 299 "
        wsql2 &= " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1"
        wsql2 &= " group by nendo, tcd;"
        Dim j0132 As Decimal
        Dim j0133 As Decimal
        Dim j0232 As Decimal
        Dim j0233 As Decimal
        Dim j0332 As Decimal
        Dim j0333 As Decimal
        Dim j0432 As Decimal
        Dim j0433 As Decimal
        Dim j0511 As Decimal
        Dim j0521 As Decimal

        Dim j05sum As Decimal

        Dim j0111 As Decimal
        Dim j0121 As Decimal
        Dim j0211 As Decimal
        Dim j0221 As Decimal
        Dim j0311 As Decimal
        Dim j0321 As Decimal
        Dim j0411 As Decimal
        Dim j0421 As Decimal


        Try
            cn = db.ExecuteSql2(wsql2)
            If cn.HasRows = True Then
                cn.Read()
                j0111 = cn("tb1_J0111")
                j0121 = cn("tb1_J0121")

                ' Groups J01 to J04 each take a rounded J0193 and a raw J0192 from their own 公
                ' table (082, 0822, 0823, 0824), keyed by the current insurer code.
                j0132 = cm.Round(Refer2("JISY082公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                j0133 = Refer2("JISY082公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                j0211 = cn("tb1_J0211")
                j0221 = cn("tb1_J0221")

                j0232 = cm.Round(Refer2("JISY0822公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                j0233 = Refer2("JISY0822公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                j0311 = cn("tb1_J0311")
                j0321 = cn("tb1_J0321")

                j0332 = cm.Round(Refer2("JISY0823公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                j0333 = Refer2("JISY0823公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                j0411 = cn("tb1_J0411")
                j0421 = cn("tb1_J0421")

                j0432 = cm.Round(Refer2("JISY0824公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                j0433 = Refer2("JISY0824公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                j0511 = cn("tb1_J0511")
                j0521 = cn("tb1_J0521")

                j05sum = j0511 + j0521

                ' j01sum adds the four J0192 values and is stored as J0533; J0532 divides it by
                ' j05sum, so 10 + 20 + 30 + 40 = 100 over 400 gives 0.25.
                Dim j01sum As Decimal = j0133 + j0233 + j0333 + j0433

                wsql_i = "insert into JISY10A公("
                wsql_i &= "  NENDO"
                wsql_i &= " ,TUKI"
                wsql_i &= " ,TCD"
                wsql_i &= " ,HCD"
                wsql_i &= " ,DIV"
                wsql_i &= " ,CHKKEY"
                wsql_i &= " ,J0111"
                wsql_i &= " ,J0121"
                wsql_i &= " ,J0131"
                wsql_i &= " ,J0132"
                wsql_i &= " ,J0133"
                wsql_i &= " ,J0211"
                wsql_i &= " ,J0221"
                wsql_i &= " ,J0231"
                wsql_i &= " ,J0232"
                wsql_i &= " ,J0233"

                wsql_i &= " ,J0311"
                wsql_i &= " ,J0321"
                wsql_i &= " ,J0331"
                wsql_i &= " ,J0332"
                wsql_i &= " ,J0333"
                wsql_i &= " ,J0411"
                wsql_i &= " ,J0421"
                wsql_i &= " ,J0431"
                wsql_i &= " ,J0432"
                wsql_i &= " ,J0433"

                wsql_i &= " ,J0511"
                wsql_i &= " ,J0521"
                wsql_i &= " ,J0531"
                wsql_i &= " ,J0532"
                wsql_i &= " ,J0533"
                wsql_i &= " ,SEL"
                wsql_i &= " ,CDATE"
                wsql_i &= ")"
                wsql_i &= " values("
                wsql_i &= " '" & cn("tb1_NENDO") & "'"
                wsql_i &= ",null"
                wsql_i &= "," & cn("tb1_TCD")
                wsql_i &= "," & 999
                wsql_i &= "," & gdiv

                wsql_i &= ",'" & gchkkey & "'"
                wsql_i &= "," & j0111
                wsql_i &= "," & j0121
                ' Each Jx31 is the sum of its x11 and x21 totals, added before concatenation as in
                ' J09004公集1.
                wsql_i &= "," & j0111 + j0121
                wsql_i &= "," & j0132
                wsql_i &= "," & j0133

                wsql_i &= "," & j0211
                wsql_i &= "," & j0221
                wsql_i &= "," & j0211 + j0221
                wsql_i &= "," & j0232
                wsql_i &= "," & j0233

                wsql_i &= "," & j0311
                wsql_i &= "," & j0321
                wsql_i &= "," & j0311 + j0321
                wsql_i &= "," & j0332
                wsql_i &= "," & j0333

                wsql_i &= "," & j0411
                wsql_i &= "," & j0421
                wsql_i &= "," & j0411 + j0421
                wsql_i &= "," & j0432
                wsql_i &= "," & j0433

                wsql_i &= "," & j0511
                wsql_i &= "," & j0521
                wsql_i &= "," & j05sum
                wsql_i &= "," & If(j05sum = 0, 0, cm.Round(j01sum / j05sum, 8, 0))
                wsql_i &= "," & j01sum
                wsql_i &= "," & 0                             'ﾚｺｰﾄﾞの新規・変更・消去 = 0, 1, 2
                wsql_i &= ",'" & Now & "'"
                wsql_i &= ");"
                ' Here too the delete runs only after the sums are read, and the else branch still
                ' removes the old 999 row when no insurer qualifies.
                db.ExecuteSql(wsql)
                db.ExecuteSql(wsql_i)
            Else
                db.ExecuteSql(wsql)
            End If
            ret = True
        Catch ex As Exception
            Throw New Exception("J09005公集1 " & ex.Message, ex)
        Finally
            If cn IsNot Nothing Then cn.Dispose()
        End Try

        Return ret
    End Function


    ''' <summary>
    ''' Clears every JISY10B公 row for the year, with no prefecture, insurer or division filter; it
    ''' returns True or rethrows with the method name prefixed.
    ''' </summary>
    Function J09006公集0() As Boolean
        Dim ret As Boolean = False

        Dim wsql As String
        wsql = "  Delete From JISY10B公 as tb1 "
        wsql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            db.ExecuteSql(wsql)
            ret = True
        Catch ex As Exception
            Throw New Exception("J09006公集0 " & ex.Message, ex)
        End Try


        Return ret
    End Function

End Class
