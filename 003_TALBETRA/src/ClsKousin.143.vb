' Resets and refills per-slot columns of JISY07002B rows chosen by gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
' Depending on gikbn1, the rows are further chosen by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or by the SEL flag in 保険者マスタ.
' J06006更42 blanks the text columns and zeroes the numeric columns for all nine two-digit slots,
' 01 to 09. J06006更43 copies values from JISY07WK into the single slot named by each work row's
' DIV, and the set 更42 clears is the same set 更43 writes, so running 更42 first leaves filled only
' the slots that have a work row. Both methods read with db.ExecuteSql2, send one UPDATE per row
' read through db.ExecuteSql keyed by PKSEQ, and either return True or throw an exception whose
' message starts with the method name.
Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses the row filter: 0 keeps rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps rows
    ''' whose 保険者マスタ entry has SEL = 1. With any other value neither branch of the OR holds, so no
    ''' rows are read and the method still returns True.
    ''' </summary>
    Public Function J06006更42(ByVal gikbn1 As Integer) As Boolean

        Dim dtA As Odbc.OdbcDataReader = Nothing
        ' Becomes True only after the loop completes; every exception is rethrown from the Catch,
        ' so the caller gets either True or an exception, never False.
        Dim flgSeikyu As Boolean = False
        Dim w_SQL As String
        Dim w_SQL2 As String

        'データ再取得
        w_SQL = "select "
        w_SQL += " tb1.PKSEQ as tb1_PKSEQ"
        w_SQL += ",tb1.NENDO as tb1_NENDO"
        w_SQL += ",tb1.TUKI as tb1_TUKI"
        w_SQL += ",tb1.TCD as tb1_TCD"
        w_SQL += ",tb1.HCD as tb1_HCD"
        w_SQL += ",tb1.DIV as tb1_DIV"
        w_SQL += ",tb1.CHKKEY as tb1_CHKKEY"
        w_SQL += ",tb1.J400101 as tb1_J400101"
        w_SQL += ",tb1.J400102 as tb1_J400102"
        w_SQL += ",tb1.J400103 as tb1_J400103"
        w_SQL += ",tb1.J400104 as tb1_J400104"
        w_SQL += ",tb1.J400105 as tb1_J400105"
        w_SQL += ",tb1.J400106 as tb1_J400106"
        w_SQL += ",tb1.J400107 as tb1_J400107"
        w_SQL += ",tb1.J400108 as tb1_J400108"
        w_SQL += ",tb1.J400109 as tb1_J400109"
        w_SQL += ",tb1.J400201 as tb1_J400201"
        w_SQL += ",tb1.J400202 as tb1_J400202"
        w_SQL += ",tb1.J400203 as tb1_J400203"
        w_SQL += ",tb1.J400204 as tb1_J400204"
        w_SQL += ",tb1.J400205 as tb1_J400205"
        w_SQL += ",tb1.J400206 as tb1_J400206"
        w_SQL += ",tb1.J400207 as tb1_J400207"
        w_SQL += ",tb1.J400208 as tb1_J400208"
        w_SQL += ",tb1.J400209 as tb1_J400209"
        w_SQL += ",tb1.J400301 as tb1_J400301"
        w_SQL += ",tb1.J400302 as tb1_J400302"
        w_SQL += ",tb1.J400303 as tb1_J400303"
        w_SQL += ",tb1.J400304 as tb1_J400304"
        w_SQL += ",tb1.J400305 as tb1_J400305"
        w_SQL += ",tb1.J400306 as tb1_J400306"
        w_SQL += ",tb1.J400307 as tb1_J400307"
        w_SQL += ",tb1.J400308 as tb1_J400308"
        w_SQL += ",tb1.J400309 as tb1_J400309"
        w_SQL += ",tb1.J400401 as tb1_J400401"
        w_SQL += ",tb1.J400402 as tb1_J400402"
        w_SQL += ",tb1.J400403 as tb1_J400403"
        w_SQL += ",tb1.J400404 as tb1_J400404"
        w_SQL += ",tb1.J400405 as tb1_J400405"
        w_SQL += ",tb1.J400406 as tb1_J400406"
        w_SQL += ",tb1.J400407 as tb1_J400407"
        w_SQL += ",tb1.J400408 as tb1_J400408"
        w_SQL += ",tb1.J400409 as tb1_J400409"
        w_SQL += ",tb1.J404001 as tb1_J404001"
        w_SQL += ",tb1.J404002 as tb1_J404002"
        w_SQL += ",tb1.J404003 as tb1_J404003"
        w_SQL += ",tb1.J404004 as tb1_J404004"
        w_SQL += ",tb1.J404005 as tb1_J404005"
        w_SQL += ",tb1.J404006 as tb1_J404006"
        w_SQL += ",tb1.J404007 as tb1_J404007"
        w_SQL += ",tb1.J404008 as tb1_J404008"
        w_SQL += ",tb1.J404009 as tb1_J404009"
        w_SQL += ",tb1.J404101 as tb1_J404101"
        w_SQL += ",tb1.J404102 as tb1_J404102"
        w_SQL += ",tb1.J404103 as tb1_J404103"
        w_SQL += ",tb1.J404104 as tb1_J404104"
        w_SQL += ",tb1.J404105 as tb1_J404105"
        w_SQL += ",tb1.J404106 as tb1_J404106"
        w_SQL += ",tb1.J404107 as tb1_J404107"
        w_SQL += ",tb1.J404108 as tb1_J404108"
        w_SQL += ",tb1.J404109 as tb1_J404109"
        w_SQL += ",tb1.J404401 as tb1_J404401"
        w_SQL += ",tb1.J404402 as tb1_J404402"
        w_SQL += ",tb1.J404403 as tb1_J404403"
        w_SQL += ",tb1.J404404 as tb1_J404404"
        w_SQL += ",tb1.J404405 as tb1_J404405"
        w_SQL += ",tb1.J404406 as tb1_J404406"
        w_SQL += ",tb1.J404407 as tb1_J404407"
        w_SQL += ",tb1.J404408 as tb1_J404408"
        w_SQL += ",tb1.J404409 as tb1_J404409"
        w_SQL += ",tb1.J404501 as tb1_J404501"
        w_SQL += ",tb1.J404502 as tb1_J404502"
        w_SQL += ",tb1.J404503 as tb1_J404503"
        w_SQL += ",tb1.J404504 as tb1_J404504"
        w_SQL += ",tb1.J404505 as tb1_J404505"
        w_SQL += ",tb1.J404506 as tb1_J404506"
        w_SQL += ",tb1.J404507 as tb1_J404507"
        w_SQL += ",tb1.J404508 as tb1_J404508"
        w_SQL += ",tb1.J404509 as tb1_J404509"
        w_SQL += " from JISY07002B as tb1"
        ' NENDO is compared as quoted text, while TCD and HCD are spliced in as bare numbers, so
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must render as numeric literals.
        w_SQL += "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        w_SQL += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is written as a literal into both branches, so the database picks the branch:
        ' with gikbn1 = 0 the test reads (HCD = n and 0 = 0) or (... and 0 = 1), and only the HCD
        ' match remains.
        w_SQL += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        ' When 保険者マスタ has no row for the TCD and HCD, the subquery yields NULL, the comparison
        ' with 1 is not true, and the row is skipped in the gikbn1 = 1 mode.
        w_SQL += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "

        Try
            dtA = db.ExecuteSql2(w_SQL)

            ' With no matching rows nothing is updated, and control still reaches the success
            ' flag.
            If dtA.HasRows = True Then

                While dtA.Read

                    ' Text slots J4001xx through J4004xx and J4040xx become empty strings, and
                    ' numeric slots J4041xx, J4044xx and J4045xx become 0, for every suffix 01 to
                    ' 09; these are exactly the columns 更43 can write.
                    w_SQL2 = "UPDATE JISY07002B SET "
                    w_SQL2 += " J400101 = ''"
                    w_SQL2 += ",J400102 = ''"
                    w_SQL2 += ",J400103 = ''"
                    w_SQL2 += ",J400104 = ''"
                    w_SQL2 += ",J400105 = ''"
                    w_SQL2 += ",J400106 = ''"
                    w_SQL2 += ",J400107 = ''"
                    w_SQL2 += ",J400108 = ''"
                    w_SQL2 += ",J400109 = ''"
                    w_SQL2 += ",J400201 = ''"
                    w_SQL2 += ",J400202 = ''"
                    w_SQL2 += ",J400203 = ''"
                    w_SQL2 += ",J400204 = ''"
                    w_SQL2 += ",J400205 = ''"
                    w_SQL2 += ",J400206 = ''"
                    w_SQL2 += ",J400207 = ''"
                    w_SQL2 += ",J400208 = ''"
                    w_SQL2 += ",J400209 = ''"
                    w_SQL2 += ",J400301 = ''"
                    w_SQL2 += ",J400302 = ''"
                    w_SQL2 += ",J400303 = ''"
                    w_SQL2 += ",J400304 = ''"
                    w_SQL2 += ",J400305 = ''"
                    w_SQL2 += ",J400306 = ''"
                    w_SQL2 += ",J400307 = ''"
                    w_SQL2 += ",J400308 = ''"
                    w_SQL2 += ",J400309 = ''"
                    w_SQL2 += ",J400401 = ''"
                    w_SQL2 += ",J400402 = ''"
                    w_SQL2 += ",J400403 = ''"
                    w_SQL2 += ",J400404 = ''"
                    w_SQL2 += ",J400405 = ''"
                    w_SQL2 += ",J400406 = ''"
                    w_SQL2 += ",J400407 = ''"
                    w_SQL2 += ",J400408 = ''"
                    w_SQL2 += ",J400409 = ''"
                    w_SQL2 += ",J404001 = ''"
                    w_SQL2 += ",J404002 = ''"
                    w_SQL2 += ",J404003 = ''"
                    w_SQL2 += ",J404004 = ''"
                    w_SQL2 += ",J404005 = ''"
                    w_SQL2 += ",J404006 = ''"
                    w_SQL2 += ",J404007 = ''"
                    w_SQL2 += ",J404008 = ''"
                    w_SQL2 += ",J404009 = ''"
                    w_SQL2 += ",J404101 =  " & 0
                    w_SQL2 += ",J404102 =  " & 0
                    w_SQL2 += ",J404103 =  " & 0
                    w_SQL2 += ",J404104 =  " & 0
                    w_SQL2 += ",J404105 =  " & 0
                    w_SQL2 += ",J404106 =  " & 0
                    w_SQL2 += ",J404107 =  " & 0
                    w_SQL2 += ",J404108 =  " & 0
                    w_SQL2 += ",J404109 =  " & 0
                    w_SQL2 += ",J404401 =  " & 0
                    w_SQL2 += ",J404402 =  " & 0
                    w_SQL2 += ",J404403 =  " & 0
                    w_SQL2 += ",J404404 =  " & 0
                    w_SQL2 += ",J404405 =  " & 0
                    w_SQL2 += ",J404406 =  " & 0
                    w_SQL2 += ",J404407 =  " & 0
                    w_SQL2 += ",J404408 =  " & 0
                    w_SQL2 += ",J404409 =  " & 0
                    w_SQL2 += ",J404501 =  " & 0
                    w_SQL2 += ",J404502 =  " & 0
                    w_SQL2 += ",J404503 =  " & 0
                    w_SQL2 += ",J404504 =  " & 0
                    w_SQL2 += ",J404505 =  " & 0
                    w_SQL2 += ",J404506 =  " & 0
                    w_SQL2 += ",J404507 =  " & 0
                    w_SQL2 += ",J404508 =  " & 0
                    w_SQL2 += ",J404509 =  " & 0
                    ' Each UPDATE targets one row by its PKSEQ, so one statement is sent per row
                    ' read.
                    w_SQL2 += " where PKSEQ = " & dtA.Item("tb1_PKSEQ") & ";"

                    ' The update goes through the same db object while the reader is still open,
                    ' one round trip per row.
                    db.ExecuteSql(w_SQL2)

                End While

            End If

            ' Reached both after updating rows and when the query returned none.
            flgSeikyu = True

        Catch ex As Exception
            ' The caught exception is kept as InnerException, and the method name is prefixed to
            ' its message so the caller can tell which step failed.
            Throw New Exception("J06006更42 " + ex.Message, ex)

        Finally
            ' dtA is still Nothing if ExecuteSql2 threw, hence the check; otherwise the reader is
            ' disposed on both success and failure.
            If dtA IsNot Nothing Then
                dtA.Dispose()
            End If

        End Try

        Return flgSeikyu

    End Function


    ''' <summary>
    ''' Uses the same gikbn1 filter as J06006更42. It updates only tb1 rows that have at least one
    ''' JISY07WK row with the same NENDO, TCD and HCD and a DIV of 9 or less.
    ''' </summary>
    Public Function J06006更43(ByVal gikbn1 As Integer) As Boolean

        Dim dtA As Odbc.OdbcDataReader = Nothing
        Dim flgSeikyu As Boolean = False
        Dim w_SQL As String
        Dim w_SQL2 As String
        ' Holds the DIV of the current work row; its two-digit form is the suffix of every column
        ' written for that row.
        Dim w_buf As Integer

        'データ再取得

        w_SQL = "select "
        w_SQL += " tb1.PKSEQ as tb1_PKSEQ"
        w_SQL += ",tb1.NENDO as tb1_NENDO"
        w_SQL += ",tb1.TUKI as tb1_TUKI"
        w_SQL += ",tb1.TCD as tb1_TCD"
        w_SQL += ",tb1.HCD as tb1_HCD"
        w_SQL += ",tb1.DIV as tb1_DIV"
        w_SQL += ",tb1.CHKKEY as tb1_CHKKEY"
        w_SQL += ",tb1.J400101 as tb1_J400101"
        w_SQL += ",tb1.J400102 as tb1_J400102"
        w_SQL += ",tb1.J400103 as tb1_J400103"
        w_SQL += ",tb1.J400104 as tb1_J400104"
        w_SQL += ",tb1.J400105 as tb1_J400105"
        w_SQL += ",tb1.J400106 as tb1_J400106"
        w_SQL += ",tb1.J400107 as tb1_J400107"
        w_SQL += ",tb1.J400108 as tb1_J400108"
        w_SQL += ",tb1.J400109 as tb1_J400109"
        w_SQL += ",tb1.J400201 as tb1_J400201"
        w_SQL += ",tb1.J400202 as tb1_J400202"
        w_SQL += ",tb1.J400203 as tb1_J400203"
        w_SQL += ",tb1.J400204 as tb1_J400204"
        w_SQL += ",tb1.J400205 as tb1_J400205"
        w_SQL += ",tb1.J400206 as tb1_J400206"
        w_SQL += ",tb1.J400207 as tb1_J400207"
        w_SQL += ",tb1.J400208 as tb1_J400208"
        w_SQL += ",tb1.J400209 as tb1_J400209"
        w_SQL += ",tb1.J400301 as tb1_J400301"
        w_SQL += ",tb1.J400302 as tb1_J400302"
        w_SQL += ",tb1.J400303 as tb1_J400303"
        w_SQL += ",tb1.J400304 as tb1_J400304"
        w_SQL += ",tb1.J400305 as tb1_J400305"
        w_SQL += ",tb1.J400306 as tb1_J400306"
        w_SQL += ",tb1.J400307 as tb1_J400307"
        w_SQL += ",tb1.J400308 as tb1_J400308"
        w_SQL += ",tb1.J400309 as tb1_J400309"
        w_SQL += ",tb1.J400401 as tb1_J400401"
        w_SQL += ",tb1.J400402 as tb1_J400402"
        w_SQL += ",tb1.J400403 as tb1_J400403"
        w_SQL += ",tb1.J400404 as tb1_J400404"
        w_SQL += ",tb1.J400405 as tb1_J400405"
        w_SQL += ",tb1.J400406 as tb1_J400406"
        w_SQL += ",tb1.J400407 as tb1_J400407"
        w_SQL += ",tb1.J400408 as tb1_J400408"
        w_SQL += ",tb1.J400409 as tb1_J400409"
        w_SQL += ",tb1.J404001 as tb1_J404001"
        w_SQL += ",tb1.J404002 as tb1_J404002"
        w_SQL += ",tb1.J404003 as tb1_J404003"
        w_SQL += ",tb1.J404004 as tb1_J404004"
        w_SQL += ",tb1.J404005 as tb1_J404005"
        w_SQL += ",tb1.J404006 as tb1_J404006"
        w_SQL += ",tb1.J404007 as tb1_J404007"
        w_SQL += ",tb1.J404008 as tb1_J404008"
        w_SQL += ",tb1.J404009 as tb1_J404009"
        w_SQL += ",tb1.J404101 as tb1_J404101"
        w_SQL += ",tb1.J404102 as tb1_J404102"
        w_SQL += ",tb1.J404103 as tb1_J404103"
        w_SQL += ",tb1.J404104 as tb1_J404104"
        w_SQL += ",tb1.J404105 as tb1_J404105"
        w_SQL += ",tb1.J404106 as tb1_J404106"
        w_SQL += ",tb1.J404107 as tb1_J404107"
        w_SQL += ",tb1.J404108 as tb1_J404108"
        w_SQL += ",tb1.J404109 as tb1_J404109"
        w_SQL += ",tb1.J404401 as tb1_J404401"
        w_SQL += ",tb1.J404402 as tb1_J404402"
        w_SQL += ",tb1.J404403 as tb1_J404403"
        w_SQL += ",tb1.J404404 as tb1_J404404"
        w_SQL += ",tb1.J404405 as tb1_J404405"
        w_SQL += ",tb1.J404406 as tb1_J404406"
        w_SQL += ",tb1.J404407 as tb1_J404407"
        w_SQL += ",tb1.J404408 as tb1_J404408"
        w_SQL += ",tb1.J404409 as tb1_J404409"
        w_SQL += ",tb1.J404501 as tb1_J404501"
        w_SQL += ",tb1.J404502 as tb1_J404502"
        w_SQL += ",tb1.J404503 as tb1_J404503"
        w_SQL += ",tb1.J404504 as tb1_J404504"
        w_SQL += ",tb1.J404505 as tb1_J404505"
        w_SQL += ",tb1.J404506 as tb1_J404506"
        w_SQL += ",tb1.J404507 as tb1_J404507"
        w_SQL += ",tb1.J404508 as tb1_J404508"
        w_SQL += ",tb1.J404509 as tb1_J404509"
        w_SQL += ",tb2.DIV as tb2_DIV"
        w_SQL += ",tb2.J0001 as tb2_J0001"
        w_SQL += ",tb2.J0002 as tb2_J0002"
        w_SQL += ",tb2.J0003 as tb2_J0003"
        w_SQL += ",tb2.J0004 as tb2_J0004"
        w_SQL += ",tb2.J0040 as tb2_J0040"
        w_SQL += ",tb2.J0041 as tb2_J0041"
        w_SQL += ",tb2.J0044 as tb2_J0044"
        w_SQL += " from JISY07002B as tb1"
        ' The join ignores TUKI, so one work row updates every tb1 row that shares its NENDO, TCD
        ' and HCD. A tb1 row matched by several work rows gets one UPDATE per work row, and when
        ' two of those share a DIV, the one read later wins.
        w_SQL += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        w_SQL += "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'"
        w_SQL += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        w_SQL += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        w_SQL += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        w_SQL += " and  tb1.NENDO = tb2.NENDO"
        w_SQL += "  and  tb1.TCD = tb2.TCD"
        w_SQL += "  and  tb1.HCD = tb2.HCD"
        ' Caps the suffix at 09, the highest suffix in the select list and in the columns 更42
        ' clears.
        w_SQL += "  and  tb2.DIV <= 9"

        Try
            dtA = db.ExecuteSql2(w_SQL)

            If dtA.HasRows = True Then

                While dtA.Read

                    ' DIV is converted to Integer on assignment; a database null cannot convert,
                    ' and the resulting exception is wrapped by the Catch.
                    w_buf = dtA.Item("tb2_DIV")
                    w_SQL2 = "UPDATE JISY07002B SET "
                    ' The DIV value is written as two digits to pick the target columns. DIV 3
                    ' writes J400103, J400203, J400303, J400403 and J404003, then J404103, J404403
                    ' and J404503. Text values pass through QuoteTextConv; a database null there gives
                    ' an empty string.
                    w_SQL2 += " J4001" & w_buf.ToString("d2") & "='" + QuoteTextConv(dtA.Item("tb2_J0001")) + "'"
                    w_SQL2 += ",J4002" & w_buf.ToString("d2") & "='" + QuoteTextConv(dtA.Item("tb2_J0002")) + "'"
                    w_SQL2 += ",J4003" & w_buf.ToString("d2") & "='" + QuoteTextConv(dtA.Item("tb2_J0003")) + "'"
                    w_SQL2 += ",J4004" & w_buf.ToString("d2") & "='" + QuoteTextConv(dtA.Item("tb2_J0004")) + "'"
                    w_SQL2 += ",J4040" & w_buf.ToString("d2") & "='" + QuoteTextConv(dtA.Item("tb2_J0040")) + "'"
                    ' J0041 and J0044 are written unquoted, as numeric literals in their default
                    ' string form.
                    w_SQL2 += ",J4041" & w_buf.ToString("d2") & "=" & dtA.Item("tb2_J0041")
                    w_SQL2 += ",J4044" & w_buf.ToString("d2") & "=" & dtA.Item("tb2_J0044")
                    ' J4045xx is J0041 times J0044, passed through cm.Round with arguments 0 and
                    ' 1. The pattern emits at least one digit with no grouping and no decimals, so
                    ' a rounded value of 4500 is written as 4500.
                    w_SQL2 += ",J4045" & w_buf.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(CDec(dtA.Item("tb2_J0041") * dtA.Item("tb2_J0044")), 0, 1))
                    w_SQL2 += " where PKSEQ = " & dtA.Item("tb1_PKSEQ") & ";"

                    ' The method sends no commit or rollback of its own; each row's UPDATE is sent
                    ' before the next row is read.
                    db.ExecuteSql(w_SQL2)

                End While

            End If

            ' As in 更42, this is reached whether or not any joined rows were found.
            flgSeikyu = True

        Catch ex As Exception
            ' Same wrapping as in 更42, with this method's name as the prefix.
            Throw New Exception("J06006更43 " + ex.Message, ex)

        Finally
            ' The reader is released here on every path, including when an UPDATE fails partway
            ' through the loop.
            If dtA IsNot Nothing Then
                dtA.Dispose()
            End If

        End Try

        ' True here means every joined row received its UPDATE without an exception.
        Return flgSeikyu
    End Function

End Class
