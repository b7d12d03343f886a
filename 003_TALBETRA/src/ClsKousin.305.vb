' Copies values from the JISY07WK work table into one numbered column group of the matching
' JISY07031 rows. J06031更23 pairs each JISY07031 row whose DIV is 0 with the JISY07WK rows that
' share its NENDO, TCD and HCD, filtered by the shared fields gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and by its
' gikbn1 argument. For each pair it issues a separate UPDATE keyed by PKSEQ, and the work row's
' DIV picks the two-digit suffix of the target columns. Both the query and the updates go through
' the db object, and cm.Round adjusts one value before it is written.
Option Explicit On

Imports TALBETRA.FileUtil
Imports TALBETRA.StrUtil

Partial Public Class ClsKousin
    ''' <summary>
    ''' gikbn1 = 0 limits the run to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 covers every HCD
    ''' whose 保険者マスタ row has SEL = 1. Any other value matches no row, so nothing is updated and True
    ''' is still returned.
    ''' </summary>
    Public Function J06031更23(gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose the reader on both the success
        ' path and the failure path.
        Dim odr As Odbc.OdbcDataReader = Nothing
        ' Stays False only when an exception occurs, and that exception is rethrown, so callers
        ' only ever receive True.
        Dim result As Boolean = False

        ' The tb1_ and tb2_ aliases keep columns that exist in both tables, such as DIV, readable
        ' separately. Only part of this list is used by the UPDATE below.
        Dim sql As String = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J200101 as tb1_J200101"
        sql &= ",tb1.J200102 as tb1_J200102"
        sql &= ",tb1.J200103 as tb1_J200103"
        sql &= ",tb1.J200104 as tb1_J200104"
        sql &= ",tb1.J200105 as tb1_J200105"
        sql &= ",tb1.J200106 as tb1_J200106"
        sql &= ",tb1.J200107 as tb1_J200107"
        sql &= ",tb1.J200108 as tb1_J200108"
        sql &= ",tb1.J200109 as tb1_J200109"
        sql &= ",tb1.J200201 as tb1_J200201"
        sql &= ",tb1.J200202 as tb1_J200202"
        sql &= ",tb1.J200203 as tb1_J200203"
        sql &= ",tb1.J200204 as tb1_J200204"
        sql &= ",tb1.J200205 as tb1_J200205"
        sql &= ",tb1.J200206 as tb1_J200206"
        sql &= ",tb1.J200207 as tb1_J200207"
        sql &= ",tb1.J200208 as tb1_J200208"
        sql &= ",tb1.J200209 as tb1_J200209"
        sql &= ",tb1.J200301 as tb1_J200301"
        sql &= ",tb1.J200302 as tb1_J200302"
        sql &= ",tb1.J200303 as tb1_J200303"
        sql &= ",tb1.J200304 as tb1_J200304"
        sql &= ",tb1.J200305 as tb1_J200305"
        sql &= ",tb1.J200306 as tb1_J200306"
        sql &= ",tb1.J200307 as tb1_J200307"
        sql &= ",tb1.J200308 as tb1_J200308"
        sql &= ",tb1.J200309 as tb1_J200309"
        sql &= ",tb1.J200401 as tb1_J200401"
        sql &= ",tb1.J200402 as tb1_J200402"
        sql &= ",tb1.J200403 as tb1_J200403"
        sql &= ",tb1.J200404 as tb1_J200404"
        sql &= ",tb1.J200405 as tb1_J200405"
        sql &= ",tb1.J200406 as tb1_J200406"
        sql &= ",tb1.J200407 as tb1_J200407"
        sql &= ",tb1.J200408 as tb1_J200408"
        sql &= ",tb1.J200409 as tb1_J200409"
        sql &= ",tb1.J204001 as tb1_J204001"
        sql &= ",tb1.J204002 as tb1_J204002"
        sql &= ",tb1.J204003 as tb1_J204003"
        sql &= ",tb1.J204004 as tb1_J204004"
        sql &= ",tb1.J204005 as tb1_J204005"
        sql &= ",tb1.J204006 as tb1_J204006"
        sql &= ",tb1.J204007 as tb1_J204007"
        sql &= ",tb1.J204008 as tb1_J204008"
        sql &= ",tb1.J204009 as tb1_J204009"
        sql &= ",tb1.J204101 as tb1_J204101"
        sql &= ",tb1.J204102 as tb1_J204102"
        sql &= ",tb1.J204103 as tb1_J204103"
        sql &= ",tb1.J204104 as tb1_J204104"
        sql &= ",tb1.J204105 as tb1_J204105"
        sql &= ",tb1.J204106 as tb1_J204106"
        sql &= ",tb1.J204107 as tb1_J204107"
        sql &= ",tb1.J204108 as tb1_J204108"
        sql &= ",tb1.J204109 as tb1_J204109"
        sql &= ",tb1.J204201 as tb1_J204201"
        sql &= ",tb1.J204202 as tb1_J204202"
        sql &= ",tb1.J204203 as tb1_J204203"
        sql &= ",tb1.J204204 as tb1_J204204"
        sql &= ",tb1.J204205 as tb1_J204205"
        sql &= ",tb1.J204206 as tb1_J204206"
        sql &= ",tb1.J204207 as tb1_J204207"
        sql &= ",tb1.J204208 as tb1_J204208"
        sql &= ",tb1.J204209 as tb1_J204209"
        sql &= ",tb1.J204401 as tb1_J204401"
        sql &= ",tb1.J204402 as tb1_J204402"
        sql &= ",tb1.J204403 as tb1_J204403"
        sql &= ",tb1.J204404 as tb1_J204404"
        sql &= ",tb1.J204405 as tb1_J204405"
        sql &= ",tb1.J204406 as tb1_J204406"
        sql &= ",tb1.J204407 as tb1_J204407"
        sql &= ",tb1.J204408 as tb1_J204408"
        sql &= ",tb1.J204409 as tb1_J204409"
        sql &= ",tb1.J204501 as tb1_J204501"
        sql &= ",tb1.J204502 as tb1_J204502"
        sql &= ",tb1.J204503 as tb1_J204503"
        sql &= ",tb1.J204504 as tb1_J204504"
        sql &= ",tb1.J204505 as tb1_J204505"
        sql &= ",tb1.J204506 as tb1_J204506"
        sql &= ",tb1.J204507 as tb1_J204507"
        sql &= ",tb1.J204508 as tb1_J204508"
        sql &= ",tb1.J204509 as tb1_J204509"
        sql &= ",tb1.J204701 as tb1_J204701"
        sql &= ",tb1.J204702 as tb1_J204702"
        sql &= ",tb1.J204703 as tb1_J204703"
        sql &= ",tb1.J204704 as tb1_J204704"
        sql &= ",tb1.J204705 as tb1_J204705"
        sql &= ",tb1.J204706 as tb1_J204706"
        sql &= ",tb1.J204707 as tb1_J204707"
        sql &= ",tb1.J204708 as tb1_J204708"
        sql &= ",tb1.J204709 as tb1_J204709"
        sql &= ",tb1.J204801 as tb1_J204801"
        sql &= ",tb1.J204802 as tb1_J204802"
        sql &= ",tb1.J204803 as tb1_J204803"
        sql &= ",tb1.J204804 as tb1_J204804"
        sql &= ",tb1.J204805 as tb1_J204805"
        sql &= ",tb1.J204806 as tb1_J204806"
        sql &= ",tb1.J204807 as tb1_J204807"
        sql &= ",tb1.J204808 as tb1_J204808"
        sql &= ",tb1.J204809 as tb1_J204809"
        ' The tb2 columns are the source values, and tb2.DIV selects which suffixed tb1 columns
        ' receive them.
        sql &= ",tb2.DIV as tb2_DIV"
        sql &= ",tb2.J0001 as tb2_J0001"
        sql &= ",tb2.J0002 as tb2_J0002"
        sql &= ",tb2.J0003 as tb2_J0003"
        sql &= ",tb2.J0004 as tb2_J0004"
        sql &= ",tb2.J0040 as tb2_J0040"
        sql &= ",tb2.J0041 as tb2_J0041"
        sql &= ",tb2.J0044 as tb2_J0044"
        sql &= ",tb2.J0045 as tb2_J0045"
        sql &= " from JISY07031 as tb1"
        sql &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The filter values are concatenated directly into the text. NENDO is quoted as text,
        ' while TCD and HCD are written as numbers.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "

        ' gikbn1 is placed into the SQL as a literal, so the database chooses the branch. For
        ' example, gikbn1 = 0 makes the first branch read "0 = 0" (true) and the second read "0=
        ' 1" (false).
        sql &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " "
        sql &= " and   " & gikbn1.ToString() & " = 0)"
        ' If 保険者マスタ has no row for the TCD/HCD pair, the subquery yields NULL. The comparison then
        ' fails, so that row is left out when gikbn1 = 1.
        sql &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        sql &= " and   " & gikbn1.ToString() & "= 1))"

        sql &= " and  tb1.NENDO = tb2.NENDO "
        sql &= " and  tb1.TCD = tb2.TCD "
        sql &= " and  tb1.HCD = tb2.HCD "
        ' Keeps the work-table DIV at 9 or below, which matches the highest suffix in the
        ' J20xx01–J20xx09 columns listed above.
        sql &= " and  tb2.DIV <= 9 "
        ' Only tb1 rows with DIV 0 are read and rewritten. Here 00 is compared as the number 0.
        sql &= " and  tb1.DIV = 00"

        Try
            odr = db.ExecuteSql2(sql)
            ' An empty result skips the loop, and the method still returns True.
            If odr.HasRows = True Then
                While odr.Read = True
                    ' Converting a NULL to Decimal throws, which ends the whole run. Updates
                    ' already executed for earlier rows are not undone by this method.
                    Dim J2041 As Decimal = odr("tb2_J0041")
                    ' Only J0044 passes through cm.Round with 4 and 0 before it is written. J0041
                    ' and J0045 are written exactly as read.
                    Dim J2044 As Decimal = cm.Round(odr("tb2_J0044"), 4, 0)
                    Dim J2045 As Decimal = odr("tb2_J0045")

                    ' The SET clause first writes the key columns and the J2042, J2047 and J2048
                    ' groups back with their current values, so they stay as they are. Only the
                    ' suffix-selected columns appended below receive new data.
                    sql = "UPDATE JISY07031 SET "
                    sql += " NENDO =  '" & odr("tb1_NENDO") & "'"
                    sql += ",TCD =  " & odr("tb1_TCD")
                    sql += ",HCD =  " & odr("tb1_HCD")
                    sql += ",DIV =  " & odr("tb1_DIV")
                    sql += ",CHKKEY =  '" & odr("tb1_CHKKEY") & "'"
                    sql += ",J204201 =  " & odr("tb1_J204201")
                    sql += ",J204202 =  " & odr("tb1_J204202")
                    sql += ",J204203 =  " & odr("tb1_J204203")
                    sql += ",J204204 =  " & odr("tb1_J204204")
                    sql += ",J204205 =  " & odr("tb1_J204205")
                    sql += ",J204206 =  " & odr("tb1_J204206")
                    sql += ",J204207 =  " & odr("tb1_J204207")
                    sql += ",J204208 =  " & odr("tb1_J204208")
                    sql += ",J204209 =  " & odr("tb1_J204209")
                    sql += ",J204701 =  " & odr("tb1_J204701")
                    sql += ",J204702 =  " & odr("tb1_J204702")
                    sql += ",J204703 =  " & odr("tb1_J204703")
                    sql += ",J204704 =  " & odr("tb1_J204704")
                    sql += ",J204705 =  " & odr("tb1_J204705")
                    sql += ",J204706 =  " & odr("tb1_J204706")
                    sql += ",J204707 =  " & odr("tb1_J204707")
                    sql += ",J204708 =  " & odr("tb1_J204708")
                    sql += ",J204709 =  " & odr("tb1_J204709")
                    sql += ",J204801 =  " & odr("tb1_J204801")
                    sql += ",J204802 =  " & odr("tb1_J204802")
                    sql += ",J204803 =  " & odr("tb1_J204803")
                    sql += ",J204804 =  " & odr("tb1_J204804")
                    sql += ",J204805 =  " & odr("tb1_J204805")
                    sql += ",J204806 =  " & odr("tb1_J204806")
                    sql += ",J204807 =  " & odr("tb1_J204807")
                    sql += ",J204808 =  " & odr("tb1_J204808")
                    sql += ",J204809 =  " & odr("tb1_J204809")
                    ' Worked example: a work row with DIV 3 formats as "03", so its values land in
                    ' J200103, J200203, J200303, J200403, J204003, J204103, J204403 and J204503.
                    Dim gHNbr As Integer = odr("tb2_DIV")
                    ' Single quotes are doubled so that text containing an apostrophe stays inside
                    ' its SQL string literal.
                    sql += ",J2001" & gHNbr.ToString("d2") & "='" & Replace(odr("tb2_J0001") & "", "'", "''") & "'"
                    sql += ",J2002" & gHNbr.ToString("d2") & "='" & Replace(odr("tb2_J0002") & "", "'", "''") & "'"
                    sql += ",J2003" & gHNbr.ToString("d2") & "='" & Replace(odr("tb2_J0003") & "", "'", "''") & "'"
                    sql += ",J2004" & gHNbr.ToString("d2") & "='" & Replace(odr("tb2_J0004") & "", "'", "''") & "'"
                    sql += ",J2040" & gHNbr.ToString("d2") & "='" & Replace(odr("tb2_J0040") & "", "'", "''") & "'"
                    ' The numeric values are appended without quotes.
                    sql += ",J2041" & gHNbr.ToString("d2") & "=" & J2041
                    sql += ",J2044" & gHNbr.ToString("d2") & "=" & J2044
                    sql += ",J2045" & gHNbr.ToString("d2") & "=" & J2045

                    ' PKSEQ limits each UPDATE to the one JISY07031 row that this pair came from.
                    sql += " where PKSEQ = " & odr("tb1_PKSEQ") & ";"
                    ' Runs once per joined row, while the reader is still open. A tb1 row paired
                    ' with several work rows receives one update for each of them.
                    db.ExecuteSql(sql)
                End While
            End If

            ' Reached only after every row has been updated without error.
            result = True

        Catch e As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception for diagnosis.
            Throw New Exception("J06031更23 " & e.Message, e)
        Finally
            ' Releases the reader whether the loop finished or threw.
            If odr IsNot Nothing Then odr.Dispose()
        End Try

        Return result
    End Function
End Class
