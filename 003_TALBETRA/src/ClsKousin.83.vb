' Recalculates stored figures in the tables JISY07012 and JISY07011 for the year in gﾈﾝﾄﾞ and the
' TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, working one row at a time. Both functions select rows the same way. With
' gikbn1 = 0 they take only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, with gikbn1 = 1 they take every HCD whose SEL
' in 保険者マスタ is 1, and they keep only DIV 14 rows. Each function reads its rows through
' db.ExecuteSql2 and, while that reader is still open, runs one UPDATE per row keyed by PKSEQ
' through db.ExecuteSql. J060124更33 copies JISY07WK values into column groups numbered by DIV, and
' J060124更51 writes totals built from its own columns and from Refer2 lookups in JISY08K7.
Partial Public Class ClsKousin

    ''' <summary>
    ''' Copies the JISY07WK figures for each joined NENDO/TCD/HCD into the matching DIV 14 row of
    ''' JISY07012. It also stores three products of those figures with the rounded J0044 value. It
    ''' returns True once every selected row has been updated, or throws.
    ''' </summary>
    Function J060124更33(ByVal gikbn1 As Integer) As Boolean

        Dim rd As Odbc.OdbcDataReader = Nothing
        ' The False default is never returned: the Try either reaches the True assignment or the
        ' Catch rethrows.
        J060124更33 = False
        Dim sql As String
        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J300101 as tb1_J300101"
        sql = sql & ",tb1.J300102 as tb1_J300102"
        sql = sql & ",tb1.J300103 as tb1_J300103"
        sql = sql & ",tb1.J300104 as tb1_J300104"
        sql = sql & ",tb1.J300105 as tb1_J300105"
        sql = sql & ",tb1.J300106 as tb1_J300106"
        sql = sql & ",tb1.J300107 as tb1_J300107"
        sql = sql & ",tb1.J300201 as tb1_J300201"
        sql = sql & ",tb1.J300202 as tb1_J300202"
        sql = sql & ",tb1.J300203 as tb1_J300203"
        sql = sql & ",tb1.J300204 as tb1_J300204"
        sql = sql & ",tb1.J300205 as tb1_J300205"
        sql = sql & ",tb1.J300206 as tb1_J300206"
        sql = sql & ",tb1.J300207 as tb1_J300207"
        sql = sql & ",tb1.J300301 as tb1_J300301"
        sql = sql & ",tb1.J300302 as tb1_J300302"
        sql = sql & ",tb1.J300303 as tb1_J300303"
        sql = sql & ",tb1.J300304 as tb1_J300304"
        sql = sql & ",tb1.J300305 as tb1_J300305"
        sql = sql & ",tb1.J300306 as tb1_J300306"
        sql = sql & ",tb1.J300307 as tb1_J300307"
        sql = sql & ",tb1.J300401 as tb1_J300401"
        sql = sql & ",tb1.J300402 as tb1_J300402"
        sql = sql & ",tb1.J300403 as tb1_J300403"
        sql = sql & ",tb1.J300404 as tb1_J300404"
        sql = sql & ",tb1.J300405 as tb1_J300405"
        sql = sql & ",tb1.J300406 as tb1_J300406"
        sql = sql & ",tb1.J300407 as tb1_J300407"
        sql = sql & ",tb1.J304001 as tb1_J304001"
        sql = sql & ",tb1.J304002 as tb1_J304002"
        sql = sql & ",tb1.J304003 as tb1_J304003"
        sql = sql & ",tb1.J304004 as tb1_J304004"
        sql = sql & ",tb1.J304005 as tb1_J304005"
        sql = sql & ",tb1.J304006 as tb1_J304006"
        sql = sql & ",tb1.J304007 as tb1_J304007"
        sql = sql & ",tb1.J304101 as tb1_J304101"
        sql = sql & ",tb1.J304102 as tb1_J304102"
        sql = sql & ",tb1.J304103 as tb1_J304103"
        sql = sql & ",tb1.J304104 as tb1_J304104"
        sql = sql & ",tb1.J304105 as tb1_J304105"
        sql = sql & ",tb1.J304106 as tb1_J304106"
        sql = sql & ",tb1.J304107 as tb1_J304107"
        sql = sql & ",tb1.J304401 as tb1_J304401"
        sql = sql & ",tb1.J304402 as tb1_J304402"
        sql = sql & ",tb1.J304403 as tb1_J304403"
        sql = sql & ",tb1.J304404 as tb1_J304404"
        sql = sql & ",tb1.J304405 as tb1_J304405"
        sql = sql & ",tb1.J304406 as tb1_J304406"
        sql = sql & ",tb1.J304407 as tb1_J304407"
        sql = sql & ",tb1.J304501 as tb1_J304501"
        sql = sql & ",tb1.J304502 as tb1_J304502"
        sql = sql & ",tb1.J304503 as tb1_J304503"
        sql = sql & ",tb1.J304504 as tb1_J304504"
        sql = sql & ",tb1.J304505 as tb1_J304505"
        sql = sql & ",tb1.J304506 as tb1_J304506"
        sql = sql & ",tb1.J304507 as tb1_J304507"
        sql = sql & ",tb1.J334101 as tb1_J334101"
        sql = sql & ",tb1.J334102 as tb1_J334102"
        sql = sql & ",tb1.J334103 as tb1_J334103"
        sql = sql & ",tb1.J334104 as tb1_J334104"
        sql = sql & ",tb1.J334105 as tb1_J334105"
        sql = sql & ",tb1.J334106 as tb1_J334106"
        sql = sql & ",tb1.J334107 as tb1_J334107"
        sql = sql & ",tb1.J334501 as tb1_J334501"
        sql = sql & ",tb1.J334502 as tb1_J334502"
        sql = sql & ",tb1.J334503 as tb1_J334503"
        sql = sql & ",tb1.J334504 as tb1_J334504"
        sql = sql & ",tb1.J334505 as tb1_J334505"
        sql = sql & ",tb1.J334506 as tb1_J334506"
        sql = sql & ",tb1.J334507 as tb1_J334507"
        sql = sql & ",tb1.J364101 as tb1_J364101"
        sql = sql & ",tb1.J364102 as tb1_J364102"
        sql = sql & ",tb1.J364103 as tb1_J364103"
        sql = sql & ",tb1.J364104 as tb1_J364104"
        sql = sql & ",tb1.J364105 as tb1_J364105"
        sql = sql & ",tb1.J364106 as tb1_J364106"
        sql = sql & ",tb1.J364107 as tb1_J364107"
        sql = sql & ",tb1.J364501 as tb1_J364501"
        sql = sql & ",tb1.J364502 as tb1_J364502"
        sql = sql & ",tb1.J364503 as tb1_J364503"
        sql = sql & ",tb1.J364504 as tb1_J364504"
        sql = sql & ",tb1.J364505 as tb1_J364505"
        sql = sql & ",tb1.J364506 as tb1_J364506"
        sql = sql & ",tb1.J364507 as tb1_J364507"
        sql = sql & ",tb2.DIV as tb2_DIV"
        sql = sql & ",tb2.J0001 as tb2_J0001"
        sql = sql & ",tb2.J0002 as tb2_J0002"
        sql = sql & ",tb2.J0003 as tb2_J0003"
        sql = sql & ",tb2.J0004 as tb2_J0004"
        sql = sql & ",tb2.J0040 as tb2_J0040"
        sql = sql & ",tb2.J0041 as tb2_J0041"
        sql = sql & ",tb2.J0044 as tb2_J0044"
        sql = sql & ",tb2.J0341 as tb2_J0341"
        sql = sql & ",tb2.J0641 as tb2_J0641"
        sql = sql & " from JISY07012 as tb1"
        sql = sql & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 chooses the branch inside SQL. With 0, only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches.
        ' With 1, the row matches when the subquery on 保険者マスタ returns SEL = 1. Any other value
        ' matches nothing, so the function updates nothing and still returns True. gﾈﾝﾄﾞ,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read here, at build time, so they must already hold
        ' the wanted values.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( "
        sql = sql & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1)) and  tb1.NENDO = tb2.NENDO "
        ' Only DIV 14 rows of JISY07012 are updated. Each one can join to several JISY07WK rows
        ' with DIV up to 7, so the loop may see the same PKSEQ once per JISY07WK row.
        sql = sql & " and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb1.DIV = 14 and tb2.DIV <= 7"

        Try

            ' The reader stays open for the whole loop, and the UPDATEs below run while it is
            ' still open.
            rd = db.ExecuteSql2(sql)

            Dim up_sql As String

            ' With no matching rows the loop is skipped and the function still returns True.
            If rd.HasRows Then

                Do While rd.Read

                    ' A DBNull in any of these columns cannot convert to Decimal. It raises
                    ' InvalidCastException, which the Catch rewraps.
                    Dim J0041 As Decimal = rd("tb2_J0041")
                    ' J0044 passes through cm.Round once, and that rounded value is both stored
                    ' and used in all three products below, so they stay consistent with the
                    ' stored J3044 column.
                    Dim J0044 As Decimal = cm.Round(rd("tb2_J0044"), 4, 0)
                    Dim J0341 As Decimal = rd("tb2_J0341")
                    Dim J0641 As Decimal = rd("tb2_J0641")

                    up_sql = "UPDATE JISY07012 SET "
                    ' The key columns and CHKKEY are rewritten from the row's own values, so the
                    ' statement always sets them alongside the computed columns.
                    up_sql = up_sql & " NENDO =  '" & rd("tb1_NENDO") & "'"
                    up_sql = up_sql & ",TCD =  " & rd("tb1_TCD")
                    up_sql = up_sql & ",HCD =  " & rd("tb1_HCD")
                    up_sql = up_sql & ",DIV =  " & rd("tb1_DIV")
                    up_sql = up_sql & ",CHKKEY =  '" & SqlText(rd("tb1_CHKKEY")) & "'"
                    Dim div As Integer
                    ' The JISY07WK DIV picks which column group is written: DIV 3 formats as "03",
                    ' so J0001 goes to J300103, J0041 to J304103, and so on. The selected columns
                    ' for each group run from suffix 01 to 07, matching the DIV <= 7 filter.
                    div = rd("tb2_DIV")
                    up_sql = up_sql & ",J3001" & div.ToString("d2") & "='" & SqlText(rd("tb2_J0001")) & "'"
                    up_sql = up_sql & ",J3002" & div.ToString("d2") & "='" & SqlText(rd("tb2_J0002")) & "'"
                    up_sql = up_sql & ",J3003" & div.ToString("d2") & "='" & SqlText(rd("tb2_J0003")) & "'"
                    up_sql = up_sql & ",J3004" & div.ToString("d2") & "='" & SqlText(rd("tb2_J0004")) & "'"
                    up_sql = up_sql & ",J3040" & div.ToString("d2") & "='" & SqlText(rd("tb2_J0040")) & "'"
                    ' Decimal values are concatenated into the statement as text with no quotes,
                    ' unlike the string columns above, which pass through SqlText and are quoted.
                    up_sql = up_sql & ",J3041" & div.ToString("d2") & "=" & J0041
                    up_sql = up_sql & ",J3044" & div.ToString("d2") & "=" & J0044
                    ' Each product is J0041, J0341 or J0641 times the rounded J0044, passed
                    ' through cm.Round with arguments 0 and 1. For example, J0041 = 1000 and J0044
                    ' = 0.1234 give the unrounded product 123.4 before that call.
                    up_sql = up_sql & ",J3045" & div.ToString("d2") & "=" & cm.Round(J0041 * J0044, 0, 1)
                    up_sql = up_sql & ",J3341" & div.ToString("d2") & "=" & J0341
                    up_sql = up_sql & ",J3345" & div.ToString("d2") & "=" & cm.Round(J0341 * J0044, 0, 1)
                    up_sql = up_sql & ",J3641" & div.ToString("d2") & "=" & J0641
                    up_sql = up_sql & ",J3645" & div.ToString("d2") & "=" & cm.Round(J0641 * J0044, 0, 1)
                    ' The WHERE clause targets one row by PKSEQ. When one JISY07012 row joins to
                    ' several JISY07WK rows, each statement touches only its own DIV suffix, and
                    ' later statements leave earlier groups in place.
                    up_sql = up_sql & " where PKSEQ = " & rd("tb1_PKSEQ") & ";"

                    ' Each row is written with its own statement as soon as it is read, so an
                    ' exception partway through leaves the rows updated so far as they are.
                    db.ExecuteSql(up_sql)


                Loop

            End If

            ' This is reached only after the reader is exhausted with no exception.
            J060124更33 = True

        Catch ex As Exception

            ' The message is prefixed with the function name and the original exception is kept as
            ' InnerException, so callers can tell which step failed.
            Throw New Exception("J060124更33 " & ex.Message, ex)
        Finally

            ' Runs on success and on failure. rd is still Nothing if ExecuteSql2 threw, so the
            ' check avoids a null call.
            If rd IsNot Nothing Then rd.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' For each DIV 14 row of JISY07011 with HCD from 300 to 887, writes six totals. Two come from
    ''' Refer2 lookups in JISY08K7 and four from sums of the row's own J2041xx and J2045xx columns.
    ''' It returns True when all rows are done, or throws.
    ''' </summary>
    Function J060124更51(ByVal gikbn1 As Integer) As Boolean

        Dim rd As Odbc.OdbcDataReader = Nothing
        ' As in J060124更33, this False is never returned, because failures are rethrown.
        J060124更51 = False
        Dim sql As String
        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J2021 as tb1_J2021"
        sql = sql & ",tb1.J2031 as tb1_J2031"
        sql = sql & ",tb1.J200101 as tb1_J200101"
        sql = sql & ",tb1.J200102 as tb1_J200102"
        sql = sql & ",tb1.J200103 as tb1_J200103"
        sql = sql & ",tb1.J200104 as tb1_J200104"
        sql = sql & ",tb1.J200105 as tb1_J200105"
        sql = sql & ",tb1.J200106 as tb1_J200106"
        sql = sql & ",tb1.J200107 as tb1_J200107"
        sql = sql & ",tb1.J200108 as tb1_J200108"
        sql = sql & ",tb1.J200109 as tb1_J200109"
        sql = sql & ",tb1.J200201 as tb1_J200201"
        sql = sql & ",tb1.J200202 as tb1_J200202"
        sql = sql & ",tb1.J200203 as tb1_J200203"
        sql = sql & ",tb1.J200204 as tb1_J200204"
        sql = sql & ",tb1.J200205 as tb1_J200205"
        sql = sql & ",tb1.J200206 as tb1_J200206"
        sql = sql & ",tb1.J200207 as tb1_J200207"
        sql = sql & ",tb1.J200208 as tb1_J200208"
        sql = sql & ",tb1.J200209 as tb1_J200209"
        sql = sql & ",tb1.J200301 as tb1_J200301"
        sql = sql & ",tb1.J200302 as tb1_J200302"
        sql = sql & ",tb1.J200303 as tb1_J200303"
        sql = sql & ",tb1.J200304 as tb1_J200304"
        sql = sql & ",tb1.J200305 as tb1_J200305"
        sql = sql & ",tb1.J200306 as tb1_J200306"
        sql = sql & ",tb1.J200307 as tb1_J200307"
        sql = sql & ",tb1.J200308 as tb1_J200308"
        sql = sql & ",tb1.J200309 as tb1_J200309"
        sql = sql & ",tb1.J200401 as tb1_J200401"
        sql = sql & ",tb1.J200402 as tb1_J200402"
        sql = sql & ",tb1.J200403 as tb1_J200403"
        sql = sql & ",tb1.J200404 as tb1_J200404"
        sql = sql & ",tb1.J200405 as tb1_J200405"
        sql = sql & ",tb1.J200406 as tb1_J200406"
        sql = sql & ",tb1.J200407 as tb1_J200407"
        sql = sql & ",tb1.J200408 as tb1_J200408"
        sql = sql & ",tb1.J200409 as tb1_J200409"
        sql = sql & ",tb1.J204001 as tb1_J204001"
        sql = sql & ",tb1.J204002 as tb1_J204002"
        sql = sql & ",tb1.J204003 as tb1_J204003"
        sql = sql & ",tb1.J204004 as tb1_J204004"
        sql = sql & ",tb1.J204005 as tb1_J204005"
        sql = sql & ",tb1.J204006 as tb1_J204006"
        sql = sql & ",tb1.J204007 as tb1_J204007"
        sql = sql & ",tb1.J204008 as tb1_J204008"
        sql = sql & ",tb1.J204009 as tb1_J204009"
        sql = sql & ",tb1.J204101 as tb1_J204101"
        sql = sql & ",tb1.J204102 as tb1_J204102"
        sql = sql & ",tb1.J204103 as tb1_J204103"
        sql = sql & ",tb1.J204104 as tb1_J204104"
        sql = sql & ",tb1.J204105 as tb1_J204105"
        sql = sql & ",tb1.J204106 as tb1_J204106"
        sql = sql & ",tb1.J204107 as tb1_J204107"
        sql = sql & ",tb1.J204108 as tb1_J204108"
        sql = sql & ",tb1.J204109 as tb1_J204109"
        sql = sql & ",tb1.J204401 as tb1_J204401"
        sql = sql & ",tb1.J204402 as tb1_J204402"
        sql = sql & ",tb1.J204403 as tb1_J204403"
        sql = sql & ",tb1.J204404 as tb1_J204404"
        sql = sql & ",tb1.J204405 as tb1_J204405"
        sql = sql & ",tb1.J204406 as tb1_J204406"
        sql = sql & ",tb1.J204407 as tb1_J204407"
        sql = sql & ",tb1.J204408 as tb1_J204408"
        sql = sql & ",tb1.J204409 as tb1_J204409"
        sql = sql & ",tb1.J204501 as tb1_J204501"
        sql = sql & ",tb1.J204502 as tb1_J204502"
        sql = sql & ",tb1.J204503 as tb1_J204503"
        sql = sql & ",tb1.J204504 as tb1_J204504"
        sql = sql & ",tb1.J204505 as tb1_J204505"
        sql = sql & ",tb1.J204506 as tb1_J204506"
        sql = sql & ",tb1.J204507 as tb1_J204507"
        sql = sql & ",tb1.J204508 as tb1_J204508"
        sql = sql & ",tb1.J204509 as tb1_J204509"
        sql = sql & ",tb1.J2201 as tb1_J2201"
        sql = sql & ",tb1.J2205 as tb1_J2205"
        sql = sql & ",tb1.J2211 as tb1_J2211"
        sql = sql & ",tb1.J2215 as tb1_J2215"
        sql = sql & ",tb1.J2321 as tb1_J2321"
        sql = sql & ",tb1.J2331 as tb1_J2331"
        sql = sql & ",tb1.J234101 as tb1_J234101"
        sql = sql & ",tb1.J234102 as tb1_J234102"
        sql = sql & ",tb1.J234103 as tb1_J234103"
        sql = sql & ",tb1.J234104 as tb1_J234104"
        sql = sql & ",tb1.J234105 as tb1_J234105"
        sql = sql & ",tb1.J234106 as tb1_J234106"
        sql = sql & ",tb1.J234107 as tb1_J234107"
        sql = sql & ",tb1.J234108 as tb1_J234108"
        sql = sql & ",tb1.J234109 as tb1_J234109"
        sql = sql & ",tb1.J234501 as tb1_J234501"
        sql = sql & ",tb1.J234502 as tb1_J234502"
        sql = sql & ",tb1.J234503 as tb1_J234503"
        sql = sql & ",tb1.J234504 as tb1_J234504"
        sql = sql & ",tb1.J234505 as tb1_J234505"
        sql = sql & ",tb1.J234506 as tb1_J234506"
        sql = sql & ",tb1.J234507 as tb1_J234507"
        sql = sql & ",tb1.J234508 as tb1_J234508"
        sql = sql & ",tb1.J234509 as tb1_J234509"
        sql = sql & ",tb1.J2501 as tb1_J2501"
        sql = sql & ",tb1.J2505 as tb1_J2505"
        sql = sql & ",tb1.J2511 as tb1_J2511"
        sql = sql & ",tb1.J2515 as tb1_J2515"
        sql = sql & ",tb1.J2621 as tb1_J2621"
        sql = sql & ",tb1.J2631 as tb1_J2631"
        sql = sql & ",tb1.J264101 as tb1_J264101"
        sql = sql & ",tb1.J264102 as tb1_J264102"
        sql = sql & ",tb1.J264103 as tb1_J264103"
        sql = sql & ",tb1.J264104 as tb1_J264104"
        sql = sql & ",tb1.J264105 as tb1_J264105"
        sql = sql & ",tb1.J264106 as tb1_J264106"
        sql = sql & ",tb1.J264107 as tb1_J264107"
        sql = sql & ",tb1.J264108 as tb1_J264108"
        sql = sql & ",tb1.J264109 as tb1_J264109"
        sql = sql & ",tb1.J264501 as tb1_J264501"
        sql = sql & ",tb1.J264502 as tb1_J264502"
        sql = sql & ",tb1.J264503 as tb1_J264503"
        sql = sql & ",tb1.J264504 as tb1_J264504"
        sql = sql & ",tb1.J264505 as tb1_J264505"
        sql = sql & ",tb1.J264506 as tb1_J264506"
        sql = sql & ",tb1.J264507 as tb1_J264507"
        sql = sql & ",tb1.J264508 as tb1_J264508"
        sql = sql & ",tb1.J264509 as tb1_J264509"
        sql = sql & ",tb1.J2801 as tb1_J2801"
        sql = sql & ",tb1.J2805 as tb1_J2805"
        sql = sql & ",tb1.J2811 as tb1_J2811"
        sql = sql & ",tb1.J2815 as tb1_J2815"
        sql = sql & " from JISY07011 as tb1"
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( "
        ' The selection is the same as in J060124更33, narrowed further by HCD BETWEEN 300 AND 887,
        ' which includes both ends. There is no join, so each PKSEQ is visited once.
        sql = sql & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))  and  tb1.HCD between 300 and 887  and  tb1.DIV = 14 "

        Try

            ' Each Refer2 call and UPDATE in the loop is issued while this reader is still open.
            rd = db.ExecuteSql2(sql)

            Dim up_sql As String

            If rd.HasRows Then

                Do While rd.Read

                    Dim J14Y4 As Date = rd("tb1_NENDO")

                    ' Refer2 is called with table JISY08K7, the expression
                    ' J0011-J0015+J0071-J0075+J0171-J0175, a condition on this row's NENDO, TCD
                    ' and HCD with KBN '722A', and an empty last argument. Its result becomes
                    ' J2021.
                    Dim J33Y1 As Decimal = Refer2("JISY08K7",
                        "J0011-J0015+J0071-J0075+J0171-J0175",
                        "NENDO = '" & rd("tb1_NENDO") & "' And TCD = " & rd("tb1_TCD") & " And HCD = " & rd("tb1_HCD") & " And KBN = '722A'", "")


                    ' The second lookup uses the same condition with a five-pair expression, and
                    ' its result becomes J2031.
                    Dim J33Y2 As Decimal = Refer2("JISY08K7",
                        "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
                        "NENDO = '" & rd("tb1_NENDO") & "' And TCD = " & rd("tb1_TCD") & " And HCD = " & rd("tb1_HCD") & " And KBN = '722A'", "")


                    ' These nine values, and the nine below, must be non-null. A DBNull fails the
                    ' Decimal conversion and ends the run through the Catch.
                    Dim J204101 As Decimal = rd("tb1_J204101")
                    Dim J204102 As Decimal = rd("tb1_J204102")
                    Dim J204103 As Decimal = rd("tb1_J204103")
                    Dim J204104 As Decimal = rd("tb1_J204104")
                    Dim J204105 As Decimal = rd("tb1_J204105")
                    Dim J204106 As Decimal = rd("tb1_J204106")
                    Dim J204107 As Decimal = rd("tb1_J204107")
                    Dim J204108 As Decimal = rd("tb1_J204108")
                    Dim J204109 As Decimal = rd("tb1_J204109")

                    Dim J204501 As Decimal = rd("tb1_J204501")
                    Dim J204502 As Decimal = rd("tb1_J204502")
                    Dim J204503 As Decimal = rd("tb1_J204503")
                    Dim J204504 As Decimal = rd("tb1_J204504")
                    Dim J204505 As Decimal = rd("tb1_J204505")
                    Dim J204506 As Decimal = rd("tb1_J204506")
                    Dim J204507 As Decimal = rd("tb1_J204507")
                    Dim J204508 As Decimal = rd("tb1_J204508")
                    Dim J204509 As Decimal = rd("tb1_J204509")

                    ' The two monthly sums cover suffixes 01 to 09. For example, J204101 to
                    ' J204109 of 10, 20, 0, 0, 0, 0, 0, 0, 5 give J201M1 = 35.
                    Dim J201M1 = J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109
                    Dim J201M2 = J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509


                    up_sql = "UPDATE JISY07011 SET "
                    up_sql = up_sql & " NENDO =  '" & rd("tb1_NENDO") & "'"
                    up_sql = up_sql & ",TCD =  " & rd("tb1_TCD")
                    up_sql = up_sql & ",HCD =  " & rd("tb1_HCD")
                    up_sql = up_sql & ",DIV =  " & rd("tb1_DIV")
                    up_sql = up_sql & ",CHKKEY =  '" & SqlText(rd("tb1_CHKKEY")) & "'"

                    ' All six values are concatenated as unquoted numbers. The per-suffix columns
                    ' J2041xx and J2045xx are only read here, never written.
                    up_sql = up_sql & ",J2021 =  " & J33Y1
                    up_sql = up_sql & ",J2031 =  " & J33Y2
                    up_sql = up_sql & ",J2201 =  " & J201M1
                    up_sql = up_sql & ",J2205 =  " & J201M2
                    ' J2211 and J2215 share the two lookup values and differ only in the monthly
                    ' sum. With J33Y1 = 100, J33Y2 = 50, J201M1 = 35 and J201M2 = 20, J2211 = 185
                    ' and J2215 = 170.
                    up_sql = up_sql & ",J2211 =  " & (J33Y1 + J33Y2 + J201M1)
                    up_sql = up_sql & ",J2215 =  " & (J33Y1 + J33Y2 + J201M2)

                    ' The WHERE clause targets one row by PKSEQ, so each statement changes only
                    ' the row just read.
                    up_sql = up_sql & " where PKSEQ = " & rd("tb1_PKSEQ") & ";"

                    ' Statements run one by one with no enclosing transaction in this code, so
                    ' rows updated before a failure keep their new totals.
                    db.ExecuteSql(up_sql)

                Loop

            End If

            ' This is reached only after every selected row is updated without an exception.
            J060124更51 = True

        Catch ex As Exception

            ' The original exception is kept as InnerException behind the function-name prefix.
            Throw New Exception("J060124更51 " & ex.Message, ex)
        Finally

            ' Disposal happens whether the loop finished or threw, and it is skipped when
            ' ExecuteSql2 failed before assigning rd.
            If rd IsNot Nothing Then rd.Dispose()
        End Try

    End Function


End Class
