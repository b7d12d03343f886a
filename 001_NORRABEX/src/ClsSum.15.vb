' Recalculates stored totals in JISKT224 from the monthly rows of HENKT124. Each JISKT224 row for
' the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is joined to its JISKT22 row to get a month range STUKI to
' ETUKI. The method sums 69 HENKT124 columns over that range for the same TCD and HCD, and writes
' each sum into the matching J column of that JISKT224 row by PKSEQ. All reads and updates share
' one transaction on the class's db object. It is committed once at the end, or rolled back on
' error when ConFlg is set.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Web
Partial Public Class ClsSum

    ''' <summary>
    ''' gikbn1 picks the rows to refresh. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
    ''' refreshed. With 1, every row whose 保険者マスタ entry has SEL = 1 is refreshed. Any other value
    ''' matches no rows, yet the method still commits and returns True.
    ''' </summary>
    Public Function JT22集34(ByVal gikbn1 As Integer) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim rs2 As OdbcDataReader = Nothing
        Dim rc As Boolean = False
        Dim sql As String = ""
        sql += " select"
        sql += " tb1.*"
        sql += ",tb2.STUKI"
        sql += ",tb2.ETUKI"
        sql += " from JISKT224 as tb1"
        ' Because this is an inner join, a JISKT224 row with no JISKT22 row for the same NENDO,
        ' TCD and HCD is never selected, and its J columns keep their old values.
        sql += " inner join JISKT22 as tb2 on tb1.NENDO = tb2.NENDO and tb1.TCD = tb2.TCD and tb1.HCD = tb2.HCD"
        ' gikbn1 is pasted in as a literal, so the database sees a constant test such as "1 = 0
        ' and ..." or "1 = 1 and ...", and that test switches between the two filters. NENDO is
        ' compared as quoted text, while TCD and HCD are compared as numbers. HCD is also limited
        ' to 300 through 887 in both modes.
        sql += " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.HCD between 300 and 887 and ((" & gikbn1 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ") or (" & gikbn1 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"
        Try
            ' The transaction opens before the outer query, so every update issued inside the loop
            ' belongs to it.
            db.BeginTransaction()
            rs = db.ExecuteSql2(sql, -1)
            If rs.HasRows = True Then
                While rs.Read = True
                    Dim dsql As String = ""
                    ' Both TCD and HCD are fixed by the WHERE clause, so the grouped query yields
                    ' at most one row of sums.
                    dsql += "select"
                    dsql += " sum(H0491) as tb1_H0491"
                    dsql += ",sum(H0492) as tb1_H0492"
                    dsql += ",sum(H0493) as tb1_H0493"
                    dsql += ",sum(H0494) as tb1_H0494"
                    dsql += ",sum(H0497) as tb1_H0497"
                    dsql += ",sum(H0501) as tb1_H0501"
                    dsql += ",sum(H0502) as tb1_H0502"
                    dsql += ",sum(H0503) as tb1_H0503"
                    dsql += ",sum(H0504) as tb1_H0504"
                    dsql += ",sum(H0507) as tb1_H0507"
                    dsql += ",sum(H0511) as tb1_H0511"
                    dsql += ",sum(H0513) as tb1_H0513"
                    dsql += ",sum(H0514) as tb1_H0514"
                    dsql += ",sum(H0517) as tb1_H0517"
                    dsql += ",sum(H0541) as tb1_H0541"
                    dsql += ",sum(H0542) as tb1_H0542"
                    dsql += ",sum(H0543) as tb1_H0543"
                    dsql += ",sum(H0544) as tb1_H0544"
                    dsql += ",sum(H0547) as tb1_H0547"
                    dsql += ",sum(H0561) as tb1_H0561"
                    dsql += ",sum(H0562) as tb1_H0562"
                    dsql += ",sum(H0563) as tb1_H0563"
                    dsql += ",sum(H0564) as tb1_H0564"
                    dsql += ",sum(H0567) as tb1_H0567"
                    dsql += ",sum(H0571) as tb1_H0571"
                    dsql += ",sum(H0572) as tb1_H0572"
                    dsql += ",sum(H0573) as tb1_H0573"
                    dsql += ",sum(H0574) as tb1_H0574"
                    dsql += ",sum(H0577) as tb1_H0577"
                    dsql += ",sum(H0734) as tb1_H0734"
                    dsql += ",sum(H0735) as tb1_H0735"
                    dsql += ",sum(H0736) as tb1_H0736"
                    dsql += ",sum(H0737) as tb1_H0737"
                    ' H1141, H1142, H1151 and H1152 are written to J4141, J4142, J4151 and J4152.
                    ' These are the only columns whose number changes between source and target;
                    ' every other Hnnnn goes to Jnnnn.
                    dsql += ",sum(H1141) as tb1_H1141"
                    dsql += ",sum(H0738) as tb1_H0738"
                    dsql += ",sum(H1142) as tb1_H1142"
                    dsql += ",sum(H0739) as tb1_H0739"
                    dsql += ",sum(H0754) as tb1_H0754"
                    dsql += ",sum(H0755) as tb1_H0755"
                    dsql += ",sum(H0756) as tb1_H0756"
                    dsql += ",sum(H0757) as tb1_H0757"
                    dsql += ",sum(H1151) as tb1_H1151"
                    dsql += ",sum(H0758) as tb1_H0758"
                    dsql += ",sum(H1152) as tb1_H1152"
                    dsql += ",sum(H0759) as tb1_H0759"
                    dsql += ",sum(H0921) as tb1_H0921"
                    dsql += ",sum(H0922) as tb1_H0922"
                    dsql += ",sum(H0923) as tb1_H0923"
                    dsql += ",sum(H0931) as tb1_H0931"
                    dsql += ",sum(H0932) as tb1_H0932"
                    dsql += ",sum(H0933) as tb1_H0933"
                    dsql += ",sum(H0941) as tb1_H0941"
                    dsql += ",sum(H0942) as tb1_H0942"
                    dsql += ",sum(H0943) as tb1_H0943"
                    dsql += ",sum(H0951) as tb1_H0951"
                    dsql += ",sum(H0952) as tb1_H0952"
                    dsql += ",sum(H0953) as tb1_H0953"
                    dsql += ",sum(H0961) as tb1_H0961"
                    dsql += ",sum(H0962) as tb1_H0962"
                    dsql += ",sum(H0963) as tb1_H0963"
                    dsql += ",sum(H0971) as tb1_H0971"
                    dsql += ",sum(H0972) as tb1_H0972"
                    dsql += ",sum(H0973) as tb1_H0973"
                    dsql += ",sum(H0981) as tb1_H0981"
                    dsql += ",sum(H0982) as tb1_H0982"
                    dsql += ",sum(H0983) as tb1_H0983"
                    dsql += ",sum(H0991) as tb1_H0991"
                    dsql += ",sum(H0992) as tb1_H0992"
                    dsql += ",sum(H0993) as tb1_H0993"
                    dsql += " from HENKT124 as tb1"
                    ' STUKI and ETUKI are quoted, so TUKI is compared as text. For example, STUKI
                    ' '04' and ETUKI '06' take the rows '04', '05' and '06'. Any range works only
                    ' as far as the stored month strings sort in order.
                    dsql &= " where tb1.TUKI between '" & rs("STUKI") & "' and '" & rs("ETUKI") & "' and tb1.TCD = " & rs("TCD") & " and tb1.HCD = " & rs("HCD")
                    dsql += " group by tb1.TCD , tb1.HCD;"

                    rs2 = db.ExecuteSql2(dsql, -1)
                    ' When HENKT124 has no rows in the range, no update is sent, and the row keeps
                    ' its previous totals instead of being zeroed.
                    If rs2.HasRows = True Then
                        ' A single Read is enough, because the grouping above returns at most one
                        ' row.
                        rs2.Read()
                        ' The update is keyed on the outer row's PKSEQ. Each selected JISKT224 row
                        ' therefore receives the sums for its own joined month range, even when
                        ' several rows share TCD and HCD.
                        Dim usql As String = "update JISKT224 set "
                        usql &= " J0491 = " & rs2("tb1_H0491")
                        usql &= ",J0492 = " & rs2("tb1_H0492")
                        usql &= ",J0493 = " & rs2("tb1_H0493")
                        usql &= ",J0494 = " & rs2("tb1_H0494")
                        usql &= ",J0497 = " & rs2("tb1_H0497")
                        usql &= ",J0501 = " & rs2("tb1_H0501")
                        usql &= ",J0502 = " & rs2("tb1_H0502")
                        usql &= ",J0503 = " & rs2("tb1_H0503")
                        usql &= ",J0504 = " & rs2("tb1_H0504")
                        usql &= ",J0507 = " & rs2("tb1_H0507")
                        usql &= ",J0511 = " & rs2("tb1_H0511")
                        usql &= ",J0513 = " & rs2("tb1_H0513")
                        usql &= ",J0514 = " & rs2("tb1_H0514")
                        usql &= ",J0517 = " & rs2("tb1_H0517")
                        usql &= ",J0541 = " & rs2("tb1_H0541")
                        usql &= ",J0542 = " & rs2("tb1_H0542")
                        usql &= ",J0543 = " & rs2("tb1_H0543")
                        usql &= ",J0544 = " & rs2("tb1_H0544")
                        usql &= ",J0547 = " & rs2("tb1_H0547")
                        usql &= ",J0561 = " & rs2("tb1_H0561")
                        usql &= ",J0562 = " & rs2("tb1_H0562")
                        usql &= ",J0563 = " & rs2("tb1_H0563")
                        usql &= ",J0564 = " & rs2("tb1_H0564")
                        usql &= ",J0567 = " & rs2("tb1_H0567")
                        usql &= ",J0571 = " & rs2("tb1_H0571")
                        usql &= ",J0572 = " & rs2("tb1_H0572")
                        usql &= ",J0573 = " & rs2("tb1_H0573")
                        usql &= ",J0574 = " & rs2("tb1_H0574")
                        usql &= ",J0577 = " & rs2("tb1_H0577")
                        usql &= ",J0734 = " & rs2("tb1_H0734")
                        usql &= ",J0735 = " & rs2("tb1_H0735")
                        usql &= ",J0736 = " & rs2("tb1_H0736")
                        usql &= ",J0737 = " & rs2("tb1_H0737")
                        ' This is the first of the four renamed targets, and it takes the H1141
                        ' sum.
                        usql &= ",J4141 = " & rs2("tb1_H1141")
                        usql &= ",J0738 = " & rs2("tb1_H0738")
                        usql &= ",J4142 = " & rs2("tb1_H1142")
                        usql &= ",J0739 = " & rs2("tb1_H0739")
                        usql &= ",J0754 = " & rs2("tb1_H0754")
                        usql &= ",J0755 = " & rs2("tb1_H0755")
                        usql &= ",J0756 = " & rs2("tb1_H0756")
                        usql &= ",J0757 = " & rs2("tb1_H0757")
                        usql &= ",J4151 = " & rs2("tb1_H1151")
                        usql &= ",J0758 = " & rs2("tb1_H0758")
                        usql &= ",J4152 = " & rs2("tb1_H1152")
                        usql &= ",J0759 = " & rs2("tb1_H0759")
                        usql &= ",J0921 = " & rs2("tb1_H0921")
                        usql &= ",J0922 = " & rs2("tb1_H0922")
                        usql &= ",J0923 = " & rs2("tb1_H0923")
                        usql &= ",J0931 = " & rs2("tb1_H0931")
                        usql &= ",J0932 = " & rs2("tb1_H0932")
                        usql &= ",J0933 = " & rs2("tb1_H0933")
                        usql &= ",J0941 = " & rs2("tb1_H0941")
                        usql &= ",J0942 = " & rs2("tb1_H0942")
                        usql &= ",J0943 = " & rs2("tb1_H0943")
                        usql &= ",J0951 = " & rs2("tb1_H0951")
                        usql &= ",J0952 = " & rs2("tb1_H0952")
                        usql &= ",J0953 = " & rs2("tb1_H0953")
                        usql &= ",J0961 = " & rs2("tb1_H0961")
                        usql &= ",J0962 = " & rs2("tb1_H0962")
                        usql &= ",J0963 = " & rs2("tb1_H0963")
                        usql &= ",J0971 = " & rs2("tb1_H0971")
                        usql &= ",J0972 = " & rs2("tb1_H0972")
                        usql &= ",J0973 = " & rs2("tb1_H0973")
                        usql &= ",J0981 = " & rs2("tb1_H0981")
                        usql &= ",J0982 = " & rs2("tb1_H0982")
                        usql &= ",J0983 = " & rs2("tb1_H0983")
                        usql &= ",J0991 = " & rs2("tb1_H0991")
                        usql &= ",J0992 = " & rs2("tb1_H0992")
                        usql &= ",J0993 = " & rs2("tb1_H0993")
                        usql &= " where PKSEQ = " & rs("PKSEQ")
                        usql += ";"

                        ' The update runs while the outer reader is still positioned on the
                        ' current row, and it uses the same transaction.
                        db.ExecuteSql(usql, -1)
                    End If
                    ' The inner reader is released on each pass so the next ExecuteSql2 call can
                    ' assign a fresh one to rs2. The Finally block disposes the last one again;
                    ' for standard data readers, a second Dispose does nothing.
                    rs2.Dispose()
                End While
            End If
            ' The commit happens only after every selected row has been processed. An exception on
            ' any row means none of the updates are committed here.
            db.CommitTransaction()
            rc = True
        Catch ex As Exception
            ' The rollback depends on ConFlg. When it is False, the open transaction is left as it
            ' is before the exception propagates.
            If ConFlg = True Then
                db.RollbackTransaction()
            End If
            ' The error is rethrown with the method name in front of the original message, and the
            ' original exception is kept as InnerException for callers.
            Throw New Exception("JT22集34 " + ex.Message, ex)
        Finally
            ' This cleanup runs after either the commit or the rethrow, so a reader left open by a
            ' mid-loop failure is still released.
            If rs2 IsNot Nothing Then
                rs2.Dispose()
            End If
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        ' rc becomes True only after the commit, and every failure leaves by the rethrow above.
        ' Callers therefore get True or an exception, and never False.
        Return rc
    End Function
End Class
