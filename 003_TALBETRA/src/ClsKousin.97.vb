' Copies per-division figures from JISY08F31 into the work table JISY07WK, then writes them back
' as suffixed columns on the DIV 0 row of JISY07001. J06001更31 empties JISY07WK and inserts one
' work row for each qualifying JISY08F31 row. While doing so it folds the J0011-J0014 of the row
' 18 DIV codes higher into J0041. J06001更23 joins JISY07WK to JISY07001 and, for each work row,
' updates the column group whose two-digit suffix equals that row's DIV. The work table is the
' only state the two share, so J06001更31 has to run first for J06001更23 to see current figures.
Partial Public Class ClsKousin

    ''' <summary>
    ''' Callers get True or an exception, never False. False is set first but is only left in place
    ''' on a path that rethrows.
    ''' </summary>
    Public Function J06001更23(ByVal gikbn1 As Integer) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing

        J06001更23 = False

        Dim strSQL_SELECT As String

        ' The select list reads fifteen suffixed columns (01–15) for each JISY07001 group. The
        ' loop uses only tb1_PKSEQ and the tb2 values, though.
        strSQL_SELECT = "select "

        strSQL_SELECT &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL_SELECT &= ",tb1.NENDO as tb1_NENDO"
        strSQL_SELECT &= ",tb1.TUKI as tb1_TUKI"
        strSQL_SELECT &= ",tb1.TCD as tb1_TCD"
        strSQL_SELECT &= ",tb1.HCD as tb1_HCD"
        strSQL_SELECT &= ",tb1.DIV as tb1_DIV"
        strSQL_SELECT &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL_SELECT &= ",tb1.J200101 as tb1_J200101"
        strSQL_SELECT &= ",tb1.J200102 as tb1_J200102"
        strSQL_SELECT &= ",tb1.J200103 as tb1_J200103"
        strSQL_SELECT &= ",tb1.J200104 as tb1_J200104"
        strSQL_SELECT &= ",tb1.J200105 as tb1_J200105"
        strSQL_SELECT &= ",tb1.J200106 as tb1_J200106"
        strSQL_SELECT &= ",tb1.J200107 as tb1_J200107"
        strSQL_SELECT &= ",tb1.J200108 as tb1_J200108"
        strSQL_SELECT &= ",tb1.J200109 as tb1_J200109"
        strSQL_SELECT &= ",tb1.J200110 as tb1_J200110"
        strSQL_SELECT &= ",tb1.J200111 as tb1_J200111"
        strSQL_SELECT &= ",tb1.J200112 as tb1_J200112"
        strSQL_SELECT &= ",tb1.J200113 as tb1_J200113"
        strSQL_SELECT &= ",tb1.J200114 as tb1_J200114"
        strSQL_SELECT &= ",tb1.J200115 as tb1_J200115"

        strSQL_SELECT &= ",tb1.J200201 as tb1_J200201"
        strSQL_SELECT &= ",tb1.J200202 as tb1_J200202"
        strSQL_SELECT &= ",tb1.J200203 as tb1_J200203"
        strSQL_SELECT &= ",tb1.J200204 as tb1_J200204"
        strSQL_SELECT &= ",tb1.J200205 as tb1_J200205"
        strSQL_SELECT &= ",tb1.J200206 as tb1_J200206"
        strSQL_SELECT &= ",tb1.J200207 as tb1_J200207"
        strSQL_SELECT &= ",tb1.J200208 as tb1_J200208"
        strSQL_SELECT &= ",tb1.J200209 as tb1_J200209"
        strSQL_SELECT &= ",tb1.J200210 as tb1_J200210"
        strSQL_SELECT &= ",tb1.J200211 as tb1_J200211"
        strSQL_SELECT &= ",tb1.J200212 as tb1_J200212"
        strSQL_SELECT &= ",tb1.J200213 as tb1_J200213"
        strSQL_SELECT &= ",tb1.J200214 as tb1_J200214"
        strSQL_SELECT &= ",tb1.J200215 as tb1_J200215"

        strSQL_SELECT &= ",tb1.J200301 as tb1_J200301"
        strSQL_SELECT &= ",tb1.J200302 as tb1_J200302"
        strSQL_SELECT &= ",tb1.J200303 as tb1_J200303"
        strSQL_SELECT &= ",tb1.J200304 as tb1_J200304"
        strSQL_SELECT &= ",tb1.J200305 as tb1_J200305"
        strSQL_SELECT &= ",tb1.J200306 as tb1_J200306"
        strSQL_SELECT &= ",tb1.J200307 as tb1_J200307"
        strSQL_SELECT &= ",tb1.J200308 as tb1_J200308"
        strSQL_SELECT &= ",tb1.J200309 as tb1_J200309"
        strSQL_SELECT &= ",tb1.J200310 as tb1_J200310"
        strSQL_SELECT &= ",tb1.J200311 as tb1_J200311"
        strSQL_SELECT &= ",tb1.J200312 as tb1_J200312"
        strSQL_SELECT &= ",tb1.J200313 as tb1_J200313"
        strSQL_SELECT &= ",tb1.J200314 as tb1_J200314"
        strSQL_SELECT &= ",tb1.J200315 as tb1_J200315"

        strSQL_SELECT &= ",tb1.J200401 as tb1_J200401"
        strSQL_SELECT &= ",tb1.J200402 as tb1_J200402"
        strSQL_SELECT &= ",tb1.J200403 as tb1_J200403"
        strSQL_SELECT &= ",tb1.J200404 as tb1_J200404"
        strSQL_SELECT &= ",tb1.J200405 as tb1_J200405"
        strSQL_SELECT &= ",tb1.J200406 as tb1_J200406"
        strSQL_SELECT &= ",tb1.J200407 as tb1_J200407"
        strSQL_SELECT &= ",tb1.J200408 as tb1_J200408"
        strSQL_SELECT &= ",tb1.J200409 as tb1_J200409"
        strSQL_SELECT &= ",tb1.J200410 as tb1_J200410"
        strSQL_SELECT &= ",tb1.J200411 as tb1_J200411"
        strSQL_SELECT &= ",tb1.J200412 as tb1_J200412"
        strSQL_SELECT &= ",tb1.J200413 as tb1_J200413"
        strSQL_SELECT &= ",tb1.J200414 as tb1_J200414"
        strSQL_SELECT &= ",tb1.J200415 as tb1_J200415"

        strSQL_SELECT &= ",tb1.J204001 as tb1_J204001"
        strSQL_SELECT &= ",tb1.J204002 as tb1_J204002"
        strSQL_SELECT &= ",tb1.J204003 as tb1_J204003"
        strSQL_SELECT &= ",tb1.J204004 as tb1_J204004"
        strSQL_SELECT &= ",tb1.J204005 as tb1_J204005"
        strSQL_SELECT &= ",tb1.J204006 as tb1_J204006"
        strSQL_SELECT &= ",tb1.J204007 as tb1_J204007"
        strSQL_SELECT &= ",tb1.J204008 as tb1_J204008"
        strSQL_SELECT &= ",tb1.J204009 as tb1_J204009"
        strSQL_SELECT &= ",tb1.J204010 as tb1_J204010"
        strSQL_SELECT &= ",tb1.J204011 as tb1_J204011"
        strSQL_SELECT &= ",tb1.J204012 as tb1_J204012"
        strSQL_SELECT &= ",tb1.J204013 as tb1_J204013"
        strSQL_SELECT &= ",tb1.J204014 as tb1_J204014"
        strSQL_SELECT &= ",tb1.J204015 as tb1_J204015"

        strSQL_SELECT &= ",tb1.J204101 as tb1_J204101"
        strSQL_SELECT &= ",tb1.J204102 as tb1_J204102"
        strSQL_SELECT &= ",tb1.J204103 as tb1_J204103"
        strSQL_SELECT &= ",tb1.J204104 as tb1_J204104"
        strSQL_SELECT &= ",tb1.J204105 as tb1_J204105"
        strSQL_SELECT &= ",tb1.J204106 as tb1_J204106"
        strSQL_SELECT &= ",tb1.J204107 as tb1_J204107"
        strSQL_SELECT &= ",tb1.J204108 as tb1_J204108"
        strSQL_SELECT &= ",tb1.J204109 as tb1_J204109"
        strSQL_SELECT &= ",tb1.J204110 as tb1_J204110"
        strSQL_SELECT &= ",tb1.J204111 as tb1_J204111"
        strSQL_SELECT &= ",tb1.J204112 as tb1_J204112"
        strSQL_SELECT &= ",tb1.J204113 as tb1_J204113"
        strSQL_SELECT &= ",tb1.J204114 as tb1_J204114"
        strSQL_SELECT &= ",tb1.J204115 as tb1_J204115"

        strSQL_SELECT &= ",tb1.J204201 as tb1_J204201"
        strSQL_SELECT &= ",tb1.J204202 as tb1_J204202"
        strSQL_SELECT &= ",tb1.J204203 as tb1_J204203"
        strSQL_SELECT &= ",tb1.J204204 as tb1_J204204"
        strSQL_SELECT &= ",tb1.J204205 as tb1_J204205"
        strSQL_SELECT &= ",tb1.J204206 as tb1_J204206"
        strSQL_SELECT &= ",tb1.J204207 as tb1_J204207"
        strSQL_SELECT &= ",tb1.J204208 as tb1_J204208"
        strSQL_SELECT &= ",tb1.J204209 as tb1_J204209"
        strSQL_SELECT &= ",tb1.J204210 as tb1_J204210"
        strSQL_SELECT &= ",tb1.J204211 as tb1_J204211"
        strSQL_SELECT &= ",tb1.J204212 as tb1_J204212"
        strSQL_SELECT &= ",tb1.J204213 as tb1_J204213"
        strSQL_SELECT &= ",tb1.J204214 as tb1_J204214"
        strSQL_SELECT &= ",tb1.J204215 as tb1_J204215"

        strSQL_SELECT &= ",tb1.J204401 as tb1_J204401"
        strSQL_SELECT &= ",tb1.J204402 as tb1_J204402"
        strSQL_SELECT &= ",tb1.J204403 as tb1_J204403"
        strSQL_SELECT &= ",tb1.J204404 as tb1_J204404"
        strSQL_SELECT &= ",tb1.J204405 as tb1_J204405"
        strSQL_SELECT &= ",tb1.J204406 as tb1_J204406"
        strSQL_SELECT &= ",tb1.J204407 as tb1_J204407"
        strSQL_SELECT &= ",tb1.J204408 as tb1_J204408"
        strSQL_SELECT &= ",tb1.J204409 as tb1_J204409"
        strSQL_SELECT &= ",tb1.J204410 as tb1_J204410"
        strSQL_SELECT &= ",tb1.J204411 as tb1_J204411"
        strSQL_SELECT &= ",tb1.J204412 as tb1_J204412"
        strSQL_SELECT &= ",tb1.J204413 as tb1_J204413"
        strSQL_SELECT &= ",tb1.J204414 as tb1_J204414"
        strSQL_SELECT &= ",tb1.J204415 as tb1_J204415"

        strSQL_SELECT &= ",tb1.J204501 as tb1_J204501"
        strSQL_SELECT &= ",tb1.J204502 as tb1_J204502"
        strSQL_SELECT &= ",tb1.J204503 as tb1_J204503"
        strSQL_SELECT &= ",tb1.J204504 as tb1_J204504"
        strSQL_SELECT &= ",tb1.J204505 as tb1_J204505"
        strSQL_SELECT &= ",tb1.J204506 as tb1_J204506"
        strSQL_SELECT &= ",tb1.J204507 as tb1_J204507"
        strSQL_SELECT &= ",tb1.J204508 as tb1_J204508"
        strSQL_SELECT &= ",tb1.J204509 as tb1_J204509"
        strSQL_SELECT &= ",tb1.J204510 as tb1_J204510"
        strSQL_SELECT &= ",tb1.J204511 as tb1_J204511"
        strSQL_SELECT &= ",tb1.J204512 as tb1_J204512"
        strSQL_SELECT &= ",tb1.J204513 as tb1_J204513"
        strSQL_SELECT &= ",tb1.J204514 as tb1_J204514"
        strSQL_SELECT &= ",tb1.J204515 as tb1_J204515"

        strSQL_SELECT &= ",tb1.J204701 as tb1_J204701"
        strSQL_SELECT &= ",tb1.J204702 as tb1_J204702"
        strSQL_SELECT &= ",tb1.J204703 as tb1_J204703"
        strSQL_SELECT &= ",tb1.J204704 as tb1_J204704"
        strSQL_SELECT &= ",tb1.J204705 as tb1_J204705"
        strSQL_SELECT &= ",tb1.J204706 as tb1_J204706"
        strSQL_SELECT &= ",tb1.J204707 as tb1_J204707"
        strSQL_SELECT &= ",tb1.J204708 as tb1_J204708"
        strSQL_SELECT &= ",tb1.J204709 as tb1_J204709"
        strSQL_SELECT &= ",tb1.J204710 as tb1_J204710"
        strSQL_SELECT &= ",tb1.J204711 as tb1_J204711"
        strSQL_SELECT &= ",tb1.J204712 as tb1_J204712"
        strSQL_SELECT &= ",tb1.J204713 as tb1_J204713"
        strSQL_SELECT &= ",tb1.J204714 as tb1_J204714"
        strSQL_SELECT &= ",tb1.J204715 as tb1_J204715"

        strSQL_SELECT &= ",tb1.J204801 as tb1_J204801"
        strSQL_SELECT &= ",tb1.J204802 as tb1_J204802"
        strSQL_SELECT &= ",tb1.J204803 as tb1_J204803"
        strSQL_SELECT &= ",tb1.J204804 as tb1_J204804"
        strSQL_SELECT &= ",tb1.J204805 as tb1_J204805"
        strSQL_SELECT &= ",tb1.J204806 as tb1_J204806"
        strSQL_SELECT &= ",tb1.J204807 as tb1_J204807"
        strSQL_SELECT &= ",tb1.J204808 as tb1_J204808"
        strSQL_SELECT &= ",tb1.J204809 as tb1_J204809"
        strSQL_SELECT &= ",tb1.J204810 as tb1_J204810"
        strSQL_SELECT &= ",tb1.J204811 as tb1_J204811"
        strSQL_SELECT &= ",tb1.J204812 as tb1_J204812"
        strSQL_SELECT &= ",tb1.J204813 as tb1_J204813"
        strSQL_SELECT &= ",tb1.J204814 as tb1_J204814"
        strSQL_SELECT &= ",tb1.J204815 as tb1_J204815"

        ' The tb2 columns are the figures J06001更31 stored in the work table. tb2.DIV decides
        ' which tb1 column group receives them.
        strSQL_SELECT &= ",tb2.DIV as tb2_DIV"
        strSQL_SELECT &= ",tb2.J0001 as tb2_J0001"
        strSQL_SELECT &= ",tb2.J0002 as tb2_J0002"
        strSQL_SELECT &= ",tb2.J0003 as tb2_J0003"
        strSQL_SELECT &= ",tb2.J0004 as tb2_J0004"
        strSQL_SELECT &= ",tb2.J0040 as tb2_J0040"
        strSQL_SELECT &= ",tb2.J0041 as tb2_J0041"
        strSQL_SELECT &= ",tb2.J0044 as tb2_J0044"


        ' The join keys NENDO, TCD and HCD pair each work row with the JISY07001 rows of the same
        ' key.
        strSQL_SELECT &= " from JISY07001 as tb1"
        strSQL_SELECT &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' gikbn1 is spliced in as a literal, so it chooses the OR branch. With 0, only rows whose
        ' HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are kept. With 1, every HCD whose 保険者マスタ row has SEL = 1 is
        ' kept, and any other value matches nothing. Only JISY07001 rows with DIV 0 are targets.
        ' tb2.DIV <= 15 keeps the suffix inside the 01–15 column groups, even though J06001更31
        ' writes DIV up to 18.
        strSQL_SELECT &= " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0)" & " or (" & " (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1" & "))" & " and  tb1.NENDO = tb2.NENDO " & " and  tb1.TCD = tb2.TCD " & " and  tb1.HCD = tb2.HCD " & " and  tb1.DIV = 00 " & " and  tb2.DIV <= 15"

        ' Everything that opens the reader sits inside the Try, so Finally can always dispose it.
        Try

            'SQL文の実行
            dr = db.ExecuteSql2(strSQL_SELECT)

            Dim div As Integer

            'データチェック
            If dr.HasRows Then
                ' One UPDATE is built and executed per joined row, so a JISY07001 row receives one
                ' column group per matching work row.
                While dr.Read()

                    ' div drives the column suffix. ToString("d2") pads it, so DIV 7 targets
                    ' J200107, J200207 and so on.
                    div = dr("tb2_DIV")

                    Dim sql As String

                    sql = "UPDATE JISY07001 SET "

                    ' Text values are quoted with embedded single quotes doubled, so ab'c is
                    ' written as 'ab''c'.
                    sql += " J2001" & div.ToString("d2") & "='" + dr("tb2_J0001").ToString.Replace("'", "''") + "'"
                    sql += ",J2002" & div.ToString("d2") & "='" + dr("tb2_J0002").ToString.Replace("'", "''") + "'"
                    sql += ",J2003" & div.ToString("d2") & "='" + dr("tb2_J0003").ToString.Replace("'", "''") + "'"
                    sql += ",J2004" & div.ToString("d2") & "='" + dr("tb2_J0004").ToString.Replace("'", "''") + "'"

                    sql += ",J2040" & div.ToString("d2") & "='" + dr("tb2_J0040").ToString.Replace("'", "''") + "'"

                    ' J0041 and J0044 go in unquoted, as numeric literals taken from the reader
                    ' values.
                    sql += ",J2041" & div.ToString("d2") & "=" & dr("tb2_J0041")
                    sql += ",J2044" & div.ToString("d2") & "=" & dr("tb2_J0044")

                    ' J2045 is computed rather than copied. The product J0041 × J0044 is passed to
                    ' cm.Round with 0 and 1. The ###########0 format then writes the result with
                    ' no grouping or decimals and at least one digit. For J0041 = 12 and J0044 = 3
                    ' the product is 36.
                    sql &= ",J2045" & div.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(dr("tb2_J0041") * dr("tb2_J0044"), 0, 1))

                    ' PKSEQ limits each update to the one JISY07001 row that matched the join.
                    sql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    'SQL文の実行
                    db.ExecuteSql(sql)

                End While
            End If

            ' This is reached only after the loop ends. An empty result also returns True.
            J06001更23 = True

        Catch ex As Exception
            ' The wrapper prefixes the method name and keeps the original exception as
            ' InnerException.
            Throw New Exception("J06001更23 " + ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. It is still Nothing if
            ' ExecuteSql2 threw.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds JISY07WK from JISY08F31 for gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the gikbn1 selection. Like
    ''' J06001更23, it returns True or throws.
    ''' </summary>
    Public Function J06001更31(ByVal gikbn1 As Integer) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing

        ' The Delete that follows runs before the Try. A failure there surfaces without the
        ' method-name prefix, and no reader is opened.
        J06001更31 = False

        'ワークテーブルJISY07WKをクリア
        db.ExecuteSql("Delete From JISY07WK")

        Dim strSQL_SELECT As String

        strSQL_SELECT = "select "

        ' Only the columns the insert needs are read. J0011 and J0014 feed the computed J0041, and
        ' J0017 becomes J0044.
        strSQL_SELECT &= " tb1.NENDO as tb1_NENDO"
        strSQL_SELECT &= ",tb1.TUKI as tb1_TUKI"
        strSQL_SELECT &= ",tb1.TCD as tb1_TCD"
        strSQL_SELECT &= ",tb1.HCD as tb1_HCD"
        strSQL_SELECT &= ",tb1.DIV as tb1_DIV"
        strSQL_SELECT &= ",tb1.CHKKEY as tb1_CHKKEY"

        strSQL_SELECT &= ",tb1.J0001 as tb1_J0001"
        strSQL_SELECT &= ",tb1.J0002 as tb1_J0002"
        strSQL_SELECT &= ",tb1.J0003 as tb1_J0003"
        strSQL_SELECT &= ",tb1.J0004 as tb1_J0004"

        strSQL_SELECT &= ",tb1.J0010 as tb1_J0010"
        strSQL_SELECT &= ",tb1.J0011 as tb1_J0011"
        strSQL_SELECT &= ",tb1.J0014 as tb1_J0014"
        strSQL_SELECT &= ",tb1.J0017 as tb1_J0017"

        strSQL_SELECT &= " from JISY08F31 as tb1"

        ' gikbn1 selects rows the same way as in J06001更23. Rows need a non-empty J0010, HCD from
        ' 1 to 299 and DIV from 1 to 18. A row then passes if its own J0011 is non-zero, or if the
        ' JISY08F31 row with the same key 18 DIV codes higher has a non-zero J0011 (DIV 5 looks at
        ' DIV 23). When that companion row is missing the subquery yields NULL, so only the row's
        ' own J0011 decides.
        strSQL_SELECT &= " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0)" & " or (" & " (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1" & "))" & "  and  tb1.J0010<>'' " & " and  tb1.HCD between 001 and 299 " & " and  tb1.DIV between 01 and 18 " & " and  (tb1.J0011<>0 " & " or " & " ( (select J0011 from JISY08F31" & " where  NENDO = tb1.NENDO " & " and  TCD = tb1.TCD " & " and  HCD = tb1.HCD " & " and  DIV = tb1.DIV+18) <>0)) "

        ' Only the query and the inserts are inside the Try. The Delete above is not.
        Try

            'SQL文の実行
            dr = db.ExecuteSql2(strSQL_SELECT)

            'データチェック
            If dr.HasRows Then
                ' Each reader row is inserted by its own ExecuteSql call, one statement per row.
                While dr.Read()

                    Dim sql As String

                    ' The column list order must match the values appended below, position for
                    ' position.
                    sql = "insert into JISY07WK("

                    sql &= "  NENDO"
                    sql &= " ,TUKI"
                    sql &= " ,TCD"
                    sql &= " ,HCD"
                    sql &= " ,DIV"
                    sql &= " ,CHKKEY"

                    sql &= " ,J0001"
                    sql &= " ,J0002"
                    sql &= " ,J0003"
                    sql &= " ,J0004"

                    ' J0040, J0041 and J0044 are the values J06001更23 later copies into J2040,
                    ' J2041 and J2044. J0045 is the work column it does not read; J06001更23
                    ' computes J2045 itself.
                    sql &= " ,J0040"
                    sql &= " ,J0041"
                    sql &= " ,J0042"
                    sql &= " ,J0044"
                    sql &= " ,J0045"

                    sql &= ")"

                    sql &= " values("

                    ' NENDO is text, so it is quoted with single quotes doubled, matching the
                    ' quoted NENDO in the WHERE clauses.
                    sql += " '" + dr("tb1_NENDO").ToString.Replace("'", "''") + "'"
                    ' A NULL TUKI is written as the SQL null literal; any other value is quoted.
                    ' IIf evaluates both branches, and ToString on DBNull returns an empty string,
                    ' so the unused branch does not throw.
                    sql += "," + IIf(IsDBNull(dr("tb1_TUKI")), "null", "'" & dr("tb1_TUKI").ToString.Replace("'", "''") & "'")
                    ' TCD, HCD and DIV go in unquoted, as numeric literals.
                    sql &= "," & dr("tb1_TCD").ToString
                    sql &= "," & dr("tb1_HCD").ToString
                    sql &= "," & dr("tb1_DIV").ToString
                    ' CHKKEY and J0001–J0004 are copied as quoted text.
                    sql += ",'" + dr("tb1_CHKKEY").ToString.Replace("'", "''") + "'"

                    sql += ",'" + dr("tb1_J0001").ToString.Replace("'", "''") + "'"
                    sql += ",'" + dr("tb1_J0002").ToString.Replace("'", "''") + "'"
                    sql += ",'" + dr("tb1_J0003").ToString.Replace("'", "''") + "'"
                    sql += ",'" + dr("tb1_J0004").ToString.Replace("'", "''") + "'"

                    ' J0010 is stored as J0040. The WHERE clause already ensured it is non-empty.
                    sql += ",'" + dr("tb1_J0010").ToString.Replace("'", "''") + "'"
                    ' J0041 takes the row's J0011 − J0014 and adds what Refer2 returns for
                    ' J0011-J0014 on the same key with DIV + 18. The + binds before &, so DIV 5
                    ' yields the condition DIV = 23. With J0011 = 100, J0014 = 30 and a returned
                    ' 40, J0041 is 70 + 40 = 110.
                    sql &= "," & ((dr("tb1_J0011") - dr("tb1_J0014")) + Refer2("JISY08F31", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO").ToString.Replace("'", "''") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 18, "")).ToString
                    ' J0042 is written as 0.
                    sql &= ",0"
                    ' J0017 becomes J0044, the multiplier J06001更23 applies to J0041 for J2045.
                    sql &= "," & dr("tb1_J0017").ToString
                    ' J0045 is written as 0.
                    sql &= ",0"

                    sql &= ");"

                    'SQL文の実行
                    db.ExecuteSql(sql)

                End While
            End If

            ' This is reached only after every insert has run. An empty selection still returns
            ' True and leaves the work table empty.
            J06001更31 = True

        Catch ex As Exception
            ' The wrapper prefixes the method name and keeps the original exception as
            ' InnerException.
            Throw New Exception("J06001更31 " + ex.Message, ex)
        Finally
            ' The reader is disposed whether the inserts succeeded or not.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function

End Class
