' Recomputes stored totals in HENKT224 from monthly detail rows in HENKT124. HT022集34 first
' selects the target HENKT224 rows for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and takes each row's
' STUKI to ETUKI month range from the matching HENKT22 row. For each selected row it sums the
' listed H columns of HENKT124 over that range for the same TCD and HCD. It then writes those sums
' back onto the row, found by its PKSEQ. All reads and updates run inside one transaction on the
' shared db object, which is committed only after the last row is processed.
Imports System
Imports System.Web
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.FileIO
Imports System.Web.Script.Serialization
Imports System.Linq


Partial Public Class ClsSum
    '共用変数

    '//　アップデート-------------------------------
    Public Function HT022集34(ByVal gikbn1 As Integer) As Boolean
        ' Outer reader over the target HENKT224 rows; it stays open while the inner query and the
        ' update run for each of its rows.
        Dim dr As OdbcDataReader = Nothing
        ' Inner reader holding the summed row for the current outer row; it is assigned again on
        ' every pass of the loop.
        Dim dr2 As OdbcDataReader = Nothing

        Dim rtn As Boolean = False
        Dim upsql As String
        Dim sql As String

        sql = ""
        sql = sql & " select"
        sql = sql & " tb1.*"
        sql = sql & ",tb2.STUKI"
        sql = sql & ",tb2.ETUKI"
        sql = sql & " from HENKT224 as tb1"
        sql = sql & " inner join HENKT22 as tb2 on tb1.NENDO = tb2.NENDO and tb1.TCD = tb2.TCD and tb1.HCD = tb2.HCD"
        ' gikbn1 picks the scope, and HCD must be between 300 and 887 in both cases. With 0, only
        ' the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With 1, every HCD whose 保険者マスタ row has SEL = 1
        ' qualifies. Any other value makes both branches false, so nothing is selected. For
        ' example, gikbn1 = 1 yields ((1 = 0 and ...) or (1 = 1 and ...)), which leaves only the
        ' SEL test in effect.
        sql = sql & " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.HCD between 300 and 887 and " _
         & "((" & gikbn1 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ") or (" & gikbn1 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"


        Try
            ' The transaction is opened before the first read so that every update below commits
            ' or rolls back together.
            db.BeginTransaction()

            dr = db.ExecuteSql2(sql, -1)
            ' With no target rows the loop is skipped, and the empty transaction is still
            ' committed.
            If dr.HasRows = True Then
                Do Until dr.Read = False
                    Dim sql2 As String = ""
                    sql2 = sql2 & "select"
                    ' Each sum is aliased with a tb1_ prefix. The update below reads the values
                    ' back by these alias names, so a column added here must also be added to
                    ' upsql under the same alias.
                    sql2 = sql2 & " sum(H0491) as tb1_H0491"
                    sql2 = sql2 & ",sum(H0492) as tb1_H0492"
                    sql2 = sql2 & ",sum(H0493) as tb1_H0493"
                    sql2 = sql2 & ",sum(H0494) as tb1_H0494"
                    sql2 = sql2 & ",sum(H0497) as tb1_H0497"
                    sql2 = sql2 & ",sum(H0501) as tb1_H0501"
                    sql2 = sql2 & ",sum(H0502) as tb1_H0502"
                    sql2 = sql2 & ",sum(H0503) as tb1_H0503"
                    sql2 = sql2 & ",sum(H0504) as tb1_H0504"
                    sql2 = sql2 & ",sum(H0507) as tb1_H0507"
                    sql2 = sql2 & ",sum(H0511) as tb1_H0511"
                    sql2 = sql2 & ",sum(H0513) as tb1_H0513"
                    sql2 = sql2 & ",sum(H0514) as tb1_H0514"
                    sql2 = sql2 & ",sum(H0517) as tb1_H0517"
                    sql2 = sql2 & ",sum(H0541) as tb1_H0541"
                    sql2 = sql2 & ",sum(H0542) as tb1_H0542"
                    sql2 = sql2 & ",sum(H0543) as tb1_H0543"
                    sql2 = sql2 & ",sum(H0544) as tb1_H0544"
                    sql2 = sql2 & ",sum(H0547) as tb1_H0547"
                    sql2 = sql2 & ",sum(H0561) as tb1_H0561"
                    sql2 = sql2 & ",sum(H0562) as tb1_H0562"
                    sql2 = sql2 & ",sum(H0563) as tb1_H0563"
                    sql2 = sql2 & ",sum(H0564) as tb1_H0564"
                    sql2 = sql2 & ",sum(H0567) as tb1_H0567"
                    sql2 = sql2 & ",sum(H0571) as tb1_H0571"
                    sql2 = sql2 & ",sum(H0572) as tb1_H0572"
                    sql2 = sql2 & ",sum(H0573) as tb1_H0573"
                    sql2 = sql2 & ",sum(H0574) as tb1_H0574"
                    sql2 = sql2 & ",sum(H0577) as tb1_H0577"
                    sql2 = sql2 & ",sum(H0734) as tb1_H0734"
                    sql2 = sql2 & ",sum(H0735) as tb1_H0735"
                    sql2 = sql2 & ",sum(H0736) as tb1_H0736"
                    sql2 = sql2 & ",sum(H0737) as tb1_H0737"
                    sql2 = sql2 & ",sum(H1141) as tb1_H1141"
                    sql2 = sql2 & ",sum(H0738) as tb1_H0738"
                    sql2 = sql2 & ",sum(H1142) as tb1_H1142"
                    sql2 = sql2 & ",sum(H0739) as tb1_H0739"
                    sql2 = sql2 & ",sum(H0754) as tb1_H0754"
                    sql2 = sql2 & ",sum(H0755) as tb1_H0755"
                    sql2 = sql2 & ",sum(H0756) as tb1_H0756"
                    sql2 = sql2 & ",sum(H0757) as tb1_H0757"
                    sql2 = sql2 & ",sum(H1151) as tb1_H1151"
                    sql2 = sql2 & ",sum(H0758) as tb1_H0758"
                    sql2 = sql2 & ",sum(H1152) as tb1_H1152"
                    sql2 = sql2 & ",sum(H0759) as tb1_H0759"
                    sql2 = sql2 & ",sum(H0921) as tb1_H0921"
                    sql2 = sql2 & ",sum(H0922) as tb1_H0922"
                    sql2 = sql2 & ",sum(H0923) as tb1_H0923"
                    sql2 = sql2 & ",sum(H0931) as tb1_H0931"
                    sql2 = sql2 & ",sum(H0932) as tb1_H0932"
                    sql2 = sql2 & ",sum(H0933) as tb1_H0933"
                    sql2 = sql2 & ",sum(H0941) as tb1_H0941"
                    sql2 = sql2 & ",sum(H0942) as tb1_H0942"
                    sql2 = sql2 & ",sum(H0943) as tb1_H0943"
                    sql2 = sql2 & ",sum(H0951) as tb1_H0951"
                    sql2 = sql2 & ",sum(H0952) as tb1_H0952"
                    sql2 = sql2 & ",sum(H0953) as tb1_H0953"
                    sql2 = sql2 & ",sum(H0961) as tb1_H0961"
                    sql2 = sql2 & ",sum(H0962) as tb1_H0962"
                    sql2 = sql2 & ",sum(H0963) as tb1_H0963"
                    sql2 = sql2 & ",sum(H0971) as tb1_H0971"
                    sql2 = sql2 & ",sum(H0972) as tb1_H0972"
                    sql2 = sql2 & ",sum(H0973) as tb1_H0973"
                    sql2 = sql2 & ",sum(H0981) as tb1_H0981"
                    sql2 = sql2 & ",sum(H0982) as tb1_H0982"
                    sql2 = sql2 & ",sum(H0983) as tb1_H0983"
                    sql2 = sql2 & ",sum(H0991) as tb1_H0991"
                    sql2 = sql2 & ",sum(H0992) as tb1_H0992"
                    sql2 = sql2 & ",sum(H0993) as tb1_H0993"
                    sql2 = sql2 & " from HENKT124 as tb1"
                    ' The month bounds come from the current outer row and are written inside
                    ' quotes; for STUKI 4 and ETUKI 9 the filter reads TUKI between '4' and '9'.
                    sql2 = sql2 & " where tb1.TUKI between '" & dr("STUKI") & "' and '" & dr("ETUKI") & "' and tb1.TCD = " & dr("TCD") & " and tb1.HCD = " & dr("HCD")
                    ' TCD and HCD are both fixed by the where clause, so grouping on them returns
                    ' at most one row.
                    sql2 = sql2 & " group by tb1.TCD , tb1.HCD;"

                    dr2 = db.ExecuteSql2(sql2, -1)

                    ' When no HENKT124 rows fall in the range, the query returns nothing. The
                    ' HENKT224 row then keeps its previous values rather than being set to zero.
                    If dr2.HasRows = True Then
                        ' A single Read is enough because the grouped query yields at most one
                        ' row.
                        dr2.Read()
                        '更新
                        upsql = "update HENKT224 set "
                        ' Each column is set to the sum of the same-named column, so HENKT224 and
                        ' HENKT124 must share these column names.
                        upsql = upsql & " H0491 = " & dr2("tb1_H0491")
                        upsql = upsql & ",H0492 = " & dr2("tb1_H0492")
                        upsql = upsql & ",H0493 = " & dr2("tb1_H0493")
                        upsql = upsql & ",H0494 = " & dr2("tb1_H0494")
                        upsql = upsql & ",H0497 = " & dr2("tb1_H0497")
                        upsql = upsql & ",H0501 = " & dr2("tb1_H0501")
                        upsql = upsql & ",H0502 = " & dr2("tb1_H0502")
                        upsql = upsql & ",H0503 = " & dr2("tb1_H0503")
                        upsql = upsql & ",H0504 = " & dr2("tb1_H0504")
                        upsql = upsql & ",H0507 = " & dr2("tb1_H0507")
                        upsql = upsql & ",H0511 = " & dr2("tb1_H0511")
                        upsql = upsql & ",H0513 = " & dr2("tb1_H0513")
                        upsql = upsql & ",H0514 = " & dr2("tb1_H0514")
                        upsql = upsql & ",H0517 = " & dr2("tb1_H0517")
                        upsql = upsql & ",H0541 = " & dr2("tb1_H0541")
                        upsql = upsql & ",H0542 = " & dr2("tb1_H0542")
                        upsql = upsql & ",H0543 = " & dr2("tb1_H0543")
                        upsql = upsql & ",H0544 = " & dr2("tb1_H0544")
                        upsql = upsql & ",H0547 = " & dr2("tb1_H0547")
                        upsql = upsql & ",H0561 = " & dr2("tb1_H0561")
                        upsql = upsql & ",H0562 = " & dr2("tb1_H0562")
                        upsql = upsql & ",H0563 = " & dr2("tb1_H0563")
                        upsql = upsql & ",H0564 = " & dr2("tb1_H0564")
                        upsql = upsql & ",H0567 = " & dr2("tb1_H0567")
                        upsql = upsql & ",H0571 = " & dr2("tb1_H0571")
                        upsql = upsql & ",H0572 = " & dr2("tb1_H0572")
                        upsql = upsql & ",H0573 = " & dr2("tb1_H0573")
                        upsql = upsql & ",H0574 = " & dr2("tb1_H0574")
                        upsql = upsql & ",H0577 = " & dr2("tb1_H0577")
                        upsql = upsql & ",H0734 = " & dr2("tb1_H0734")
                        upsql = upsql & ",H0735 = " & dr2("tb1_H0735")
                        upsql = upsql & ",H0736 = " & dr2("tb1_H0736")
                        upsql = upsql & ",H0737 = " & dr2("tb1_H0737")
                        upsql = upsql & ",H1141 = " & dr2("tb1_H1141")
                        upsql = upsql & ",H0738 = " & dr2("tb1_H0738")
                        upsql = upsql & ",H1142 = " & dr2("tb1_H1142")
                        upsql = upsql & ",H0739 = " & dr2("tb1_H0739")
                        upsql = upsql & ",H0754 = " & dr2("tb1_H0754")
                        upsql = upsql & ",H0755 = " & dr2("tb1_H0755")
                        upsql = upsql & ",H0756 = " & dr2("tb1_H0756")
                        upsql = upsql & ",H0757 = " & dr2("tb1_H0757")
                        upsql = upsql & ",H1151 = " & dr2("tb1_H1151")
                        upsql = upsql & ",H0758 = " & dr2("tb1_H0758")
                        upsql = upsql & ",H1152 = " & dr2("tb1_H1152")
                        upsql = upsql & ",H0759 = " & dr2("tb1_H0759")
                        upsql = upsql & ",H0921 = " & dr2("tb1_H0921")
                        upsql = upsql & ",H0922 = " & dr2("tb1_H0922")
                        upsql = upsql & ",H0923 = " & dr2("tb1_H0923")
                        upsql = upsql & ",H0931 = " & dr2("tb1_H0931")
                        upsql = upsql & ",H0932 = " & dr2("tb1_H0932")
                        upsql = upsql & ",H0933 = " & dr2("tb1_H0933")
                        upsql = upsql & ",H0941 = " & dr2("tb1_H0941")
                        upsql = upsql & ",H0942 = " & dr2("tb1_H0942")
                        upsql = upsql & ",H0943 = " & dr2("tb1_H0943")
                        upsql = upsql & ",H0951 = " & dr2("tb1_H0951")
                        upsql = upsql & ",H0952 = " & dr2("tb1_H0952")
                        upsql = upsql & ",H0953 = " & dr2("tb1_H0953")
                        upsql = upsql & ",H0961 = " & dr2("tb1_H0961")
                        upsql = upsql & ",H0962 = " & dr2("tb1_H0962")
                        upsql = upsql & ",H0963 = " & dr2("tb1_H0963")
                        upsql = upsql & ",H0971 = " & dr2("tb1_H0971")
                        upsql = upsql & ",H0972 = " & dr2("tb1_H0972")
                        upsql = upsql & ",H0973 = " & dr2("tb1_H0973")
                        upsql = upsql & ",H0981 = " & dr2("tb1_H0981")
                        upsql = upsql & ",H0982 = " & dr2("tb1_H0982")
                        upsql = upsql & ",H0983 = " & dr2("tb1_H0983")
                        upsql = upsql & ",H0991 = " & dr2("tb1_H0991")
                        upsql = upsql & ",H0992 = " & dr2("tb1_H0992")
                        upsql = upsql & ",H0993 = " & dr2("tb1_H0993")
                        ' The update is keyed on the outer row's PKSEQ, so only the row currently
                        ' being read is changed, not every row with the same TCD and HCD.
                        upsql = upsql & " where PKSEQ = " & dr("PKSEQ")
                        upsql = upsql & ";"

                        ' Runs on the same db object inside the open transaction, while the outer
                        ' reader is still positioned on the current row.
                        db.ExecuteSql(upsql, -1)

                    End If

                    ' The inner reader is closed before the next outer row opens a new one.
                    dr2.Dispose()

                Loop
            End If

            ' Reached only after every target row has been processed; an exception from any row
            ' skips the commit and goes to the handler below.
            db.CommitTransaction()

            rtn = True
        Catch ex As Exception
            ' A rollback is attempted only when ConFlg is True.
            If ConFlg = True Then db.RollbackTransaction()
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. Callers can then see which routine failed and still reach the
            ' original stack trace.
            Throw New Exception("HT022集34 " + ex.Message, ex)
        Finally
            ' The readers are released whether the run succeeds or fails.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' This is True whenever the method returns normally, because every failure leaves by the
        ' throw above, so callers never receive False.
        Return rtn
    End Function

End Class
