' Recomputes derived columns in two per-year master tables for the year, prefecture code and
' insurer code held in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Each method opens a reader with
' db.ExecuteSql2, builds one UPDATE per row keyed by PKSEQ, and runs it with db.ExecuteSql while
' the reader is still being read. The gikbn1 argument picks the scope: 0 limits work to the single
' insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every insurer whose SEL in 保険者マスタ is 1. Both methods either
' return True or throw an exception whose message starts with the method name, and both dispose
' the reader in every case.
Partial Public Class ClsKousin
    '共通クラス

    ''' <summary>
    ''' 収載医薬品単価マスター
    ''' </summary>
    Public Function J06022更33(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose it even when ExecuteSql2 or a
        ' later step throws.
        Dim recset As Odbc.OdbcDataReader = Nothing
        ' Stays False only on the exception path, and that path rethrows, so a caller sees either
        ' True or an exception, never False.
        Dim flg_J06022更33 As Boolean = False
        Dim strSQL As String

        ' The select list carries every per-category column of JISY07022 with suffixes 01 to 07,
        ' the same range the UPDATE below can target through tb2.DIV.
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J300101 as tb1_J300101"
        strSQL = strSQL & ",tb1.J300102 as tb1_J300102"
        strSQL = strSQL & ",tb1.J300103 as tb1_J300103"
        strSQL = strSQL & ",tb1.J300104 as tb1_J300104"
        strSQL = strSQL & ",tb1.J300105 as tb1_J300105"
        strSQL = strSQL & ",tb1.J300106 as tb1_J300106"
        strSQL = strSQL & ",tb1.J300107 as tb1_J300107"
        strSQL = strSQL & ",tb1.J300201 as tb1_J300201"
        strSQL = strSQL & ",tb1.J300202 as tb1_J300202"
        strSQL = strSQL & ",tb1.J300203 as tb1_J300203"
        strSQL = strSQL & ",tb1.J300204 as tb1_J300204"
        strSQL = strSQL & ",tb1.J300205 as tb1_J300205"
        strSQL = strSQL & ",tb1.J300206 as tb1_J300206"
        strSQL = strSQL & ",tb1.J300207 as tb1_J300207"
        strSQL = strSQL & ",tb1.J300301 as tb1_J300301"
        strSQL = strSQL & ",tb1.J300302 as tb1_J300302"
        strSQL = strSQL & ",tb1.J300303 as tb1_J300303"
        strSQL = strSQL & ",tb1.J300304 as tb1_J300304"
        strSQL = strSQL & ",tb1.J300305 as tb1_J300305"
        strSQL = strSQL & ",tb1.J300306 as tb1_J300306"
        strSQL = strSQL & ",tb1.J300307 as tb1_J300307"
        strSQL = strSQL & ",tb1.J300401 as tb1_J300401"
        strSQL = strSQL & ",tb1.J300402 as tb1_J300402"
        strSQL = strSQL & ",tb1.J300403 as tb1_J300403"
        strSQL = strSQL & ",tb1.J300404 as tb1_J300404"
        strSQL = strSQL & ",tb1.J300405 as tb1_J300405"
        strSQL = strSQL & ",tb1.J300406 as tb1_J300406"
        strSQL = strSQL & ",tb1.J300407 as tb1_J300407"
        strSQL = strSQL & ",tb1.J304001 as tb1_J304001"
        strSQL = strSQL & ",tb1.J304002 as tb1_J304002"
        strSQL = strSQL & ",tb1.J304003 as tb1_J304003"
        strSQL = strSQL & ",tb1.J304004 as tb1_J304004"
        strSQL = strSQL & ",tb1.J304005 as tb1_J304005"
        strSQL = strSQL & ",tb1.J304006 as tb1_J304006"
        strSQL = strSQL & ",tb1.J304007 as tb1_J304007"
        strSQL = strSQL & ",tb1.J304101 as tb1_J304101"
        strSQL = strSQL & ",tb1.J304102 as tb1_J304102"
        strSQL = strSQL & ",tb1.J304103 as tb1_J304103"
        strSQL = strSQL & ",tb1.J304104 as tb1_J304104"
        strSQL = strSQL & ",tb1.J304105 as tb1_J304105"
        strSQL = strSQL & ",tb1.J304106 as tb1_J304106"
        strSQL = strSQL & ",tb1.J304107 as tb1_J304107"
        strSQL = strSQL & ",tb1.J304401 as tb1_J304401"
        strSQL = strSQL & ",tb1.J304402 as tb1_J304402"
        strSQL = strSQL & ",tb1.J304403 as tb1_J304403"
        strSQL = strSQL & ",tb1.J304404 as tb1_J304404"
        strSQL = strSQL & ",tb1.J304405 as tb1_J304405"
        strSQL = strSQL & ",tb1.J304406 as tb1_J304406"
        strSQL = strSQL & ",tb1.J304407 as tb1_J304407"
        strSQL = strSQL & ",tb1.J304501 as tb1_J304501"
        strSQL = strSQL & ",tb1.J304502 as tb1_J304502"
        strSQL = strSQL & ",tb1.J304503 as tb1_J304503"
        strSQL = strSQL & ",tb1.J304504 as tb1_J304504"
        strSQL = strSQL & ",tb1.J304505 as tb1_J304505"
        strSQL = strSQL & ",tb1.J304506 as tb1_J304506"
        strSQL = strSQL & ",tb1.J304507 as tb1_J304507"

        ' tb2.DIV decides which suffixed column group of tb1 a joined row overwrites; J0041 and
        ' J0044 feed the numeric columns and the product column.
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0001 as tb2_J0001"
        strSQL = strSQL & ",tb2.J0002 as tb2_J0002"
        strSQL = strSQL & ",tb2.J0003 as tb2_J0003"
        strSQL = strSQL & ",tb2.J0004 as tb2_J0004"
        strSQL = strSQL & ",tb2.J0040 as tb2_J0040"
        strSQL = strSQL & ",tb2.J0041 as tb2_J0041"
        strSQL = strSQL & ",tb2.J0044 as tb2_J0044"

        strSQL = strSQL & " from JISY07022 as tb1"

        ' Joining on NENDO, TCD and HCD gives one result row per JISY07WK row of the same year,
        ' prefecture and insurer, so one tb1 record can be updated several times, once per tb2.DIV
        ' value.
        strSQL = strSQL & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' With gikbn1 = 0 only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches; with gikbn1 = 1 any insurer of
        ' the prefecture whose 保険者マスタ SEL is 1 matches; any other value satisfies neither branch,
        ' so nothing is selected and the method returns True without updating. tb2.DIV <= 7 keeps
        ' the suffix at 07 or below.
        strSQL = strSQL + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                + " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                + " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                + " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
                + " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) and " _
                + " tb1.NENDO = tb2.NENDO " _
                + " and  tb1.TCD = tb2.TCD " _
                + " and  tb1.HCD = tb2.HCD " _
                + " and  tb1.DIV = 01 and tb2.DIV <= 7"

        Try
            ' The reader stays open across the loop, and each row's UPDATE is issued through
            ' db.ExecuteSql before the next Read.
            recset = db.ExecuteSql2(strSQL)

            ' J0044 is held after rounding, and that rounded value, not the raw column, goes into
            ' both J3044xx and the product in J3045xx.
            Dim J0041 As Decimal
            Dim J0044 As Decimal
            Dim TEKIYOU_DIV As Integer

            ' When no row matches, the loop is skipped and the method still reports success.
            If recset.HasRows = True Then
                While recset.Read

                    ' Implicit conversion to Decimal. A DBNull here raises a cast error, which the
                    ' Catch below wraps with the method name.
                    J0041 = recset.Item("tb2_J0041")
                    J0044 = cm.Round(recset.Item("tb2_J0044"), 4, 0)

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so the UPDATE leaves them as they were and only the suffixed columns change.
                    strSQL = "UPDATE JISY07022 SET "
                    strSQL += " NENDO =  '" & recset.Item("tb1_NENDO") & "'"
                    strSQL += ",TCD =  " & recset.Item("tb1_TCD")
                    strSQL += ",HCD =  " & recset.Item("tb1_HCD")
                    strSQL += ",DIV =  " & recset.Item("tb1_DIV")
                    ' Doubling single quotes keeps a quote inside CHKKEY from ending the SQL
                    ' string literal early.
                    strSQL += ",CHKKEY =  '" & (recset.Item("tb1_CHKKEY") & "").Replace("'", "''") & "'"

                    ' The two-digit format builds the target column name: for example tb2.DIV = 3
                    ' makes J3001 into J300103 and J3045 into J304503.
                    TEKIYOU_DIV = recset.Item("tb2_DIV")
                    ' The five text columns are copied from JISY07WK into the group chosen by
                    ' tb2.DIV, with quotes doubled the same way as CHKKEY.
                    strSQL += ",J3001" & TEKIYOU_DIV.ToString("d2") & "='" & (recset.Item("tb2_J0001") & "").Replace("'", "''") & "'"
                    strSQL += ",J3002" & TEKIYOU_DIV.ToString("d2") & "='" & (recset.Item("tb2_J0002") & "").Replace("'", "''") & "'"
                    strSQL += ",J3003" & TEKIYOU_DIV.ToString("d2") & "='" & (recset.Item("tb2_J0003") & "").Replace("'", "''") & "'"
                    strSQL += ",J3004" & TEKIYOU_DIV.ToString("d2") & "='" & (recset.Item("tb2_J0004") & "").Replace("'", "''") & "'"
                    strSQL += ",J3040" & TEKIYOU_DIV.ToString("d2") & "='" & (recset.Item("tb2_J0040") & "").Replace("'", "''") & "'"

                    ' Numeric values go into the SQL unquoted, using the Decimal's string form.
                    strSQL += ",J3041" & TEKIYOU_DIV.ToString("d2") & "=" & J0041
                    strSQL += ",J3044" & TEKIYOU_DIV.ToString("d2") & "=" & J0044
                    ' The product is formed from the raw J0041 and the rounded J0044 and then
                    ' passed through cm.Round. For example, J0041 = 10 with a rounded J0044 of
                    ' 1.2345 gives 12.345 before that rounding.
                    strSQL += ",J3045" & TEKIYOU_DIV.ToString("d2") & "=" & cm.Round(J0041 * J0044, 0, 1)

                    ' PKSEQ identifies the single tb1 record the read row came from, so each
                    ' UPDATE touches one record only.
                    strSQL += " where PKSEQ = " & recset.Item("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strSQL)

                End While
            End If

            flg_J06022更33 = True

        Catch ex As Exception
            ' The original exception stays as InnerException, and the method name prefixed to the
            ' message shows which update step failed.
            Throw New Exception("J06022更33 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released before the method
            ' returns or the wrapped exception leaves.
            If recset IsNot Nothing Then
                recset.Dispose()
            End If
        End Try

        Return flg_J06022更33

    End Function

    ''' <summary>
    ''' 後期高齢者歯科収載単価マスター
    ''' </summary>
    Public Function J06022更51(ByVal gikbn1 As Integer) As Boolean

        ' Same reader, flag and error-handling pattern as J06022更33, applied to JISY07021 with no
        ' join.
        Dim recset As Odbc.OdbcDataReader = Nothing
        Dim flg_J06022更51 As Boolean = False
        Dim strSQL As String

        ' Among the selected columns, only PKSEQ, the key columns, CHKKEY and J204101 to J204109
        ' and J204501 to J204509 are used in the computation below.
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J2021 as tb1_J2021"
        strSQL = strSQL & ",tb1.J2031 as tb1_J2031"
        strSQL = strSQL & ",tb1.J200101 as tb1_J200101"
        strSQL = strSQL & ",tb1.J200102 as tb1_J200102"
        strSQL = strSQL & ",tb1.J200103 as tb1_J200103"
        strSQL = strSQL & ",tb1.J200104 as tb1_J200104"
        strSQL = strSQL & ",tb1.J200105 as tb1_J200105"
        strSQL = strSQL & ",tb1.J200106 as tb1_J200106"
        strSQL = strSQL & ",tb1.J200107 as tb1_J200107"
        strSQL = strSQL & ",tb1.J200108 as tb1_J200108"
        strSQL = strSQL & ",tb1.J200109 as tb1_J200109"
        strSQL = strSQL & ",tb1.J200201 as tb1_J200201"
        strSQL = strSQL & ",tb1.J200202 as tb1_J200202"
        strSQL = strSQL & ",tb1.J200203 as tb1_J200203"
        strSQL = strSQL & ",tb1.J200204 as tb1_J200204"
        strSQL = strSQL & ",tb1.J200205 as tb1_J200205"
        strSQL = strSQL & ",tb1.J200206 as tb1_J200206"
        strSQL = strSQL & ",tb1.J200207 as tb1_J200207"
        strSQL = strSQL & ",tb1.J200208 as tb1_J200208"
        strSQL = strSQL & ",tb1.J200209 as tb1_J200209"
        strSQL = strSQL & ",tb1.J200301 as tb1_J200301"
        strSQL = strSQL & ",tb1.J200302 as tb1_J200302"
        strSQL = strSQL & ",tb1.J200303 as tb1_J200303"
        strSQL = strSQL & ",tb1.J200304 as tb1_J200304"
        strSQL = strSQL & ",tb1.J200305 as tb1_J200305"
        strSQL = strSQL & ",tb1.J200306 as tb1_J200306"
        strSQL = strSQL & ",tb1.J200307 as tb1_J200307"
        strSQL = strSQL & ",tb1.J200308 as tb1_J200308"
        strSQL = strSQL & ",tb1.J200309 as tb1_J200309"
        strSQL = strSQL & ",tb1.J200401 as tb1_J200401"
        strSQL = strSQL & ",tb1.J200402 as tb1_J200402"
        strSQL = strSQL & ",tb1.J200403 as tb1_J200403"
        strSQL = strSQL & ",tb1.J200404 as tb1_J200404"
        strSQL = strSQL & ",tb1.J200405 as tb1_J200405"
        strSQL = strSQL & ",tb1.J200406 as tb1_J200406"
        strSQL = strSQL & ",tb1.J200407 as tb1_J200407"
        strSQL = strSQL & ",tb1.J200408 as tb1_J200408"
        strSQL = strSQL & ",tb1.J200409 as tb1_J200409"
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204008 as tb1_J204008"
        strSQL = strSQL & ",tb1.J204009 as tb1_J204009"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"
        strSQL = strSQL & ",tb1.J2201 as tb1_J2201"
        strSQL = strSQL & ",tb1.J2205 as tb1_J2205"
        strSQL = strSQL & ",tb1.J2211 as tb1_J2211"
        strSQL = strSQL & ",tb1.J2215 as tb1_J2215"

        strSQL = strSQL & " from JISY07021 as tb1"

        ' The gikbn1 scope rule is the same as in J06022更33. Here rows are also limited to HCD
        ' from 300 to 887 inclusive and DIV = 01, so insurers outside that range are never
        ' recalculated.
        strSQL = strSQL + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                + " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                + " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                + " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
                + " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " _
                + " and  tb1.HCD between 300 and 887 " _
                + " and  tb1.DIV = 01 "

        Try
            ' Each row is read fully and its UPDATE issued before the next Read, as in J06022更33.
            recset = db.ExecuteSql2(strSQL)

            ' The eighteen category values are held in separate Decimals so the two nine-term sums
            ' below can be formed in one expression each.
            Dim NENDO As Date
            Dim J2021 As Decimal
            Dim J2031 As Decimal
            Dim J204101, J204102, J204103, J204104, J204105, J204106, J204107, J204108, J204109 As Decimal
            Dim J204501, J204502, J204503, J204504, J204505, J204506, J204507, J204508, J204509 As Decimal
            Dim J2201 As Decimal
            Dim J2205 As Decimal

            If recset.HasRows = True Then
                While recset.Read

                    ' Below, J2021 and J2031 are fetched per row through Refer2 from JISY0912A,
                    ' using the current row's NENDO, TCD and HCD as the condition; each expression
                    ' adds the first column of a pair and subtracts the second, and the results
                    ' are assigned to Decimal variables.
                    NENDO = recset.Item("tb1_NENDO")

                    'J2021
                    J2021 = Refer2("JISY0912A", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & recset.Item("tb1_NENDO") & "'" _
                                                                                   & " And " & "TCD" & " = " & recset.Item("tb1_TCD") _
                                                                                   & " And " & "HCD" & " = " & recset.Item("tb1_HCD"), "")

                    'J2031
                    J2031 = Refer2("JISY0912A", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & recset.Item("tb1_NENDO") & "'" _
                                                                                                           & " And " & "TCD" & " = " & recset.Item("tb1_TCD") _
                                                                                                           & " And " & "HCD" & " = " & recset.Item("tb1_HCD"), "")


                    ' Each of these implicit conversions throws on DBNull, which the Catch reports
                    ' with the method name.
                    J204101 = recset.Item("tb1_J204101")
                    J204102 = recset.Item("tb1_J204102")
                    J204103 = recset.Item("tb1_J204103")
                    J204104 = recset.Item("tb1_J204104")
                    J204105 = recset.Item("tb1_J204105")
                    J204106 = recset.Item("tb1_J204106")
                    J204107 = recset.Item("tb1_J204107")
                    J204108 = recset.Item("tb1_J204108")
                    J204109 = recset.Item("tb1_J204109")

                    J204501 = recset.Item("tb1_J204501")
                    J204502 = recset.Item("tb1_J204502")
                    J204503 = recset.Item("tb1_J204503")
                    J204504 = recset.Item("tb1_J204504")
                    J204505 = recset.Item("tb1_J204505")
                    J204506 = recset.Item("tb1_J204506")
                    J204507 = recset.Item("tb1_J204507")
                    J204508 = recset.Item("tb1_J204508")
                    J204509 = recset.Item("tb1_J204509")

                    'J2201,J2205
                    J2201 = J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109
                    ' J2201 is the sum of suffixes 01 to 09 of J2041, and J2205 is the same
                    ' nine-term sum over J2045.
                    J2205 = J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509

                    ' As in J06022更33, the key columns and CHKKEY are reassigned their own values;
                    ' only the computed totals change.
                    strSQL = "UPDATE JISY07021 SET "
                    strSQL += " NENDO =  '" & recset.Item("tb1_NENDO") & "'"
                    strSQL += ",TCD =  " & recset.Item("tb1_TCD")
                    strSQL += ",HCD =  " & recset.Item("tb1_HCD")
                    strSQL += ",DIV =  " & recset.Item("tb1_DIV")
                    ' Quotes in CHKKEY are doubled so the value stays inside its SQL literal.
                    strSQL += ",CHKKEY =  '" & (recset.Item("tb1_CHKKEY") & "").Replace("'", "''") & "'"

                    ' The two Refer2 results are stored on the row so the later totals can be
                    ' checked against them.
                    strSQL += ",J2021 =  " & J2021
                    strSQL += ",J2031 =  " & J2031

                    strSQL += ",J2201 =  " & J2201
                    strSQL += ",J2205 =  " & J2205

                    ' Both grand totals share J2021 + J2031 and differ only in the category sum
                    ' added. For example, J2021 = 100, J2031 = 50, J2201 = 30 and J2205 = 20 give
                    ' J2211 = 180 and J2215 = 170.
                    strSQL += ",J2211 =  " & (J2021 + J2031 + J2201)
                    strSQL += ",J2215 =  " & (J2021 + J2031 + J2205)

                    ' PKSEQ from the read row restricts the UPDATE to that single record.
                    strSQL += " where PKSEQ = " & recset.Item("tb1_PKSEQ") & ";"

                    ' One statement per row, so records updated before a failure keep their new
                    ' values when the exception is thrown.
                    db.ExecuteSql(strSQL)
                End While
            End If

            flg_J06022更51 = True

        Catch ex As Exception
            ' Wraps the failure with the method name and keeps the original as InnerException.
            Throw New Exception("J06022更51 " & ex.Message, ex)
        Finally
            ' Disposes the reader on success and on failure alike.
            If recset IsNot Nothing Then
                recset.Dispose()
            End If
        End Try

        Return flg_J06022更51

    End Function

End Class
