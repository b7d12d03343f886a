' Recalculates summary columns in HENKT222 by totalling monthly detail rows from HENKT122 and
' writing the totals back row by row. An outer reader selects the target HENKT222 rows, each
' joined to its HENKT22 row for the month range STUKI to ETUKI. For each target row, an inner
' aggregate query sums the detail columns for that row's TCD and HCD over that range. An UPDATE
' keyed on PKSEQ then copies the sums back. The whole pass runs in one transaction on the
' class-level db connection, and it reads the globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' which must be set before the call.
Option Strict Off
Option Explicit On


Imports System.Data.Odbc

Partial Public Class ClsSum

    '集32
    Public Function HT022集32(ByVal gikbn1 As Integer) As Boolean

        ' rs walks the target rows and rs1 holds each row's aggregate result. Both are declared
        ' outside the Try so the Finally block can dispose whichever is still open.
        Dim rs As OdbcDataReader = Nothing
        Dim rs1 As OdbcDataReader = Nothing

        ' RET becomes True only after the commit. Every failure is rethrown, so in practice the
        ' function either returns True or throws.
        Dim RET As Boolean = False
        Dim sSQL As String = ""

        ' The inner join drops any HENKT222 row that has no HENKT22 row with the same NENDO, TCD
        ' and HCD, so such rows are never recalculated.
        sSQL = sSQL & " select"
        sSQL = sSQL & " tb1.*"
        sSQL = sSQL & ",tb2.STUKI"
        sSQL = sSQL & ",tb2.ETUKI"
        sSQL = sSQL & " from HENKT222 as tb1"
        sSQL = sSQL & " inner join HENKT22 as tb2 on tb1.NENDO = tb2.NENDO and tb1.TCD = tb2.TCD and tb1.HCD = tb2.HCD"


        ' The year is quoted as text, while TCD and HCD are spliced in as bare numbers. Only HCD
        ' values from 300 to 887 inclusive are eligible, because BETWEEN includes both ends.
        Dim GaitoSQL As String = ""

        '都道府県
        GaitoSQL = GaitoSQL & " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.HCD between 300 and 887"

        ' gikbn1 chooses the selection mode inside the SQL itself. With 0, the clause becomes "(0
        ' = 0 and tb1.HCD = n) or (0 = 1 and ...)", so only the single HCD n is chosen. With 1, it
        ' chooses every row whose 保険者マスタ entry has SEL = 1. Any other value makes both branches
        ' false, so nothing is updated and the function still returns True. The subquery must
        ' yield at most one row per TCD and HCD.
        GaitoSQL = GaitoSQL & " and ((" & gikbn1 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ") or (" & gikbn1 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"

        sSQL = sSQL & GaitoSQL

        Try
            ' The transaction opens before the outer read, so every update made during the loop is
            ' committed or discarded together.
            db.BeginTransaction()
            rs = db.ExecuteSql2(sSQL, -1)
            If rs.HasRows Then
                ' Updates run while this reader is still open, so the connection behind db must
                ' allow a command to execute with an active reader.
                Do Until rs.Read = False

                    Dim sSQL1 As String = ""

                    sSQL1 = sSQL1 & "select"

                    ' Each aggregate is aliased with a tb1_ prefix that the UPDATE below reads
                    ' back by name. Adding or removing a column means editing both lists in step.
                    sSQL1 = sSQL1 & " sum(H0311) as tb1_H0311"
                    sSQL1 = sSQL1 & ",sum(H0312) as tb1_H0312"
                    sSQL1 = sSQL1 & ",sum(H0313) as tb1_H0313"
                    sSQL1 = sSQL1 & ",sum(H0314) as tb1_H0314"
                    sSQL1 = sSQL1 & ",sum(H0317) as tb1_H0317"
                    sSQL1 = sSQL1 & ",sum(H0321) as tb1_H0321"
                    sSQL1 = sSQL1 & ",sum(H0322) as tb1_H0322"
                    sSQL1 = sSQL1 & ",sum(H0323) as tb1_H0323"
                    sSQL1 = sSQL1 & ",sum(H0324) as tb1_H0324"
                    sSQL1 = sSQL1 & ",sum(H0327) as tb1_H0327"
                    sSQL1 = sSQL1 & ",sum(H0331) as tb1_H0331"
                    sSQL1 = sSQL1 & ",sum(H0333) as tb1_H0333"
                    sSQL1 = sSQL1 & ",sum(H0334) as tb1_H0334"
                    sSQL1 = sSQL1 & ",sum(H0337) as tb1_H0337"
                    sSQL1 = sSQL1 & ",sum(H0361) as tb1_H0361"
                    sSQL1 = sSQL1 & ",sum(H0362) as tb1_H0362"
                    sSQL1 = sSQL1 & ",sum(H0363) as tb1_H0363"
                    sSQL1 = sSQL1 & ",sum(H0364) as tb1_H0364"
                    sSQL1 = sSQL1 & ",sum(H0367) as tb1_H0367"
                    sSQL1 = sSQL1 & ",sum(H0381) as tb1_H0381"
                    sSQL1 = sSQL1 & ",sum(H0382) as tb1_H0382"
                    sSQL1 = sSQL1 & ",sum(H0383) as tb1_H0383"
                    sSQL1 = sSQL1 & ",sum(H0384) as tb1_H0384"
                    sSQL1 = sSQL1 & ",sum(H0387) as tb1_H0387"
                    sSQL1 = sSQL1 & ",sum(H0391) as tb1_H0391"
                    sSQL1 = sSQL1 & ",sum(H0392) as tb1_H0392"
                    sSQL1 = sSQL1 & ",sum(H0393) as tb1_H0393"
                    sSQL1 = sSQL1 & ",sum(H0394) as tb1_H0394"
                    sSQL1 = sSQL1 & ",sum(H0397) as tb1_H0397"
                    sSQL1 = sSQL1 & ",sum(H0674) as tb1_H0674"
                    sSQL1 = sSQL1 & ",sum(H0675) as tb1_H0675"
                    sSQL1 = sSQL1 & ",sum(H0676) as tb1_H0676"
                    sSQL1 = sSQL1 & ",sum(H0677) as tb1_H0677"
                    sSQL1 = sSQL1 & ",sum(H1101) as tb1_H1101"
                    sSQL1 = sSQL1 & ",sum(H0678) as tb1_H0678"
                    sSQL1 = sSQL1 & ",sum(H1102) as tb1_H1102"
                    sSQL1 = sSQL1 & ",sum(H0679) as tb1_H0679"
                    sSQL1 = sSQL1 & ",sum(H0694) as tb1_H0694"
                    sSQL1 = sSQL1 & ",sum(H0695) as tb1_H0695"
                    sSQL1 = sSQL1 & ",sum(H0696) as tb1_H0696"
                    sSQL1 = sSQL1 & ",sum(H0697) as tb1_H0697"
                    sSQL1 = sSQL1 & ",sum(H1111) as tb1_H1111"
                    sSQL1 = sSQL1 & ",sum(H0698) as tb1_H0698"
                    sSQL1 = sSQL1 & ",sum(H1112) as tb1_H1112"
                    sSQL1 = sSQL1 & ",sum(H0699) as tb1_H0699"
                    sSQL1 = sSQL1 & ",sum(H0761) as tb1_H0761"
                    sSQL1 = sSQL1 & ",sum(H0762) as tb1_H0762"
                    sSQL1 = sSQL1 & ",sum(H0763) as tb1_H0763"
                    sSQL1 = sSQL1 & ",sum(H0771) as tb1_H0771"
                    sSQL1 = sSQL1 & ",sum(H0772) as tb1_H0772"
                    sSQL1 = sSQL1 & ",sum(H0773) as tb1_H0773"
                    sSQL1 = sSQL1 & ",sum(H0781) as tb1_H0781"
                    sSQL1 = sSQL1 & ",sum(H0782) as tb1_H0782"
                    sSQL1 = sSQL1 & ",sum(H0783) as tb1_H0783"
                    sSQL1 = sSQL1 & ",sum(H0791) as tb1_H0791"
                    sSQL1 = sSQL1 & ",sum(H0792) as tb1_H0792"
                    sSQL1 = sSQL1 & ",sum(H0793) as tb1_H0793"
                    sSQL1 = sSQL1 & ",sum(H0801) as tb1_H0801"
                    sSQL1 = sSQL1 & ",sum(H0802) as tb1_H0802"
                    sSQL1 = sSQL1 & ",sum(H0803) as tb1_H0803"
                    sSQL1 = sSQL1 & ",sum(H0811) as tb1_H0811"
                    sSQL1 = sSQL1 & ",sum(H0812) as tb1_H0812"
                    sSQL1 = sSQL1 & ",sum(H0813) as tb1_H0813"
                    sSQL1 = sSQL1 & ",sum(H0821) as tb1_H0821"
                    sSQL1 = sSQL1 & ",sum(H0822) as tb1_H0822"
                    sSQL1 = sSQL1 & ",sum(H0823) as tb1_H0823"
                    sSQL1 = sSQL1 & ",sum(H0831) as tb1_H0831"
                    sSQL1 = sSQL1 & ",sum(H0832) as tb1_H0832"
                    sSQL1 = sSQL1 & ",sum(H0833) as tb1_H0833"

                    sSQL1 = sSQL1 & " from HENKT122 as tb1"
                    ' Detail rows are matched on TCD, HCD and the TUKI range only; NENDO is not
                    ' part of this filter. TUKI is compared as quoted text, so the month values
                    ' must sort correctly as strings for the BETWEEN range to hold.
                    sSQL1 = sSQL1 & " where tb1.TUKI between '" & rs("STUKI") & "' and '" & rs("ETUKI") & "' and tb1.TCD = " & rs("TCD") & " and tb1.HCD = " & rs("HCD")
                    ' TCD and HCD are both fixed by the WHERE clause, so the grouping yields at
                    ' most one row.
                    sSQL1 = sSQL1 & " group by tb1.TCD , tb1.HCD;"

                    rs1 = db.ExecuteSql2(sSQL1, -1)

                    ' When the range has no detail rows, no row comes back and the HENKT222 row
                    ' keeps its previous values rather than being reset to zero.
                    If rs1.HasRows Then
                        ' A single Read is enough because the grouping guarantees at most one row.
                        rs1.Read()

                        Dim sSQL2 As String = ""
                        sSQL2 = "update HENKT222 set "

                        sSQL2 = sSQL2 & " H0311 = " & rs1("tb1_H0311")
                        sSQL2 = sSQL2 & ",H0312 = " & rs1("tb1_H0312")
                        sSQL2 = sSQL2 & ",H0313 = " & rs1("tb1_H0313")
                        sSQL2 = sSQL2 & ",H0314 = " & rs1("tb1_H0314")
                        sSQL2 = sSQL2 & ",H0317 = " & rs1("tb1_H0317")
                        sSQL2 = sSQL2 & ",H0321 = " & rs1("tb1_H0321")
                        sSQL2 = sSQL2 & ",H0322 = " & rs1("tb1_H0322")
                        sSQL2 = sSQL2 & ",H0323 = " & rs1("tb1_H0323")
                        sSQL2 = sSQL2 & ",H0324 = " & rs1("tb1_H0324")
                        sSQL2 = sSQL2 & ",H0327 = " & rs1("tb1_H0327")
                        sSQL2 = sSQL2 & ",H0331 = " & rs1("tb1_H0331")
                        sSQL2 = sSQL2 & ",H0333 = " & rs1("tb1_H0333")
                        sSQL2 = sSQL2 & ",H0334 = " & rs1("tb1_H0334")
                        sSQL2 = sSQL2 & ",H0337 = " & rs1("tb1_H0337")
                        sSQL2 = sSQL2 & ",H0361 = " & rs1("tb1_H0361")
                        sSQL2 = sSQL2 & ",H0362 = " & rs1("tb1_H0362")
                        sSQL2 = sSQL2 & ",H0363 = " & rs1("tb1_H0363")
                        sSQL2 = sSQL2 & ",H0364 = " & rs1("tb1_H0364")
                        sSQL2 = sSQL2 & ",H0367 = " & rs1("tb1_H0367")
                        sSQL2 = sSQL2 & ",H0381 = " & rs1("tb1_H0381")
                        sSQL2 = sSQL2 & ",H0382 = " & rs1("tb1_H0382")
                        sSQL2 = sSQL2 & ",H0383 = " & rs1("tb1_H0383")
                        sSQL2 = sSQL2 & ",H0384 = " & rs1("tb1_H0384")
                        sSQL2 = sSQL2 & ",H0387 = " & rs1("tb1_H0387")
                        sSQL2 = sSQL2 & ",H0391 = " & rs1("tb1_H0391")
                        sSQL2 = sSQL2 & ",H0392 = " & rs1("tb1_H0392")
                        sSQL2 = sSQL2 & ",H0393 = " & rs1("tb1_H0393")
                        sSQL2 = sSQL2 & ",H0394 = " & rs1("tb1_H0394")
                        sSQL2 = sSQL2 & ",H0397 = " & rs1("tb1_H0397")
                        sSQL2 = sSQL2 & ",H0674 = " & rs1("tb1_H0674")
                        sSQL2 = sSQL2 & ",H0675 = " & rs1("tb1_H0675")
                        sSQL2 = sSQL2 & ",H0676 = " & rs1("tb1_H0676")
                        sSQL2 = sSQL2 & ",H0677 = " & rs1("tb1_H0677")
                        sSQL2 = sSQL2 & ",H1101 = " & rs1("tb1_H1101")
                        sSQL2 = sSQL2 & ",H0678 = " & rs1("tb1_H0678")
                        sSQL2 = sSQL2 & ",H1102 = " & rs1("tb1_H1102")
                        sSQL2 = sSQL2 & ",H0679 = " & rs1("tb1_H0679")
                        sSQL2 = sSQL2 & ",H0694 = " & rs1("tb1_H0694")
                        sSQL2 = sSQL2 & ",H0695 = " & rs1("tb1_H0695")
                        sSQL2 = sSQL2 & ",H0696 = " & rs1("tb1_H0696")
                        sSQL2 = sSQL2 & ",H0697 = " & rs1("tb1_H0697")
                        sSQL2 = sSQL2 & ",H1111 = " & rs1("tb1_H1111")
                        sSQL2 = sSQL2 & ",H0698 = " & rs1("tb1_H0698")
                        sSQL2 = sSQL2 & ",H1112 = " & rs1("tb1_H1112")
                        sSQL2 = sSQL2 & ",H0699 = " & rs1("tb1_H0699")
                        sSQL2 = sSQL2 & ",H0761 = " & rs1("tb1_H0761")
                        sSQL2 = sSQL2 & ",H0762 = " & rs1("tb1_H0762")
                        sSQL2 = sSQL2 & ",H0763 = " & rs1("tb1_H0763")
                        sSQL2 = sSQL2 & ",H0771 = " & rs1("tb1_H0771")
                        sSQL2 = sSQL2 & ",H0772 = " & rs1("tb1_H0772")
                        sSQL2 = sSQL2 & ",H0773 = " & rs1("tb1_H0773")
                        sSQL2 = sSQL2 & ",H0781 = " & rs1("tb1_H0781")
                        sSQL2 = sSQL2 & ",H0782 = " & rs1("tb1_H0782")
                        sSQL2 = sSQL2 & ",H0783 = " & rs1("tb1_H0783")
                        sSQL2 = sSQL2 & ",H0791 = " & rs1("tb1_H0791")
                        sSQL2 = sSQL2 & ",H0792 = " & rs1("tb1_H0792")
                        sSQL2 = sSQL2 & ",H0793 = " & rs1("tb1_H0793")
                        sSQL2 = sSQL2 & ",H0801 = " & rs1("tb1_H0801")
                        sSQL2 = sSQL2 & ",H0802 = " & rs1("tb1_H0802")
                        sSQL2 = sSQL2 & ",H0803 = " & rs1("tb1_H0803")
                        sSQL2 = sSQL2 & ",H0811 = " & rs1("tb1_H0811")
                        sSQL2 = sSQL2 & ",H0812 = " & rs1("tb1_H0812")
                        sSQL2 = sSQL2 & ",H0813 = " & rs1("tb1_H0813")
                        sSQL2 = sSQL2 & ",H0821 = " & rs1("tb1_H0821")
                        sSQL2 = sSQL2 & ",H0822 = " & rs1("tb1_H0822")
                        sSQL2 = sSQL2 & ",H0823 = " & rs1("tb1_H0823")
                        sSQL2 = sSQL2 & ",H0831 = " & rs1("tb1_H0831")
                        sSQL2 = sSQL2 & ",H0832 = " & rs1("tb1_H0832")
                        sSQL2 = sSQL2 & ",H0833 = " & rs1("tb1_H0833")

                        ' PKSEQ comes from the outer reader, so each UPDATE changes exactly the
                        ' HENKT222 row currently being processed.
                        sSQL2 = sSQL2 & " where PKSEQ = " & rs("PKSEQ")
                        sSQL2 = sSQL2 & ";"

                        ' The UPDATE runs inside the open transaction, so its change stays pending
                        ' until the commit after the loop.
                        db.ExecuteSql(sSQL2, -1)

                    End If

                    ' Disposing the inner reader on every pass keeps only one aggregate reader
                    ' open at a time before rs1 is reassigned on the next row.
                    rs1.Dispose()


                Loop

            End If
            ' The commit comes only after every selected row has been processed, so a failure
            ' partway through leaves none of the updates applied if the rollback runs.
            db.CommitTransaction()
            RET = True

        Catch ex As Exception
            ' Rollback happens only when ConFlg is True. The rethrown exception prefixes the
            ' function name to the message and keeps the original as its inner exception for
            ' callers to inspect.
            If ConFlg = True Then db.RollbackTransaction()
            Throw New Exception("HT022集32 " & ex.Message, ex)
        Finally
            ' This cleanup runs on both success and failure. rs1 may refer to the reader already
            ' disposed at the end of the last loop pass.
            If rs1 IsNot Nothing Then rs1.Dispose()
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        ' Control reaches this line only on the success path, because the Catch block always
        ' throws.
        Return RET

    End Function


End Class
