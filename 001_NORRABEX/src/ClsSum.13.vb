' Rewrites the J-prefixed total columns of JISKT222 from sums of HENKT122 rows, all inside one
' transaction on the shared db object. JT22集32 first reads the JISKT222 rows to refresh, joined
' with JISKT22 to get each row's STUKI to ETUKI month range. For each of those rows it runs a
' grouped sum over HENKT122 and writes the results back by PKSEQ. The values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are declared outside this method and choose the rows, so they must be set
' before the call. The outer reader stays open while the inner sum queries and updates run on the
' same db.
Imports System.Data.Odbc

Partial Public Class ClsSum

    '----------------------------------------------------------------------------
    '	機能　　 : [JT22集32]
    '----------------------------------------------------------------------------
    Function JT22集32(ByVal gikbn1 As Integer) As Boolean
        ' dr609 reads the rows to update and dr619 holds the per-row sums. Both start as Nothing
        ' so the Finally block can tell whether they were ever opened.
        Dim dr609 As OdbcDataReader = Nothing
        Dim dr619 As OdbcDataReader = Nothing
        ' res becomes True only after the commit. Any failure is rethrown, so a caller either gets
        ' True or an exception, never False.
        Dim res As Boolean = False
        Dim strSQL As String = ""

        strSQL = ""
        strSQL = strSQL & " select"
        strSQL = strSQL & " tb1.*"
        strSQL = strSQL & ",tb2.STUKI"
        strSQL = strSQL & ",tb2.ETUKI"
        strSQL = strSQL & " from JISKT222 as tb1"
        strSQL = strSQL & " inner join JISKT22 as tb2 on tb1.NENDO = tb2.NENDO and tb1.TCD = tb2.TCD and tb1.HCD = tb2.HCD"
        ' Rows are limited to the year in gﾈﾝﾄﾞ, the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and HCD from 300 to 887
        ' inclusive. gﾈﾝﾄﾞ is quoted, so NENDO is matched as text.
        strSQL = strSQL & " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.HCD between 300 and 887"
        ' gikbn1 is pasted in as a literal, so the database picks the branch. With 0 the text
        ' reads (0 = 0 and tb1.HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) or (0 = 1 and ...), which keeps just that one
        ' HCD. With 1, a row is kept only if its 保険者マスタ entry for the same TCD and HCD has SEL =
        ' 1. Any other value makes both branches false, so nothing is updated, yet the method
        ' still commits and returns True.
        strSQL = strSQL & " and ((" & gikbn1 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ") or (" & gikbn1 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"

        Try
            ' The transaction opens before the first read so that every update made in the loop
            ' commits or rolls back together.
            db.BeginTransaction()

            dr609 = db.ExecuteSql2(strSQL, -1)

            ' With no selected rows the loop is skipped and an empty transaction is committed,
            ' which still returns True.
            If dr609.HasRows Then
                While dr609.Read()

                    ' strSQL is reused here because the outer query text is no longer needed once
                    ' dr609 is open.
                    strSQL = ""
                    strSQL = strSQL & "select"
                    ' Each sum is aliased tb1_ plus its source column name. The update below reads
                    ' the sums back by those aliases, so a renamed alias must be changed in both
                    ' places.
                    strSQL = strSQL & " sum(H0311) as tb1_H0311"
                    strSQL = strSQL & ",sum(H0312) as tb1_H0312"
                    strSQL = strSQL & ",sum(H0313) as tb1_H0313"
                    strSQL = strSQL & ",sum(H0314) as tb1_H0314"
                    strSQL = strSQL & ",sum(H0317) as tb1_H0317"
                    strSQL = strSQL & ",sum(H0321) as tb1_H0321"
                    strSQL = strSQL & ",sum(H0322) as tb1_H0322"
                    strSQL = strSQL & ",sum(H0323) as tb1_H0323"
                    strSQL = strSQL & ",sum(H0324) as tb1_H0324"
                    strSQL = strSQL & ",sum(H0327) as tb1_H0327"
                    strSQL = strSQL & ",sum(H0331) as tb1_H0331"
                    strSQL = strSQL & ",sum(H0333) as tb1_H0333"
                    strSQL = strSQL & ",sum(H0334) as tb1_H0334"
                    strSQL = strSQL & ",sum(H0337) as tb1_H0337"

                    strSQL = strSQL & ",sum(H0361) as tb1_H0361"
                    strSQL = strSQL & ",sum(H0362) as tb1_H0362"
                    strSQL = strSQL & ",sum(H0363) as tb1_H0363"
                    strSQL = strSQL & ",sum(H0364) as tb1_H0364"
                    strSQL = strSQL & ",sum(H0367) as tb1_H0367"

                    strSQL = strSQL & ",sum(H0381) as tb1_H0381"
                    strSQL = strSQL & ",sum(H0382) as tb1_H0382"
                    strSQL = strSQL & ",sum(H0383) as tb1_H0383"
                    strSQL = strSQL & ",sum(H0384) as tb1_H0384"
                    strSQL = strSQL & ",sum(H0387) as tb1_H0387"

                    strSQL = strSQL & ",sum(H0391) as tb1_H0391"
                    strSQL = strSQL & ",sum(H0392) as tb1_H0392"
                    strSQL = strSQL & ",sum(H0393) as tb1_H0393"
                    strSQL = strSQL & ",sum(H0394) as tb1_H0394"
                    strSQL = strSQL & ",sum(H0397) as tb1_H0397"

                    strSQL = strSQL & ",sum(H0674) as tb1_H0674"
                    strSQL = strSQL & ",sum(H0675) as tb1_H0675"
                    strSQL = strSQL & ",sum(H0676) as tb1_H0676"
                    strSQL = strSQL & ",sum(H0677) as tb1_H0677"
                    strSQL = strSQL & ",sum(H1101) as tb1_H1101"
                    strSQL = strSQL & ",sum(H0678) as tb1_H0678"
                    strSQL = strSQL & ",sum(H1102) as tb1_H1102"
                    strSQL = strSQL & ",sum(H0679) as tb1_H0679"

                    strSQL = strSQL & ",sum(H0694) as tb1_H0694"
                    strSQL = strSQL & ",sum(H0695) as tb1_H0695"
                    strSQL = strSQL & ",sum(H0696) as tb1_H0696"
                    strSQL = strSQL & ",sum(H0697) as tb1_H0697"
                    strSQL = strSQL & ",sum(H1111) as tb1_H1111"
                    strSQL = strSQL & ",sum(H0698) as tb1_H0698"
                    strSQL = strSQL & ",sum(H1112) as tb1_H1112"
                    strSQL = strSQL & ",sum(H0699) as tb1_H0699"

                    strSQL = strSQL & ",sum(H0761) as tb1_H0761"
                    strSQL = strSQL & ",sum(H0762) as tb1_H0762"
                    strSQL = strSQL & ",sum(H0763) as tb1_H0763"

                    strSQL = strSQL & ",sum(H0771) as tb1_H0771"
                    strSQL = strSQL & ",sum(H0772) as tb1_H0772"
                    strSQL = strSQL & ",sum(H0773) as tb1_H0773"

                    strSQL = strSQL & ",sum(H0781) as tb1_H0781"
                    strSQL = strSQL & ",sum(H0782) as tb1_H0782"
                    strSQL = strSQL & ",sum(H0783) as tb1_H0783"

                    strSQL = strSQL & ",sum(H0791) as tb1_H0791"
                    strSQL = strSQL & ",sum(H0792) as tb1_H0792"
                    strSQL = strSQL & ",sum(H0793) as tb1_H0793"

                    strSQL = strSQL & ",sum(H0801) as tb1_H0801"
                    strSQL = strSQL & ",sum(H0802) as tb1_H0802"
                    strSQL = strSQL & ",sum(H0803) as tb1_H0803"

                    strSQL = strSQL & ",sum(H0811) as tb1_H0811"
                    strSQL = strSQL & ",sum(H0812) as tb1_H0812"
                    strSQL = strSQL & ",sum(H0813) as tb1_H0813"

                    strSQL = strSQL & ",sum(H0821) as tb1_H0821"
                    strSQL = strSQL & ",sum(H0822) as tb1_H0822"
                    strSQL = strSQL & ",sum(H0823) as tb1_H0823"

                    strSQL = strSQL & ",sum(H0831) as tb1_H0831"
                    strSQL = strSQL & ",sum(H0832) as tb1_H0832"
                    strSQL = strSQL & ",sum(H0833) as tb1_H0833"

                    strSQL = strSQL & " from HENKT122 as tb1"
                    ' Sums cover HENKT122 rows for this row's TCD and HCD whose TUKI lies from
                    ' STUKI to ETUKI inclusive. Both bounds are quoted, so the range is compared
                    ' as text.
                    strSQL = strSQL & " where tb1.TUKI between '" & dr609!STUKI & "' and '" & dr609!ETUKI & "' and tb1.TCD = " & dr609!TCD & " and tb1.HCD = " & dr609!HCD
                    ' Grouping by the two keys that are already fixed by the where clause yields
                    ' at most one row.
                    strSQL = strSQL & " group by tb1.TCD , tb1.HCD;"

                    dr619 = db.ExecuteSql2(strSQL, -1)

                    ' If HENKT122 has no matching rows, the grouped query returns no row and the
                    ' update is skipped. That JISKT222 row then keeps its earlier J values rather
                    ' than being set to zero.
                    If dr619.HasRows Then
                        ' A single Read is enough because the grouping allows no second row.
                        dr619.Read()

                        ' Each J column takes the sum of the H column with the same four digits,
                        ' with the exceptions noted further down.
                        strSQL = "update JISKT222 set "
                        strSQL = strSQL & " J0311 = " & dr619!tb1_H0311
                        strSQL = strSQL & ",J0312 = " & dr619!tb1_H0312
                        strSQL = strSQL & ",J0313 = " & dr619!tb1_H0313
                        strSQL = strSQL & ",J0314 = " & dr619!tb1_H0314
                        strSQL = strSQL & ",J0317 = " & dr619!tb1_H0317

                        strSQL = strSQL & ",J0321 = " & dr619!tb1_H0321
                        strSQL = strSQL & ",J0322 = " & dr619!tb1_H0322
                        strSQL = strSQL & ",J0323 = " & dr619!tb1_H0323
                        strSQL = strSQL & ",J0324 = " & dr619!tb1_H0324
                        strSQL = strSQL & ",J0327 = " & dr619!tb1_H0327

                        strSQL = strSQL & ",J0331 = " & dr619!tb1_H0331
                        strSQL = strSQL & ",J0333 = " & dr619!tb1_H0333
                        strSQL = strSQL & ",J0334 = " & dr619!tb1_H0334
                        strSQL = strSQL & ",J0337 = " & dr619!tb1_H0337

                        strSQL = strSQL & ",J0361 = " & dr619!tb1_H0361
                        strSQL = strSQL & ",J0362 = " & dr619!tb1_H0362
                        strSQL = strSQL & ",J0363 = " & dr619!tb1_H0363
                        strSQL = strSQL & ",J0364 = " & dr619!tb1_H0364
                        strSQL = strSQL & ",J0367 = " & dr619!tb1_H0367

                        strSQL = strSQL & ",J0381 = " & dr619!tb1_H0381
                        strSQL = strSQL & ",J0382 = " & dr619!tb1_H0382
                        strSQL = strSQL & ",J0383 = " & dr619!tb1_H0383
                        strSQL = strSQL & ",J0384 = " & dr619!tb1_H0384
                        strSQL = strSQL & ",J0387 = " & dr619!tb1_H0387

                        strSQL = strSQL & ",J0391 = " & dr619!tb1_H0391
                        strSQL = strSQL & ",J0392 = " & dr619!tb1_H0392
                        strSQL = strSQL & ",J0393 = " & dr619!tb1_H0393
                        strSQL = strSQL & ",J0394 = " & dr619!tb1_H0394
                        strSQL = strSQL & ",J0397 = " & dr619!tb1_H0397

                        strSQL = strSQL & ",J0674 = " & dr619!tb1_H0674
                        strSQL = strSQL & ",J0675 = " & dr619!tb1_H0675
                        strSQL = strSQL & ",J0676 = " & dr619!tb1_H0676
                        strSQL = strSQL & ",J0677 = " & dr619!tb1_H0677
                        ' The H11xx sums go to J41xx columns. H1101 fills J4101 and H1102 fills
                        ' J4102, while the neighbouring columns keep matching digits.
                        strSQL = strSQL & ",J4101 = " & dr619!tb1_H1101
                        strSQL = strSQL & ",J0678 = " & dr619!tb1_H0678
                        strSQL = strSQL & ",J4102 = " & dr619!tb1_H1102
                        strSQL = strSQL & ",J0679 = " & dr619!tb1_H0679

                        strSQL = strSQL & ",J0694 = " & dr619!tb1_H0694
                        strSQL = strSQL & ",J0695 = " & dr619!tb1_H0695
                        strSQL = strSQL & ",J0696 = " & dr619!tb1_H0696
                        strSQL = strSQL & ",J0697 = " & dr619!tb1_H0697
                        ' The same shift applies in this group: H1111 fills J4111 and H1112 fills
                        ' J4112.
                        strSQL = strSQL & ",J4111 = " & dr619!tb1_H1111
                        strSQL = strSQL & ",J0698 = " & dr619!tb1_H0698
                        strSQL = strSQL & ",J4112 = " & dr619!tb1_H1112
                        strSQL = strSQL & ",J0699 = " & dr619!tb1_H0699

                        strSQL = strSQL & ",J0761 = " & dr619!tb1_H0761
                        strSQL = strSQL & ",J0762 = " & dr619!tb1_H0762
                        strSQL = strSQL & ",J0763 = " & dr619!tb1_H0763

                        strSQL = strSQL & ",J0771 = " & dr619!tb1_H0771
                        strSQL = strSQL & ",J0772 = " & dr619!tb1_H0772
                        strSQL = strSQL & ",J0773 = " & dr619!tb1_H0773

                        strSQL = strSQL & ",J0781 = " & dr619!tb1_H0781
                        strSQL = strSQL & ",J0782 = " & dr619!tb1_H0782
                        strSQL = strSQL & ",J0783 = " & dr619!tb1_H0783

                        strSQL = strSQL & ",J0791 = " & dr619!tb1_H0791
                        strSQL = strSQL & ",J0792 = " & dr619!tb1_H0792
                        strSQL = strSQL & ",J0793 = " & dr619!tb1_H0793

                        strSQL = strSQL & ",J0801 = " & dr619!tb1_H0801
                        strSQL = strSQL & ",J0802 = " & dr619!tb1_H0802
                        strSQL = strSQL & ",J0803 = " & dr619!tb1_H0803

                        strSQL = strSQL & ",J0811 = " & dr619!tb1_H0811
                        strSQL = strSQL & ",J0812 = " & dr619!tb1_H0812
                        strSQL = strSQL & ",J0813 = " & dr619!tb1_H0813

                        strSQL = strSQL & ",J0821 = " & dr619!tb1_H0821
                        strSQL = strSQL & ",J0822 = " & dr619!tb1_H0822
                        strSQL = strSQL & ",J0823 = " & dr619!tb1_H0823

                        strSQL = strSQL & ",J0831 = " & dr619!tb1_H0831
                        strSQL = strSQL & ",J0832 = " & dr619!tb1_H0832
                        strSQL = strSQL & ",J0833 = " & dr619!tb1_H0833

                        ' PKSEQ comes from the outer reader, so each update targets exactly the
                        ' JISKT222 row that dr609 is currently on.
                        strSQL = strSQL & " where PKSEQ = " & dr609!PKSEQ
                        strSQL = strSQL & ";"
                        ' The update runs inside the transaction begun above, so it only becomes
                        ' permanent at the commit after the loop.
                        db.ExecuteSql(strSQL, -1)
                    End If
                    ' The sum reader is disposed inside the loop, before the next row opens a new
                    ' one. The variable still refers to the disposed reader, and the Finally block
                    ' disposes it again.
                    dr619.Dispose()
                End While
            End If

            ' The commit comes after every selected row has been handled. An exception on any row
            ' skips it and goes to the rollback path.
            db.CommitTransaction()
            res = True
        Catch ex As Exception
            ' The rollback is issued only when ConFlg is true. Otherwise no rollback is requested
            ' here before the error is rethrown.
            If ConFlg Then
                db.RollbackTransaction()
            End If
            ' The method name is put in front of the message and the original exception is kept as
            ' InnerException. This lets a caller see which summary step failed without losing the
            ' database error.
            Throw New Exception("JT22集32 " & ex.Message(), ex)
        Finally
            ' The Finally block runs on success and on failure, so neither reader is left open
            ' when the method exits.
            If dr619 IsNot Nothing Then
                dr619.Dispose()
            End If
            If dr609 IsNot Nothing Then
                dr609.Dispose()
            End If
        End Try
        ' This line is reached only on the success path, so res is True here.
        Return res
    End Function


End Class
