' Two routines rewrite the per-slot columns of DIV 11 rows in JISY07011, for the year in gﾈﾝﾄﾞ and
' the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, with the insurer scope set by gikbn1. 更22 clears every slot:
' text slots become '' and numeric slots become 0. 更23 joins those same rows to JISY07WK work rows
' and writes each work row's values into the slot numbered by its DIV, deriving J2045, J2345 and
' J2645 as a count times the rate. When 更22 runs before 更23, any slot with no work row is left
' cleared rather than keeping stale values. Both routines read rows through one reader and send
' one UPDATE per row keyed on PKSEQ. Each returns True or throws, with its own name prefixed to
' the message.
Partial Public Class ClsKousin

    ''' <summary>
    ''' J060123更22
    ''' </summary>
    Public Function J060123更22(gikbn1 As Integer) As Boolean
        ' The reader is declared outside Try so the Finally block can dispose of it even when the
        ' select itself fails. It stays Nothing until ExecuteSql2 returns.
        Dim dataReader As Odbc.OdbcDataReader = Nothing
        ' rtn stays False until the whole loop has finished. Since the Catch always rethrows, a
        ' caller sees either True or an exception.
        Dim rtn As Boolean = False
        Dim sql As String = ""

        ' Every column is aliased with a tb1_ prefix, and the loop reads values by those aliases,
        ' so a renamed alias must be changed in both places.
        sql = "select "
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
        sql &= ",tb1.J200201 as tb1_J200201"
        sql &= ",tb1.J200202 as tb1_J200202"
        sql &= ",tb1.J200203 as tb1_J200203"
        sql &= ",tb1.J200204 as tb1_J200204"
        sql &= ",tb1.J200205 as tb1_J200205"
        sql &= ",tb1.J200206 as tb1_J200206"
        sql &= ",tb1.J200207 as tb1_J200207"
        sql &= ",tb1.J200301 as tb1_J200301"
        sql &= ",tb1.J200302 as tb1_J200302"
        sql &= ",tb1.J200303 as tb1_J200303"
        sql &= ",tb1.J200304 as tb1_J200304"
        sql &= ",tb1.J200305 as tb1_J200305"
        sql &= ",tb1.J200306 as tb1_J200306"
        sql &= ",tb1.J200307 as tb1_J200307"
        sql &= ",tb1.J200401 as tb1_J200401"
        sql &= ",tb1.J200402 as tb1_J200402"
        sql &= ",tb1.J200403 as tb1_J200403"
        sql &= ",tb1.J200404 as tb1_J200404"
        sql &= ",tb1.J200405 as tb1_J200405"
        sql &= ",tb1.J200406 as tb1_J200406"
        sql &= ",tb1.J200407 as tb1_J200407"
        sql &= ",tb1.J204001 as tb1_J204001"
        sql &= ",tb1.J204002 as tb1_J204002"
        sql &= ",tb1.J204003 as tb1_J204003"
        sql &= ",tb1.J204004 as tb1_J204004"
        sql &= ",tb1.J204005 as tb1_J204005"
        sql &= ",tb1.J204006 as tb1_J204006"
        sql &= ",tb1.J204007 as tb1_J204007"
        sql &= ",tb1.J204101 as tb1_J204101"
        sql &= ",tb1.J204102 as tb1_J204102"
        sql &= ",tb1.J204103 as tb1_J204103"
        sql &= ",tb1.J204104 as tb1_J204104"
        sql &= ",tb1.J204105 as tb1_J204105"
        sql &= ",tb1.J204106 as tb1_J204106"
        sql &= ",tb1.J204107 as tb1_J204107"
        sql &= ",tb1.J204401 as tb1_J204401"
        sql &= ",tb1.J204402 as tb1_J204402"
        sql &= ",tb1.J204403 as tb1_J204403"
        sql &= ",tb1.J204404 as tb1_J204404"
        sql &= ",tb1.J204405 as tb1_J204405"
        sql &= ",tb1.J204406 as tb1_J204406"
        sql &= ",tb1.J204407 as tb1_J204407"
        sql &= ",tb1.J204501 as tb1_J204501"
        sql &= ",tb1.J204502 as tb1_J204502"
        sql &= ",tb1.J204503 as tb1_J204503"
        sql &= ",tb1.J204504 as tb1_J204504"
        sql &= ",tb1.J204505 as tb1_J204505"
        sql &= ",tb1.J204506 as tb1_J204506"
        sql &= ",tb1.J204507 as tb1_J204507"
        sql &= ",tb1.J234101 as tb1_J234101"
        sql &= ",tb1.J234102 as tb1_J234102"
        sql &= ",tb1.J234103 as tb1_J234103"
        sql &= ",tb1.J234104 as tb1_J234104"
        sql &= ",tb1.J234105 as tb1_J234105"
        sql &= ",tb1.J234106 as tb1_J234106"
        sql &= ",tb1.J234107 as tb1_J234107"
        sql &= ",tb1.J234501 as tb1_J234501"
        sql &= ",tb1.J234502 as tb1_J234502"
        sql &= ",tb1.J234503 as tb1_J234503"
        sql &= ",tb1.J234504 as tb1_J234504"
        sql &= ",tb1.J234505 as tb1_J234505"
        sql &= ",tb1.J234506 as tb1_J234506"
        sql &= ",tb1.J234507 as tb1_J234507"
        sql &= ",tb1.J264101 as tb1_J264101"
        sql &= ",tb1.J264102 as tb1_J264102"
        sql &= ",tb1.J264103 as tb1_J264103"
        sql &= ",tb1.J264104 as tb1_J264104"
        sql &= ",tb1.J264105 as tb1_J264105"
        sql &= ",tb1.J264106 as tb1_J264106"
        sql &= ",tb1.J264107 as tb1_J264107"
        sql &= ",tb1.J264501 as tb1_J264501"
        sql &= ",tb1.J264502 as tb1_J264502"
        sql &= ",tb1.J264503 as tb1_J264503"
        sql &= ",tb1.J264504 as tb1_J264504"
        sql &= ",tb1.J264505 as tb1_J264505"
        sql &= ",tb1.J264506 as tb1_J264506"
        sql &= ",tb1.J264507 as tb1_J264507"
        sql &= " from JISY07011 as tb1"
        ' The year is embedded as the string form of gﾈﾝﾄﾞ, so stored NENDO values must match that
        ' form to be found.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' TCD is numeric and goes into the SQL without quotes, unlike NENDO just above.
        sql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' With gikbn1 = 0 only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, every insurer whose
        ' 保険者マスタ.SEL is 1 matches. Any other value matches no row.
        sql += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' gikbn1 is spliced in as a literal, so the database compares two constants. For example,
        ' gikbn1 = 0 yields "0 = 0", which is true, in the first branch and "0= 1", which is
        ' false, in the second.
        sql += "  and   " & gikbn1.ToString() & " = 0)"
        ' The subquery has to return at most one SEL per TCD and HCD pair. When no master row
        ' exists it yields NULL, and in standard SQL NULL = 1 is not true, so that yearly row is
        ' not matched under gikbn1 = 1.
        sql += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1"
        sql += "  and   " & gikbn1.ToString() & "= 1))"
        ' Only DIV 11 rows are cleared. Rows with other DIV values for the same year and insurer
        ' are not touched.
        sql += "  and  tb1.DIV = 11 "
        Try
            ' The UPDATEs inside the loop go through db.ExecuteSql while this reader is still
            ' open, one statement per row read.
            dataReader = db.ExecuteSql2(sql)

            ' When nothing matches, the loop is skipped and the method still returns True.
            If dataReader.HasRows Then
                While dataReader.Read
                    Dim sql2 As String
                    ' Each row gets its own UPDATE instead of one set-based statement. If a later
                    ' row fails, the UPDATEs for the earlier rows have already been sent.
                    sql2 = "UPDATE JISY07011 SET "
                    ' The key columns are written back with the values just read, so they stay
                    ' unchanged. Only the category columns change.
                    sql2 += " NENDO =  '" & SqlText(dataReader("tb1_NENDO")) & "'"
                    ' Numeric keys are written back unquoted, exactly as they were read, so TCD,
                    ' HCD and DIV keep their values.
                    sql2 += ",TCD =  " & dataReader("tb1_TCD")
                    sql2 += ",HCD =  " & dataReader("tb1_HCD")
                    sql2 += ",DIV =  " & dataReader("tb1_DIV")
                    sql2 += ",CHKKEY =  '" & SqlText(dataReader("tb1_CHKKEY")) & "'"
                    ' All 28 text slots from J2001 to J2004, seven per group, are set to the empty
                    ' string.
                    sql2 += ",J200101 =  ''"
                    sql2 += ",J200102 =  ''"
                    sql2 += ",J200103 =  ''"
                    sql2 += ",J200104 =  ''"
                    sql2 += ",J200105 =  ''"
                    sql2 += ",J200106 =  ''"
                    sql2 += ",J200107 =  ''"
                    sql2 += ",J200201 =  ''"
                    sql2 += ",J200202 =  ''"
                    sql2 += ",J200203 =  ''"
                    sql2 += ",J200204 =  ''"
                    sql2 += ",J200205 =  ''"
                    sql2 += ",J200206 =  ''"
                    sql2 += ",J200207 =  ''"
                    sql2 += ",J200301 =  ''"
                    sql2 += ",J200302 =  ''"
                    sql2 += ",J200303 =  ''"
                    sql2 += ",J200304 =  ''"
                    sql2 += ",J200305 =  ''"
                    sql2 += ",J200306 =  ''"
                    sql2 += ",J200307 =  ''"
                    sql2 += ",J200401 =  ''"
                    sql2 += ",J200402 =  ''"
                    sql2 += ",J200403 =  ''"
                    sql2 += ",J200404 =  ''"
                    sql2 += ",J200405 =  ''"
                    sql2 += ",J200406 =  ''"
                    sql2 += ",J200407 =  ''"
                    ' The J2040 slots take '' like the J2001 to J2004 slots, because 更23 fills
                    ' them from text columns. Every column from J2041 on is numeric and is reset
                    ' to 0.
                    sql2 += ",J204001 =  ''"
                    sql2 += ",J204002 =  ''"
                    sql2 += ",J204003 =  ''"
                    sql2 += ",J204004 =  ''"
                    sql2 += ",J204005 =  ''"
                    sql2 += ",J204006 =  ''"
                    sql2 += ",J204007 =  ''"
                    ' The 49 numeric slots in groups J2041, J2044, J2045, J2341, J2345, J2641 and
                    ' J2645 are reset. Concatenating the integer 0 produces text such as "J204101
                    ' =  0".
                    sql2 += ",J204101 =  " & 0
                    sql2 += ",J204102 =  " & 0
                    sql2 += ",J204103 =  " & 0
                    sql2 += ",J204104 =  " & 0
                    sql2 += ",J204105 =  " & 0
                    sql2 += ",J204106 =  " & 0
                    sql2 += ",J204107 =  " & 0
                    sql2 += ",J204401 =  " & 0
                    sql2 += ",J204402 =  " & 0
                    sql2 += ",J204403 =  " & 0
                    sql2 += ",J204404 =  " & 0
                    sql2 += ",J204405 =  " & 0
                    sql2 += ",J204406 =  " & 0
                    sql2 += ",J204407 =  " & 0
                    sql2 += ",J204501 =  " & 0
                    sql2 += ",J204502 =  " & 0
                    sql2 += ",J204503 =  " & 0
                    sql2 += ",J204504 =  " & 0
                    sql2 += ",J204505 =  " & 0
                    sql2 += ",J204506 =  " & 0
                    sql2 += ",J204507 =  " & 0
                    sql2 += ",J234101 =  " & 0
                    sql2 += ",J234102 =  " & 0
                    sql2 += ",J234103 =  " & 0
                    sql2 += ",J234104 =  " & 0
                    sql2 += ",J234105 =  " & 0
                    sql2 += ",J234106 =  " & 0
                    sql2 += ",J234107 =  " & 0
                    sql2 += ",J234501 =  " & 0
                    sql2 += ",J234502 =  " & 0
                    sql2 += ",J234503 =  " & 0
                    sql2 += ",J234504 =  " & 0
                    sql2 += ",J234505 =  " & 0
                    sql2 += ",J234506 =  " & 0
                    sql2 += ",J234507 =  " & 0
                    sql2 += ",J264101 =  " & 0
                    sql2 += ",J264102 =  " & 0
                    sql2 += ",J264103 =  " & 0
                    sql2 += ",J264104 =  " & 0
                    sql2 += ",J264105 =  " & 0
                    sql2 += ",J264106 =  " & 0
                    sql2 += ",J264107 =  " & 0
                    sql2 += ",J264501 =  " & 0
                    sql2 += ",J264502 =  " & 0
                    sql2 += ",J264503 =  " & 0
                    sql2 += ",J264504 =  " & 0
                    sql2 += ",J264505 =  " & 0
                    sql2 += ",J264506 =  " & 0
                    sql2 += ",J264507 =  " & 0
                    ' PKSEQ limits each statement to the row just read. That row stays a DIV 11
                    ' row because DIV is written back unchanged.
                    sql2 += " where PKSEQ = " & dataReader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql2)
                End While
            End If
            ' This is reached only after every selected row has had its UPDATE sent.
            rtn = True
        Catch ex As Exception
            ' The method name goes in front of the original message, and the original exception is
            ' kept as InnerException so its details are still available.
            Throw New Exception("J060123更22 " & ex.Message, ex)
        Finally
            ' Disposal runs on both success and failure. The Nothing check covers the case where
            ' ExecuteSql2 threw before the reader was assigned.
            If dataReader IsNot Nothing Then Call dataReader.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' J060123更23
    ''' </summary>
    Public Function J060123更23(gikbn1 As Integer) As Boolean
        ' The reader, return flag and error handling follow the same pattern as 更22.
        Dim dataReader As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim sql As String = ""

        ' Each yearly row is paired with its work rows by NENDO, TCD and HCD, so one yearly row
        ' comes back once for each work row that matches it.
        sql = "select "
        'tb1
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
        sql &= ",tb1.J200201 as tb1_J200201"
        sql &= ",tb1.J200202 as tb1_J200202"
        sql &= ",tb1.J200203 as tb1_J200203"
        sql &= ",tb1.J200204 as tb1_J200204"
        sql &= ",tb1.J200205 as tb1_J200205"
        sql &= ",tb1.J200206 as tb1_J200206"
        sql &= ",tb1.J200207 as tb1_J200207"
        sql &= ",tb1.J200301 as tb1_J200301"
        sql &= ",tb1.J200302 as tb1_J200302"
        sql &= ",tb1.J200303 as tb1_J200303"
        sql &= ",tb1.J200304 as tb1_J200304"
        sql &= ",tb1.J200305 as tb1_J200305"
        sql &= ",tb1.J200306 as tb1_J200306"
        sql &= ",tb1.J200307 as tb1_J200307"
        sql &= ",tb1.J200401 as tb1_J200401"
        sql &= ",tb1.J200402 as tb1_J200402"
        sql &= ",tb1.J200403 as tb1_J200403"
        sql &= ",tb1.J200404 as tb1_J200404"
        sql &= ",tb1.J200405 as tb1_J200405"
        sql &= ",tb1.J200406 as tb1_J200406"
        sql &= ",tb1.J200407 as tb1_J200407"
        sql &= ",tb1.J204001 as tb1_J204001"
        sql &= ",tb1.J204002 as tb1_J204002"
        sql &= ",tb1.J204003 as tb1_J204003"
        sql &= ",tb1.J204004 as tb1_J204004"
        sql &= ",tb1.J204005 as tb1_J204005"
        sql &= ",tb1.J204006 as tb1_J204006"
        sql &= ",tb1.J204007 as tb1_J204007"
        sql &= ",tb1.J204101 as tb1_J204101"
        sql &= ",tb1.J204102 as tb1_J204102"
        sql &= ",tb1.J204103 as tb1_J204103"
        sql &= ",tb1.J204104 as tb1_J204104"
        sql &= ",tb1.J204105 as tb1_J204105"
        sql &= ",tb1.J204106 as tb1_J204106"
        sql &= ",tb1.J204107 as tb1_J204107"
        sql &= ",tb1.J204401 as tb1_J204401"
        sql &= ",tb1.J204402 as tb1_J204402"
        sql &= ",tb1.J204403 as tb1_J204403"
        sql &= ",tb1.J204404 as tb1_J204404"
        sql &= ",tb1.J204405 as tb1_J204405"
        sql &= ",tb1.J204406 as tb1_J204406"
        sql &= ",tb1.J204407 as tb1_J204407"
        sql &= ",tb1.J204501 as tb1_J204501"
        sql &= ",tb1.J204502 as tb1_J204502"
        sql &= ",tb1.J204503 as tb1_J204503"
        sql &= ",tb1.J204504 as tb1_J204504"
        sql &= ",tb1.J204505 as tb1_J204505"
        sql &= ",tb1.J204506 as tb1_J204506"
        sql &= ",tb1.J204507 as tb1_J204507"
        sql &= ",tb1.J234101 as tb1_J234101"
        sql &= ",tb1.J234102 as tb1_J234102"
        sql &= ",tb1.J234103 as tb1_J234103"
        sql &= ",tb1.J234104 as tb1_J234104"
        sql &= ",tb1.J234105 as tb1_J234105"
        sql &= ",tb1.J234106 as tb1_J234106"
        sql &= ",tb1.J234107 as tb1_J234107"
        sql &= ",tb1.J234501 as tb1_J234501"
        sql &= ",tb1.J234502 as tb1_J234502"
        sql &= ",tb1.J234503 as tb1_J234503"
        sql &= ",tb1.J234504 as tb1_J234504"
        sql &= ",tb1.J234505 as tb1_J234505"
        sql &= ",tb1.J234506 as tb1_J234506"
        sql &= ",tb1.J234507 as tb1_J234507"
        sql &= ",tb1.J264101 as tb1_J264101"
        sql &= ",tb1.J264102 as tb1_J264102"
        sql &= ",tb1.J264103 as tb1_J264103"
        sql &= ",tb1.J264104 as tb1_J264104"
        sql &= ",tb1.J264105 as tb1_J264105"
        sql &= ",tb1.J264106 as tb1_J264106"
        sql &= ",tb1.J264107 as tb1_J264107"
        sql &= ",tb1.J264501 as tb1_J264501"
        sql &= ",tb1.J264502 as tb1_J264502"
        sql &= ",tb1.J264503 as tb1_J264503"
        sql &= ",tb1.J264504 as tb1_J264504"
        sql &= ",tb1.J264505 as tb1_J264505"
        sql &= ",tb1.J264506 as tb1_J264506"
        sql &= ",tb1.J264507 as tb1_J264507"
        'tb2
        sql &= ",tb2.DIV as tb2_DIV"
        sql &= ",tb2.J0001 as tb2_J0001"
        sql &= ",tb2.J0002 as tb2_J0002"
        sql &= ",tb2.J0003 as tb2_J0003"
        sql &= ",tb2.J0004 as tb2_J0004"
        sql &= ",tb2.J0040 as tb2_J0040"
        sql &= ",tb2.J0041 as tb2_J0041"
        sql &= ",tb2.J0044 as tb2_J0044"
        sql &= ",tb2.J0341 as tb2_J0341"
        sql &= ",tb2.J0641 as tb2_J0641"

        sql &= " from JISY07011 as tb1"
        ' With an inner join, yearly rows that have no work row are not returned, so their slots
        ' keep whatever was stored before this call.
        sql &= " inner join JISY07WK as tb2 on"
        sql &= " tb1.NENDO =  tb2.NENDO"
        sql &= " and tb1.TCD =  tb2.TCD"
        sql &= " and tb1.HCD =  tb2.HCD"

        ' This filter on year, prefecture and insurer is the same as in 更22, so for a given gikbn1
        ' both methods select the same yearly rows.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sql += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        sql += "  and   " & gikbn1.ToString() & " = 0)"
        sql += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1"
        sql += "  and   " & gikbn1.ToString() & "= 1))"
        ' These conditions repeat the join's ON clause and do not narrow the result any further.
        sql += " and  tb1.NENDO = tb2.NENDO"
        sql += "  and  tb1.TCD = tb2.TCD"
        sql += "  and  tb1.HCD = tb2.HCD"
        ' The column lists name slot suffixes 01 to 07 only. Work rows above 7 are left out here
        ' so their DIV never forms a column name.
        sql += "  and  tb2.DIV <= 7"
        ' tb1.DIV 11 marks which yearly row is targeted, while tb2.DIV is the work row's slot
        ' number. The two are separate columns and play different roles.
        sql += "  and  tb1.DIV = 11"

        Try
            dataReader = db.ExecuteSql2(sql)

            ' If no joined rows exist, no UPDATE is sent and the method returns True.
            If dataReader.HasRows Then
                While dataReader.Read
                    Dim sql2 As String

                    ' A NULL in any of these four columns cannot convert to Decimal. It throws and
                    ' ends the run through the Catch below.
                    Dim wJ0041 As Decimal = dataReader("tb2_J0041")
                    ' The rate is rounded once here. The same value is stored in J2044 and used in
                    ' all three products below, so the stored rate and the derived amounts agree.
                    Dim wJ0044 As Decimal = cm.Round(dataReader("tb2_J0044"), 4, 0)
                    Dim wJ0341 As Decimal = dataReader("tb2_J0341")
                    Dim wJ0641 As Decimal = dataReader("tb2_J0641")

                    sql2 = "UPDATE JISY07011 SET "
                    ' As in 更22, the key columns are written back with the values just read, so
                    ' only the slot columns change.
                    sql2 += " NENDO =  '" & SqlText(dataReader("tb1_NENDO")) & "'"
                    sql2 += ",TCD =  " & dataReader("tb1_TCD")
                    sql2 += ",HCD =  " & dataReader("tb1_HCD")
                    sql2 += ",DIV =  " & dataReader("tb1_DIV")
                    sql2 += ",CHKKEY =  '" & SqlText(dataReader("tb1_CHKKEY")) & "'"

                    ' DIV picks the slot. "d2" pads it to two digits, so DIV 3 gives "03" and the
                    ' columns J200103, J204103 and so on.
                    Dim i As Integer = dataReader("tb2_DIV")

                    ' The text columns pass through SqlText, so NULL values are stored as ''.
                    sql2 += ",J2001" & i.ToString("d2") & "='" & SqlText(dataReader("tb2_J0001")) & "'"
                    sql2 += ",J2002" & i.ToString("d2") & "='" & SqlText(dataReader("tb2_J0002")) & "'"
                    sql2 += ",J2003" & i.ToString("d2") & "='" & SqlText(dataReader("tb2_J0003")) & "'"
                    sql2 += ",J2004" & i.ToString("d2") & "='" & SqlText(dataReader("tb2_J0004")) & "'"
                    ' J2040 is stored as quoted text, like J2001 to J2004, which is why 更22 clears
                    ' it to '' and not to 0.
                    sql2 += ",J2040" & i.ToString("d2") & "='" & SqlText(dataReader("tb2_J0040")) & "'"
                    ' The Decimal is concatenated unquoted in the current culture's number format.
                    ' For example, a count of 120 in slot 3 gives "J204103=120".
                    sql2 += ",J2041" & i.ToString("d2") & "=" & wJ0041

                    sql2 += ",J2044" & i.ToString("d2") & "=" & wJ0044
                    ' For example, a count of 120 and a stored rate of 0.3333 give 39.996 before
                    ' cm.Round(…, 0, 1) is applied.
                    sql2 += ",J2045" & i.ToString("d2") & "=" & cm.Round(wJ0041 * wJ0044, 0, 1) '切り上げ

                    ' J2341 takes J0341 as read, with no rounding, the same as J2041 and J2641.
                    sql2 += ",J2341" & i.ToString("d2") & "=" & wJ0341
                    ' Same arguments as the other two products, so this column is rounded in the
                    ' same way as J2045 and J2645.
                    sql2 += ",J2345" & i.ToString("d2") & "=" & cm.Round(wJ0341 * wJ0044, 0, 1) '切り上げ(小数点以下１位)

                    sql2 += ",J2641" & i.ToString("d2") & "=" & wJ0641
                    ' All three derived amounts use the same wJ0044, so changing how the rate is
                    ' prepared affects J2044, J2045, J2345 and J2645 together.
                    sql2 += ",J2645" & i.ToString("d2") & "=" & cm.Round(wJ0641 * wJ0044, 0, 1) '切り上げ

                    ' Each work row updates only its own slot on the matched yearly row. If two
                    ' work rows share a key and DIV, the one read last wins.
                    sql2 += " where PKSEQ = " & dataReader("tb1_PKSEQ") & ";"
                    ' Each joined row becomes a separate UPDATE. A yearly row with work rows for
                    ' DIV 1, 2 and 3 is updated three times, and each update touches a different
                    ' set of slot columns.
                    db.ExecuteSql(sql2)

                End While
            End If
            ' True is set only after an UPDATE has been sent for every joined row.
            rtn = True

        Catch ex As Exception
            ' The method name goes in front of the message, and the original exception is kept as
            ' InnerException, as in 更22.
            Throw New Exception("J060123更23 " & ex.Message, ex)
        Finally
            ' The Nothing check covers the case where the select threw before the reader was
            ' assigned.
            If dataReader IsNot Nothing Then Call dataReader.Dispose()
        End Try
        Return rtn
    End Function

End Class
