' Recomputes stored totals in HENKT223 from the monthly rows of HENKT123, all inside one database
' transaction. An outer query picks the HENKT223 rows to refresh and joins each one to its HENKT22
' row to get a STUKI–ETUKI month range. For each picked row, an inner query sums the HENKT123
' columns over that range for the same TCD and HCD. An update then writes those sums back onto the
' picked row by its PKSEQ. The outer reader stays open while the inner readers and updates run on
' the same db object, so that object must support this interleaving.
Imports System.Data.Odbc

Partial Public Class ClsSum


    ''' <summary>
    ''' gikbn1 chooses which rows are refreshed: 0 takes only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
    ''' 1 takes every row whose 保険者マスタ entry has SEL = 1, and any other value matches nothing. The
    ''' method either returns True after a commit or throws.
    ''' </summary>
    Public Function HT022集33(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim dr2 As OdbcDataReader = Nothing
        ' Success only becomes True after the commit, and errors are rethrown rather than
        ' swallowed, so a caller never actually receives False.
        Dim Success As Boolean = False
        Dim pSql As String = ""

        pSql &= " Select"
        pSql &= " tb1.*"
        pSql &= ",tb2.STUKI"
        pSql &= ",tb2.ETUKI"
        pSql &= " from HENKT223 As tb1"
        pSql &= " inner join HENKT22 As tb2 On tb1.NENDO = tb2.NENDO And tb1.TCD = tb2.TCD And tb1.HCD = tb2.HCD"

        ' gikbn1 is written into the SQL as a literal, so the branch is decided by the database.
        ' For example, gikbn1 = 1 yields "(1 = 0 and ...) or (1 = 1 and (select SEL ...) = 1)",
        ' which keeps only the master-selected rows. HCD is limited to 300..887 inclusive, NENDO
        ' is compared as a quoted string and TCD as a number. The SEL subquery must return at most
        ' one row per TCD/HCD pair.
        pSql &= " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ &
                " and tb1.HCD between 300 and 887 and ((" & gikbn1 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ") or (" & gikbn1 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"

        Try
            ' The transaction starts before the first read, so every update made in the loop
            ' commits or rolls back as one unit.
            db.BeginTransaction()
            dr = db.ExecuteSql2(pSql, -1)
            If dr.HasRows Then
                Do While dr.Read

                    ' pSql is reused for each inner query; clearing it first keeps the outer query
                    ' text out of the new statement.
                    pSql = ""
                    pSql &= "select"
                    ' Each sum gets a tb1_ alias that the update below reads back by name. A
                    ' column added here must also be added to the update list, and the reverse
                    ' also holds, or the item lookup fails.
                    pSql &= " sum(H0401) as tb1_H0401"
                    pSql &= ",sum(H0402) as tb1_H0402"
                    pSql &= ",sum(H0403) as tb1_H0403"
                    pSql &= ",sum(H0404) as tb1_H0404"
                    pSql &= ",sum(H0407) as tb1_H0407"

                    pSql &= ",sum(H0411) as tb1_H0411"
                    pSql &= ",sum(H0412) as tb1_H0412"
                    pSql &= ",sum(H0413) as tb1_H0413"
                    pSql &= ",sum(H0414) as tb1_H0414"
                    pSql &= ",sum(H0417) as tb1_H0417"

                    pSql &= ",sum(H0421) as tb1_H0421"
                    pSql &= ",sum(H0423) as tb1_H0423"
                    pSql &= ",sum(H0424) as tb1_H0424"
                    pSql &= ",sum(H0427) as tb1_H0427"

                    pSql &= ",sum(H0451) as tb1_H0451"
                    pSql &= ",sum(H0452) as tb1_H0452"
                    pSql &= ",sum(H0453) as tb1_H0453"
                    pSql &= ",sum(H0454) as tb1_H0454"
                    pSql &= ",sum(H0457) as tb1_H0457"

                    pSql &= ",sum(H0471) as tb1_H0471"
                    pSql &= ",sum(H0472) as tb1_H0472"
                    pSql &= ",sum(H0473) as tb1_H0473"
                    pSql &= ",sum(H0474) as tb1_H0474"
                    pSql &= ",sum(H0477) as tb1_H0477"

                    pSql &= ",sum(H0481) as tb1_H0481"
                    pSql &= ",sum(H0482) as tb1_H0482"
                    pSql &= ",sum(H0483) as tb1_H0483"
                    pSql &= ",sum(H0484) as tb1_H0484"
                    pSql &= ",sum(H0487) as tb1_H0487"

                    pSql &= ",sum(H0704) as tb1_H0704"
                    pSql &= ",sum(H0705) as tb1_H0705"
                    pSql &= ",sum(H0706) as tb1_H0706"
                    pSql &= ",sum(H0707) as tb1_H0707"
                    pSql &= ",sum(H1121) as tb1_H1121"

                    pSql &= ",sum(H0708) as tb1_H0708"
                    pSql &= ",sum(H1122) as tb1_H1122"
                    pSql &= ",sum(H0709) as tb1_H0709"

                    pSql &= ",sum(H0724) as tb1_H0724"
                    pSql &= ",sum(H0725) as tb1_H0725"
                    pSql &= ",sum(H0726) as tb1_H0726"
                    pSql &= ",sum(H0727) as tb1_H0727"
                    pSql &= ",sum(H1131) as tb1_H1131"

                    pSql &= ",sum(H0728) as tb1_H0728"
                    pSql &= ",sum(H1132) as tb1_H1132"
                    pSql &= ",sum(H0729) as tb1_H0729"

                    pSql &= ",sum(H0841) as tb1_H0841"
                    pSql &= ",sum(H0842) as tb1_H0842"
                    pSql &= ",sum(H0843) as tb1_H0843"

                    pSql &= ",sum(H0851) as tb1_H0851"
                    pSql &= ",sum(H0852) as tb1_H0852"
                    pSql &= ",sum(H0853) as tb1_H0853"

                    pSql &= ",sum(H0861) as tb1_H0861"
                    pSql &= ",sum(H0862) as tb1_H0862"
                    pSql &= ",sum(H0863) as tb1_H0863"

                    pSql &= ",sum(H0871) as tb1_H0871"
                    pSql &= ",sum(H0872) as tb1_H0872"
                    pSql &= ",sum(H0873) as tb1_H0873"

                    pSql &= ",sum(H0881) as tb1_H0881"
                    pSql &= ",sum(H0882) as tb1_H0882"
                    pSql &= ",sum(H0883) as tb1_H0883"

                    pSql &= ",sum(H0891) as tb1_H0891"
                    pSql &= ",sum(H0892) as tb1_H0892"
                    pSql &= ",sum(H0893) as tb1_H0893"

                    pSql &= ",sum(H0901) as tb1_H0901"
                    pSql &= ",sum(H0902) as tb1_H0902"
                    pSql &= ",sum(H0903) as tb1_H0903"

                    pSql &= ",sum(H0911) as tb1_H0911"
                    pSql &= ",sum(H0912) as tb1_H0912"
                    pSql &= ",sum(H0913) as tb1_H0913"


                    pSql &= " from HENKT123 as tb1"
                    ' The month range is inclusive and is compared as quoted text. STUKI and ETUKI
                    ' are taken from the current outer row, so each HENKT223 row is summed over
                    ' its own range.
                    pSql &= " where tb1.TUKI between '" & dr.Item("STUKI") & "' and '" & dr.Item("ETUKI") & "' and tb1.TCD = " & dr.Item("TCD") & " and tb1.HCD = " & dr.Item("HCD")
                    ' TCD and HCD are both fixed by the where clause, so grouping by them yields
                    ' at most one row of sums.
                    pSql &= " group by tb1.TCD , tb1.HCD;"
                    dr2 = db.ExecuteSql2(pSql, -1)

                    ' When HENKT123 has no rows in the range, no update is issued, and the
                    ' HENKT223 row keeps its previous values instead of being set to zero.
                    If dr2.HasRows Then
                        ' Only the first row is read, which is enough because the grouping above
                        ' yields a single row.
                        dr2.Read()

                        pSql = "update HENKT223 set "
                        ' Each sum is concatenated into the statement as its string form, in the
                        ' same column order as the select list.
                        pSql &= " H0401 = " & dr2.Item("tb1_H0401")
                        pSql &= ",H0402 = " & dr2.Item("tb1_H0402")
                        pSql &= ",H0403 = " & dr2.Item("tb1_H0403")
                        pSql &= ",H0404 = " & dr2.Item("tb1_H0404")
                        pSql &= ",H0407 = " & dr2.Item("tb1_H0407")

                        pSql &= ",H0411 = " & dr2.Item("tb1_H0411")
                        pSql &= ",H0412 = " & dr2.Item("tb1_H0412")
                        pSql &= ",H0413 = " & dr2.Item("tb1_H0413")
                        pSql &= ",H0414 = " & dr2.Item("tb1_H0414")
                        pSql &= ",H0417 = " & dr2.Item("tb1_H0417")

                        pSql &= ",H0421 = " & dr2.Item("tb1_H0421")
                        pSql &= ",H0423 = " & dr2.Item("tb1_H0423")
                        pSql &= ",H0424 = " & dr2.Item("tb1_H0424")
                        pSql &= ",H0427 = " & dr2.Item("tb1_H0427")

                        pSql &= ",H0451 = " & dr2.Item("tb1_H0451")
                        pSql &= ",H0452 = " & dr2.Item("tb1_H0452")
                        pSql &= ",H0453 = " & dr2.Item("tb1_H0453")
                        pSql &= ",H0454 = " & dr2.Item("tb1_H0454")
                        pSql &= ",H0457 = " & dr2.Item("tb1_H0457")

                        pSql &= ",H0471 = " & dr2.Item("tb1_H0471")
                        pSql &= ",H0472 = " & dr2.Item("tb1_H0472")
                        pSql &= ",H0473 = " & dr2.Item("tb1_H0473")
                        pSql &= ",H0474 = " & dr2.Item("tb1_H0474")
                        pSql &= ",H0477 = " & dr2.Item("tb1_H0477")

                        pSql &= ",H0481 = " & dr2.Item("tb1_H0481")
                        pSql &= ",H0482 = " & dr2.Item("tb1_H0482")
                        pSql &= ",H0483 = " & dr2.Item("tb1_H0483")
                        pSql &= ",H0484 = " & dr2.Item("tb1_H0484")
                        pSql &= ",H0487 = " & dr2.Item("tb1_H0487")

                        pSql &= ",H0704 = " & dr2.Item("tb1_H0704")
                        pSql &= ",H0705 = " & dr2.Item("tb1_H0705")
                        pSql &= ",H0706 = " & dr2.Item("tb1_H0706")
                        pSql &= ",H0707 = " & dr2.Item("tb1_H0707")
                        pSql &= ",H1121 = " & dr2.Item("tb1_H1121")

                        pSql &= ",H0708 = " & dr2.Item("tb1_H0708")
                        pSql &= ",H1122 = " & dr2.Item("tb1_H1122")
                        pSql &= ",H0709 = " & dr2.Item("tb1_H0709")

                        pSql &= ",H0724 = " & dr2.Item("tb1_H0724")
                        pSql &= ",H0725 = " & dr2.Item("tb1_H0725")
                        pSql &= ",H0726 = " & dr2.Item("tb1_H0726")
                        pSql &= ",H0727 = " & dr2.Item("tb1_H0727")
                        pSql &= ",H1131 = " & dr2.Item("tb1_H1131")

                        pSql &= ",H0728 = " & dr2.Item("tb1_H0728")
                        pSql &= ",H1132 = " & dr2.Item("tb1_H1132")
                        pSql &= ",H0729 = " & dr2.Item("tb1_H0729")

                        pSql &= ",H0841 = " & dr2.Item("tb1_H0841")
                        pSql &= ",H0842 = " & dr2.Item("tb1_H0842")
                        pSql &= ",H0843 = " & dr2.Item("tb1_H0843")

                        pSql &= ",H0851 = " & dr2.Item("tb1_H0851")
                        pSql &= ",H0852 = " & dr2.Item("tb1_H0852")
                        pSql &= ",H0853 = " & dr2.Item("tb1_H0853")

                        pSql &= ",H0861 = " & dr2.Item("tb1_H0861")
                        pSql &= ",H0862 = " & dr2.Item("tb1_H0862")
                        pSql &= ",H0863 = " & dr2.Item("tb1_H0863")

                        pSql &= ",H0871 = " & dr2.Item("tb1_H0871")
                        pSql &= ",H0872 = " & dr2.Item("tb1_H0872")
                        pSql &= ",H0873 = " & dr2.Item("tb1_H0873")

                        pSql &= ",H0881 = " & dr2.Item("tb1_H0881")
                        pSql &= ",H0882 = " & dr2.Item("tb1_H0882")
                        pSql &= ",H0883 = " & dr2.Item("tb1_H0883")

                        pSql &= ",H0891 = " & dr2.Item("tb1_H0891")
                        pSql &= ",H0892 = " & dr2.Item("tb1_H0892")
                        pSql &= ",H0893 = " & dr2.Item("tb1_H0893")

                        pSql &= ",H0901 = " & dr2.Item("tb1_H0901")
                        pSql &= ",H0902 = " & dr2.Item("tb1_H0902")
                        pSql &= ",H0903 = " & dr2.Item("tb1_H0903")

                        pSql &= ",H0911 = " & dr2.Item("tb1_H0911")
                        pSql &= ",H0912 = " & dr2.Item("tb1_H0912")
                        pSql &= ",H0913 = " & dr2.Item("tb1_H0913")

                        ' PKSEQ comes from the outer row, so exactly that HENKT223 row is updated
                        ' even when other rows share its NENDO, TCD and HCD.
                        pSql &= " where PKSEQ = " & dr.Item("PKSEQ")
                        pSql &= ";"

                        db.ExecuteSql(pSql, -1)

                    End If

                    ' The inner reader is disposed before the next outer row, so at most one inner
                    ' reader is open at a time.
                    dr2.Dispose()

                Loop
            End If

            ' The commit happens only after every selected row has been processed; an empty outer
            ' result still commits an empty transaction and returns True.
            db.CommitTransaction()
            Success = True
        Catch ex As Exception
            ' Rollback is attempted only when ConFlg is True.
            If ConFlg = True Then db.RollbackTransaction()
            ' The original exception is kept as the inner exception, and the message gets the
            ' method name as a prefix so the failing step can be found.
            Throw New Exception("HT022集33 " & ex.Message, ex)
        Finally
            ' Finally runs on both success and failure. dr2 may already be disposed from the loop,
            ' and calling Dispose again on a data reader is harmless.
            If dr2 IsNot Nothing Then dr2.Dispose()
            ' The outer reader is disposed last because it was opened first and stayed open for
            ' the whole loop.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' This line is reached only when no exception escaped, so it always returns True.
        Return Success
    End Function

End Class
