' Clears one fixed set of columns in the JISY07011 records that match year, TCD, DIV 07 and either
' one HCD or the 保険者マスタ selection flag. The filter takes its values from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are not set in this method and so must hold the wanted values before the
' call. J060112Z更22 builds a SELECT and reads its rows one at a time through an OdbcDataReader.
' For each row it sends an UPDATE keyed by PKSEQ that empties the text columns and zeroes the
' amount columns. It returns True when the loop ends, including when nothing matched, and wraps
' any failure in a new exception. Option Strict Off is needed because the reader's Object values
' are joined into SQL text with the & operator, which strict mode rejects.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsKousin

    'J060112Z更22 *****************************************************
    Public Function J060112Z更22(gikbn1 As Integer) As Boolean
        ' rdTmp starts as Nothing so the Finally block can tell whether a reader was ever obtained
        ' before a failure.
        Dim rdTmp As OdbcDataReader = Nothing
        J060112Z更22 = False

        ' Every selected column gets a tb1_ alias, and the loop looks values up by those alias
        ' names, so an alias changed here must also change in the matching rdTmp lookup. Of the
        ' 115 columns selected, only PKSEQ, NENDO, TCD, HCD, DIV and CHKKEY are read back.
        Dim sql As String = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J200101 as tb1_J200101"
        sql += ",tb1.J200102 as tb1_J200102"
        sql += ",tb1.J200103 as tb1_J200103"
        sql += ",tb1.J200104 as tb1_J200104"
        sql += ",tb1.J200105 as tb1_J200105"
        sql += ",tb1.J200106 as tb1_J200106"
        sql += ",tb1.J200107 as tb1_J200107"
        sql += ",tb1.J200108 as tb1_J200108"
        sql += ",tb1.J200109 as tb1_J200109"
        sql += ",tb1.J200201 as tb1_J200201"
        sql += ",tb1.J200202 as tb1_J200202"
        sql += ",tb1.J200203 as tb1_J200203"
        sql += ",tb1.J200204 as tb1_J200204"
        sql += ",tb1.J200205 as tb1_J200205"
        sql += ",tb1.J200206 as tb1_J200206"
        sql += ",tb1.J200207 as tb1_J200207"
        sql += ",tb1.J200208 as tb1_J200208"
        sql += ",tb1.J200209 as tb1_J200209"
        sql += ",tb1.J200301 as tb1_J200301"
        sql += ",tb1.J200302 as tb1_J200302"
        sql += ",tb1.J200303 as tb1_J200303"
        sql += ",tb1.J200304 as tb1_J200304"
        sql += ",tb1.J200305 as tb1_J200305"
        sql += ",tb1.J200306 as tb1_J200306"
        sql += ",tb1.J200307 as tb1_J200307"
        sql += ",tb1.J200308 as tb1_J200308"
        sql += ",tb1.J200309 as tb1_J200309"
        sql += ",tb1.J200401 as tb1_J200401"
        sql += ",tb1.J200402 as tb1_J200402"
        sql += ",tb1.J200403 as tb1_J200403"
        sql += ",tb1.J200404 as tb1_J200404"
        sql += ",tb1.J200405 as tb1_J200405"
        sql += ",tb1.J200406 as tb1_J200406"
        sql += ",tb1.J200407 as tb1_J200407"
        sql += ",tb1.J200408 as tb1_J200408"
        sql += ",tb1.J200409 as tb1_J200409"
        sql += ",tb1.J204001 as tb1_J204001"
        sql += ",tb1.J204002 as tb1_J204002"
        sql += ",tb1.J204003 as tb1_J204003"
        sql += ",tb1.J204004 as tb1_J204004"
        sql += ",tb1.J204005 as tb1_J204005"
        sql += ",tb1.J204006 as tb1_J204006"
        sql += ",tb1.J204007 as tb1_J204007"
        sql += ",tb1.J204008 as tb1_J204008"
        sql += ",tb1.J204009 as tb1_J204009"
        sql += ",tb1.J204101 as tb1_J204101"
        sql += ",tb1.J204102 as tb1_J204102"
        sql += ",tb1.J204103 as tb1_J204103"
        sql += ",tb1.J204104 as tb1_J204104"
        sql += ",tb1.J204105 as tb1_J204105"
        sql += ",tb1.J204106 as tb1_J204106"
        sql += ",tb1.J204107 as tb1_J204107"
        sql += ",tb1.J204108 as tb1_J204108"
        sql += ",tb1.J204109 as tb1_J204109"
        sql += ",tb1.J204401 as tb1_J204401"
        sql += ",tb1.J204402 as tb1_J204402"
        sql += ",tb1.J204403 as tb1_J204403"
        sql += ",tb1.J204404 as tb1_J204404"
        sql += ",tb1.J204405 as tb1_J204405"
        sql += ",tb1.J204406 as tb1_J204406"
        sql += ",tb1.J204407 as tb1_J204407"
        sql += ",tb1.J204408 as tb1_J204408"
        sql += ",tb1.J204409 as tb1_J204409"
        sql += ",tb1.J204501 as tb1_J204501"
        sql += ",tb1.J204502 as tb1_J204502"
        sql += ",tb1.J204503 as tb1_J204503"
        sql += ",tb1.J204504 as tb1_J204504"
        sql += ",tb1.J204505 as tb1_J204505"
        sql += ",tb1.J204506 as tb1_J204506"
        sql += ",tb1.J204507 as tb1_J204507"
        sql += ",tb1.J204508 as tb1_J204508"
        sql += ",tb1.J204509 as tb1_J204509"
        sql += ",tb1.J234101 as tb1_J234101"
        sql += ",tb1.J234102 as tb1_J234102"
        sql += ",tb1.J234103 as tb1_J234103"
        sql += ",tb1.J234104 as tb1_J234104"
        sql += ",tb1.J234105 as tb1_J234105"
        sql += ",tb1.J234106 as tb1_J234106"
        sql += ",tb1.J234107 as tb1_J234107"
        sql += ",tb1.J234108 as tb1_J234108"
        sql += ",tb1.J234109 as tb1_J234109"
        sql += ",tb1.J234501 as tb1_J234501"
        sql += ",tb1.J234502 as tb1_J234502"
        sql += ",tb1.J234503 as tb1_J234503"
        sql += ",tb1.J234504 as tb1_J234504"
        sql += ",tb1.J234505 as tb1_J234505"
        sql += ",tb1.J234506 as tb1_J234506"
        sql += ",tb1.J234507 as tb1_J234507"
        sql += ",tb1.J234508 as tb1_J234508"
        sql += ",tb1.J234509 as tb1_J234509"
        sql += ",tb1.J264101 as tb1_J264101"
        sql += ",tb1.J264102 as tb1_J264102"
        sql += ",tb1.J264103 as tb1_J264103"
        sql += ",tb1.J264104 as tb1_J264104"
        sql += ",tb1.J264105 as tb1_J264105"
        sql += ",tb1.J264106 as tb1_J264106"
        sql += ",tb1.J264107 as tb1_J264107"
        sql += ",tb1.J264108 as tb1_J264108"
        sql += ",tb1.J264109 as tb1_J264109"
        sql += ",tb1.J264501 as tb1_J264501"
        sql += ",tb1.J264502 as tb1_J264502"
        sql += ",tb1.J264503 as tb1_J264503"
        sql += ",tb1.J264504 as tb1_J264504"
        sql += ",tb1.J264505 as tb1_J264505"
        sql += ",tb1.J264506 as tb1_J264506"
        sql += ",tb1.J264507 as tb1_J264507"
        sql += ",tb1.J264508 as tb1_J264508"
        sql += ",tb1.J264509 as tb1_J264509"
        ' tb1 is also the name the subquery in the filter uses to reach the outer row, so the
        ' alias must stay the same in both places.
        sql += " from JISY07011 as tb1"
        ' The Date is turned into text with the current culture's format, so that text has to
        ' match how NENDO is stored.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' TCD is written without quotes, so it is compared with the text that ToString gives for
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Through tb1.TCD, the correlated subquery that follows only looks at
        ' master rows for this same TCD.
        sql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' gikbn1 goes into the SQL as a literal, giving "0 = 0" or "1 = 1", and that literal
        ' switches between the two branches. In the SEL branch, an HCD with no master row compares
        ' against NULL and is not matched. More than one master row for the same TCD and HCD makes
        ' the subquery fail.
        sql += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
            & " and   " & gikbn1.ToString() _
            & " = 0)" _
            & " or ( (select SEL from 保険者マスタ" _
            & " where " _
            & " TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD)  = 1 " _
            & " and   " & gikbn1.ToString() _
            & "= 1)) " _
            & " and  tb1.DIV = 07 "
        ' Worked example of the finished filter: with gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5, the clause
        ' reads "(tb1.HCD = 5 and 0 = 0) or (... and 0 = 1)", so only HCD 5 rows match. With
        ' gikbn1 = 1 the first arm becomes "1 = 0", and every HCD whose master SEL is 1 matches.
        ' Any other value, such as 2, makes both arms false, so no rows are selected and the
        ' method still returns True.
        Try
            ' The updates below run while this reader is still open and being read.
            rdTmp = db.ExecuteSql2(sql)
            ' With no matching rows the loop is skipped and True is still returned, so the result
            ' does not show whether any row was changed.
            If rdTmp.HasRows = True Then
                ' Each Read moves to the next matched row, and its UPDATE is built and sent before
                ' the reader advances again.
                While rdTmp.Read
                    ' The key columns are written back with the values just read, so they stay the
                    ' same. TUKI is not in the SET list, so it also keeps its value.
                    Dim sqlupd As String = "UPDATE JISY07011 SET "
                    ' NENDO is the first SET entry and has no leading comma, while every later
                    ' entry starts with one; adding, removing or moving a column has to keep that
                    ' pattern or the statement breaks.
                    sqlupd += " NENDO =  '" & rdTmp("tb1_NENDO") & "'"
                    ' TCD, HCD and DIV are written without quotes, so the value read back goes in
                    ' as a bare literal in whatever text form the reader's value gives.
                    sqlupd += ",TCD =  " & rdTmp("tb1_TCD")
                    sqlupd += ",HCD =  " & rdTmp("tb1_HCD")
                    sqlupd += ",DIV =  " & rdTmp("tb1_DIV")
                    ' CHKKEY is quoted like NENDO, so it is written back as a text literal.
                    sqlupd += ",CHKKEY =  '" & rdTmp("tb1_CHKKEY") & "'"
                    ' The J2001 to J2004 groups and the J2040 group are text columns and are set
                    ' to an empty string.
                    sqlupd += ",J200101 =  '" & "'"
                    sqlupd += ",J200102 =  '" & "'"
                    sqlupd += ",J200103 =  '" & "'"
                    sqlupd += ",J200104 =  '" & "'"
                    sqlupd += ",J200105 =  '" & "'"
                    sqlupd += ",J200106 =  '" & "'"
                    sqlupd += ",J200107 =  '" & "'"
                    sqlupd += ",J200108 =  '" & "'"
                    sqlupd += ",J200109 =  '" & "'"
                    sqlupd += ",J200201 =  '" & "'"
                    sqlupd += ",J200202 =  '" & "'"
                    sqlupd += ",J200203 =  '" & "'"
                    sqlupd += ",J200204 =  '" & "'"
                    sqlupd += ",J200205 =  '" & "'"
                    sqlupd += ",J200206 =  '" & "'"
                    sqlupd += ",J200207 =  '" & "'"
                    sqlupd += ",J200208 =  '" & "'"
                    sqlupd += ",J200209 =  '" & "'"
                    sqlupd += ",J200301 =  '" & "'"
                    sqlupd += ",J200302 =  '" & "'"
                    sqlupd += ",J200303 =  '" & "'"
                    sqlupd += ",J200304 =  '" & "'"
                    sqlupd += ",J200305 =  '" & "'"
                    sqlupd += ",J200306 =  '" & "'"
                    sqlupd += ",J200307 =  '" & "'"
                    sqlupd += ",J200308 =  '" & "'"
                    sqlupd += ",J200309 =  '" & "'"
                    sqlupd += ",J200401 =  '" & "'"
                    sqlupd += ",J200402 =  '" & "'"
                    sqlupd += ",J200403 =  '" & "'"
                    sqlupd += ",J200404 =  '" & "'"
                    sqlupd += ",J200405 =  '" & "'"
                    sqlupd += ",J200406 =  '" & "'"
                    sqlupd += ",J200407 =  '" & "'"
                    sqlupd += ",J200408 =  '" & "'"
                    sqlupd += ",J200409 =  '" & "'"
                    sqlupd += ",J204001 =  '" & "'"
                    sqlupd += ",J204002 =  '" & "'"
                    sqlupd += ",J204003 =  '" & "'"
                    sqlupd += ",J204004 =  '" & "'"
                    sqlupd += ",J204005 =  '" & "'"
                    sqlupd += ",J204006 =  '" & "'"
                    sqlupd += ",J204007 =  '" & "'"
                    sqlupd += ",J204008 =  '" & "'"
                    sqlupd += ",J204009 =  '" & "'"
                    ' The J2041, J2044 and J2045 groups and the J2341, J2345, J2641 and J2645
                    ' groups are amount columns and are set to 0. The select reads the same
                    ' columns, but only the key values are reused.
                    sqlupd += ",J204101 =  " & 0
                    ' Concatenating the Integer 0 gives the text "0", so each amount column
                    ' receives a numeric zero rather than an empty string.
                    sqlupd += ",J204102 =  " & 0
                    sqlupd += ",J204103 =  " & 0
                    sqlupd += ",J204104 =  " & 0
                    sqlupd += ",J204105 =  " & 0
                    sqlupd += ",J204106 =  " & 0
                    sqlupd += ",J204107 =  " & 0
                    sqlupd += ",J204108 =  " & 0
                    sqlupd += ",J204109 =  " & 0
                    sqlupd += ",J204401 =  " & 0
                    sqlupd += ",J204402 =  " & 0
                    sqlupd += ",J204403 =  " & 0
                    sqlupd += ",J204404 =  " & 0
                    sqlupd += ",J204405 =  " & 0
                    sqlupd += ",J204406 =  " & 0
                    sqlupd += ",J204407 =  " & 0
                    sqlupd += ",J204408 =  " & 0
                    sqlupd += ",J204409 =  " & 0
                    sqlupd += ",J204501 =  " & 0
                    sqlupd += ",J204502 =  " & 0
                    sqlupd += ",J204503 =  " & 0
                    sqlupd += ",J204504 =  " & 0
                    sqlupd += ",J204505 =  " & 0
                    sqlupd += ",J204506 =  " & 0
                    sqlupd += ",J204507 =  " & 0
                    sqlupd += ",J204508 =  " & 0
                    sqlupd += ",J204509 =  " & 0
                    sqlupd += ",J234101 =  " & 0
                    sqlupd += ",J234102 =  " & 0
                    sqlupd += ",J234103 =  " & 0
                    sqlupd += ",J234104 =  " & 0
                    sqlupd += ",J234105 =  " & 0
                    sqlupd += ",J234106 =  " & 0
                    sqlupd += ",J234107 =  " & 0
                    sqlupd += ",J234108 =  " & 0
                    sqlupd += ",J234109 =  " & 0
                    sqlupd += ",J234501 =  " & 0
                    sqlupd += ",J234502 =  " & 0
                    sqlupd += ",J234503 =  " & 0
                    sqlupd += ",J234504 =  " & 0
                    sqlupd += ",J234505 =  " & 0
                    sqlupd += ",J234506 =  " & 0
                    sqlupd += ",J234507 =  " & 0
                    sqlupd += ",J234508 =  " & 0
                    sqlupd += ",J234509 =  " & 0
                    sqlupd += ",J264101 =  " & 0
                    sqlupd += ",J264102 =  " & 0
                    sqlupd += ",J264103 =  " & 0
                    sqlupd += ",J264104 =  " & 0
                    sqlupd += ",J264105 =  " & 0
                    sqlupd += ",J264106 =  " & 0
                    sqlupd += ",J264107 =  " & 0
                    sqlupd += ",J264108 =  " & 0
                    sqlupd += ",J264109 =  " & 0
                    sqlupd += ",J264501 =  " & 0
                    sqlupd += ",J264502 =  " & 0
                    sqlupd += ",J264503 =  " & 0
                    sqlupd += ",J264504 =  " & 0
                    sqlupd += ",J264505 =  " & 0
                    sqlupd += ",J264506 =  " & 0
                    sqlupd += ",J264507 =  " & 0
                    sqlupd += ",J264508 =  " & 0
                    ' This is the last SET entry, so it has no trailing comma, and the WHERE
                    ' clause is appended straight after it.
                    sqlupd += ",J264509 =  " & 0
                    ' PKSEQ picks out the single row, so one UPDATE runs for each matched record.
                    ' Rows updated before a failure stay updated, because nothing here rolls them
                    ' back.
                    sqlupd += " where PKSEQ = " & rdTmp("tb1_PKSEQ") & ";"
                    ' The UPDATE is sent on its own as soon as it is built. Nothing checks the
                    ' row's current values, so a row that is already cleared is updated again. If
                    ' this call throws, the loop ends at Catch, and rows not yet read are left
                    ' unchanged.
                    db.ExecuteSql(sqlupd)
                End While
            End If
            ' This runs only after the loop ends normally. The Finally block still disposes the
            ' reader before control returns to the caller.
            Return True
        Catch ex As Exception
            ' The method name is added to the front of the message and the original exception is
            ' kept as InnerException.
            Throw New Exception("J060112Z更22 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure, so the reader is always released, including
            ' when ExecuteSql2 threw and rdTmp is still Nothing.
            If rdTmp IsNot Nothing Then
                rdTmp.Dispose()
            End If
        End Try

    End Function

End Class
