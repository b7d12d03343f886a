' Resets one selection of rows in JISY07011. A single query finds the rows, and then each found
' row is rewritten by its own UPDATE keyed on PKSEQ. The selection is built from gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are read when the query text is built, plus the gikbn1
' argument, which chooses between one HCD and the HCDs flagged in 保険者マスタ. The reader returned by
' db.ExecuteSql2 stays open while db.ExecuteSql runs each update, and it is disposed in Finally
' whatever the outcome. The J columns are set to an empty string or to 0 by group, while the key
' columns are written back with the values they already hold.
Partial Public Class ClsKousin
    ''' <summary>
    ''' Returns True once every matching row has been updated, including when none match. Any
    ''' failure is rethrown, so the method either returns True or throws. With gikbn1 = 0 the run
    ''' covers HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and with gikbn1 = 1 it covers the HCDs whose 保険者マスタ SEL is 1. Any
    ''' other value makes both branches of the condition false, so nothing is updated and True is
    ''' still returned.
    ''' </summary>
    Public Function J06011更CL1(ByVal gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Default result, overwritten with True only after the loop completes.
        J06011更CL1 = False
        ' Each column is aliased with a tb1_ prefix, and the loop reads fields through those
        ' aliases, so renaming an alias here means changing the matching dr(...) lookup below.
        Dim sql As String = "select "
        ' Seven key columns come first, then 144 J columns. These are the groups J1001 to J1004,
        ' J1040, J1041, J1044 and J1045, the same eight groups under J2, and suffixes 01 to 09 for
        ' each group: 2 × 8 × 9 = 144.
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        ' Of the selected values, the loop reads only PKSEQ, NENDO, TCD, HCD, DIV and CHKKEY; the
        ' J values are replaced without being looked at.
        sql = sql & ",tb1.J100101 as tb1_J100101"
        sql = sql & ",tb1.J100102 as tb1_J100102"
        sql = sql & ",tb1.J100103 as tb1_J100103"
        sql = sql & ",tb1.J100104 as tb1_J100104"
        sql = sql & ",tb1.J100105 as tb1_J100105"
        sql = sql & ",tb1.J100106 as tb1_J100106"
        sql = sql & ",tb1.J100107 as tb1_J100107"
        sql = sql & ",tb1.J100108 as tb1_J100108"
        sql = sql & ",tb1.J100109 as tb1_J100109"
        sql = sql & ",tb1.J100201 as tb1_J100201"
        sql = sql & ",tb1.J100202 as tb1_J100202"
        sql = sql & ",tb1.J100203 as tb1_J100203"
        sql = sql & ",tb1.J100204 as tb1_J100204"
        sql = sql & ",tb1.J100205 as tb1_J100205"
        sql = sql & ",tb1.J100206 as tb1_J100206"
        sql = sql & ",tb1.J100207 as tb1_J100207"
        sql = sql & ",tb1.J100208 as tb1_J100208"
        sql = sql & ",tb1.J100209 as tb1_J100209"
        sql = sql & ",tb1.J100301 as tb1_J100301"
        sql = sql & ",tb1.J100302 as tb1_J100302"
        sql = sql & ",tb1.J100303 as tb1_J100303"
        sql = sql & ",tb1.J100304 as tb1_J100304"
        sql = sql & ",tb1.J100305 as tb1_J100305"
        sql = sql & ",tb1.J100306 as tb1_J100306"
        sql = sql & ",tb1.J100307 as tb1_J100307"
        sql = sql & ",tb1.J100308 as tb1_J100308"
        sql = sql & ",tb1.J100309 as tb1_J100309"
        sql = sql & ",tb1.J100401 as tb1_J100401"
        sql = sql & ",tb1.J100402 as tb1_J100402"
        sql = sql & ",tb1.J100403 as tb1_J100403"
        sql = sql & ",tb1.J100404 as tb1_J100404"
        sql = sql & ",tb1.J100405 as tb1_J100405"
        sql = sql & ",tb1.J100406 as tb1_J100406"
        sql = sql & ",tb1.J100407 as tb1_J100407"
        sql = sql & ",tb1.J100408 as tb1_J100408"
        sql = sql & ",tb1.J100409 as tb1_J100409"
        sql = sql & ",tb1.J104001 as tb1_J104001"
        sql = sql & ",tb1.J104002 as tb1_J104002"
        sql = sql & ",tb1.J104003 as tb1_J104003"
        sql = sql & ",tb1.J104004 as tb1_J104004"
        sql = sql & ",tb1.J104005 as tb1_J104005"
        sql = sql & ",tb1.J104006 as tb1_J104006"
        sql = sql & ",tb1.J104007 as tb1_J104007"
        sql = sql & ",tb1.J104008 as tb1_J104008"
        sql = sql & ",tb1.J104009 as tb1_J104009"
        sql = sql & ",tb1.J104101 as tb1_J104101"
        sql = sql & ",tb1.J104102 as tb1_J104102"
        sql = sql & ",tb1.J104103 as tb1_J104103"
        sql = sql & ",tb1.J104104 as tb1_J104104"
        sql = sql & ",tb1.J104105 as tb1_J104105"
        sql = sql & ",tb1.J104106 as tb1_J104106"
        sql = sql & ",tb1.J104107 as tb1_J104107"
        sql = sql & ",tb1.J104108 as tb1_J104108"
        sql = sql & ",tb1.J104109 as tb1_J104109"
        sql = sql & ",tb1.J104401 as tb1_J104401"
        sql = sql & ",tb1.J104402 as tb1_J104402"
        sql = sql & ",tb1.J104403 as tb1_J104403"
        sql = sql & ",tb1.J104404 as tb1_J104404"
        sql = sql & ",tb1.J104405 as tb1_J104405"
        sql = sql & ",tb1.J104406 as tb1_J104406"
        sql = sql & ",tb1.J104407 as tb1_J104407"
        sql = sql & ",tb1.J104408 as tb1_J104408"
        sql = sql & ",tb1.J104409 as tb1_J104409"
        sql = sql & ",tb1.J104501 as tb1_J104501"
        sql = sql & ",tb1.J104502 as tb1_J104502"
        sql = sql & ",tb1.J104503 as tb1_J104503"
        sql = sql & ",tb1.J104504 as tb1_J104504"
        sql = sql & ",tb1.J104505 as tb1_J104505"
        sql = sql & ",tb1.J104506 as tb1_J104506"
        sql = sql & ",tb1.J104507 as tb1_J104507"
        sql = sql & ",tb1.J104508 as tb1_J104508"
        sql = sql & ",tb1.J104509 as tb1_J104509"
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
        sql = sql & " from JISY07011 as tb1"
        ' NENDO is compared as a quoted literal, and TCD and HCD as bare numbers. gikbn1 is
        ' embedded as a constant. For gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301, the test reduces to HCD =
        ' 301, since 0 = 0 is true and 0 = 1 is false. For gikbn1 = 1 it needs the 保険者マスタ subquery
        ' to return SEL = 1, and a row with no master entry yields null there and drops out.
        ' Either way HCD must be in 300..887 and DIV must be 0, so gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 900 finds
        ' nothing.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( " & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 300 and 887   and  tb1.DIV = 00 "

        ' Execution and every update share one Try, so any failure gets the same wrapping and the
        ' reader is still released.
        Try

            Dim IX As Integer
            ' The reader is held open for the whole loop, and each UPDATE runs through
            ' db.ExecuteSql while the reader is still positioned on a row.
            dr = db.ExecuteSql2(sql)
            ' With no rows the loop is skipped and the method still reports True.
            If (dr.HasRows) Then
                While dr.Read

                    ' sql is reused for the per-row statement, because the select text is no
                    ' longer needed once ExecuteSql2 has run. A fresh statement is built from
                    ' scratch for each row.
                    sql = "UPDATE JISY07011 SET "
                    ' NENDO, TCD, HCD and DIV are written back with the values just read, in the
                    ' same quoted or bare form the select used, so they keep their values while
                    ' the J columns are reset.
                    sql += " NENDO =  '" & dr("tb1_NENDO") & "'"
                    sql += ",TCD =  " & dr("tb1_TCD")
                    sql += ",HCD =  " & dr("tb1_HCD")
                    sql += ",DIV =  " & dr("tb1_DIV")
                    ' Single quotes in CHKKEY are doubled so the SQL literal stays closed. For
                    ' example, a value O'K is written as 'O''K'.
                    sql += ",CHKKEY =  '" & dr("tb1_CHKKEY").ToString().Replace("'", "''") & "'"
                    ' The J1001 to J1004 and J1040 groups, 45 columns in all, are set to an empty
                    ' string.
                    sql += ",J100101 =  ''"
                    sql += ",J100102 =  ''"
                    sql += ",J100103 =  ''"
                    sql += ",J100104 =  ''"
                    sql += ",J100105 =  ''"
                    sql += ",J100106 =  ''"
                    sql += ",J100107 =  ''"
                    sql += ",J100108 =  ''"
                    sql += ",J100109 =  ''"
                    sql += ",J100201 =  ''"
                    sql += ",J100202 =  ''"
                    sql += ",J100203 =  ''"
                    sql += ",J100204 =  ''"
                    sql += ",J100205 =  ''"
                    sql += ",J100206 =  ''"
                    sql += ",J100207 =  ''"
                    sql += ",J100208 =  ''"
                    sql += ",J100209 =  ''"
                    sql += ",J100301 =  ''"
                    sql += ",J100302 =  ''"
                    sql += ",J100303 =  ''"
                    sql += ",J100304 =  ''"
                    sql += ",J100305 =  ''"
                    sql += ",J100306 =  ''"
                    sql += ",J100307 =  ''"
                    sql += ",J100308 =  ''"
                    sql += ",J100309 =  ''"
                    sql += ",J100401 =  ''"
                    sql += ",J100402 =  ''"
                    sql += ",J100403 =  ''"
                    sql += ",J100404 =  ''"
                    sql += ",J100405 =  ''"
                    sql += ",J100406 =  ''"
                    sql += ",J100407 =  ''"
                    sql += ",J100408 =  ''"
                    sql += ",J100409 =  ''"
                    sql += ",J104001 =  ''"
                    sql += ",J104002 =  ''"
                    sql += ",J104003 =  ''"
                    sql += ",J104004 =  ''"
                    sql += ",J104005 =  ''"
                    sql += ",J104006 =  ''"
                    sql += ",J104007 =  ''"
                    sql += ",J104008 =  ''"
                    sql += ",J104009 =  ''"
                    ' The J1041, J1044 and J1045 groups, 27 columns in all, are set to 0.
                    ' Concatenating the Integer 0 places the bare text 0 in the statement.
                    sql += ",J104101 =  " & 0
                    sql += ",J104102 =  " & 0
                    sql += ",J104103 =  " & 0
                    sql += ",J104104 =  " & 0
                    sql += ",J104105 =  " & 0
                    sql += ",J104106 =  " & 0
                    sql += ",J104107 =  " & 0
                    sql += ",J104108 =  " & 0
                    sql += ",J104109 =  " & 0
                    sql += ",J104401 =  " & 0
                    sql += ",J104402 =  " & 0
                    sql += ",J104403 =  " & 0
                    sql += ",J104404 =  " & 0
                    sql += ",J104405 =  " & 0
                    sql += ",J104406 =  " & 0
                    sql += ",J104407 =  " & 0
                    sql += ",J104408 =  " & 0
                    sql += ",J104409 =  " & 0
                    sql += ",J104501 =  " & 0
                    sql += ",J104502 =  " & 0
                    sql += ",J104503 =  " & 0
                    sql += ",J104504 =  " & 0
                    sql += ",J104505 =  " & 0
                    sql += ",J104506 =  " & 0
                    sql += ",J104507 =  " & 0
                    sql += ",J104508 =  " & 0
                    sql += ",J104509 =  " & 0
                    ' The J2 series follows the same pattern: groups J2001 to J2004 and J2040
                    ' become empty strings.
                    sql += ",J200101 =  ''"
                    sql += ",J200102 =  ''"
                    sql += ",J200103 =  ''"
                    sql += ",J200104 =  ''"
                    sql += ",J200105 =  ''"
                    sql += ",J200106 =  ''"
                    sql += ",J200107 =  ''"
                    sql += ",J200108 =  ''"
                    sql += ",J200109 =  ''"
                    sql += ",J200201 =  ''"
                    sql += ",J200202 =  ''"
                    sql += ",J200203 =  ''"
                    sql += ",J200204 =  ''"
                    sql += ",J200205 =  ''"
                    sql += ",J200206 =  ''"
                    sql += ",J200207 =  ''"
                    sql += ",J200208 =  ''"
                    sql += ",J200209 =  ''"
                    sql += ",J200301 =  ''"
                    sql += ",J200302 =  ''"
                    sql += ",J200303 =  ''"
                    sql += ",J200304 =  ''"
                    sql += ",J200305 =  ''"
                    sql += ",J200306 =  ''"
                    sql += ",J200307 =  ''"
                    sql += ",J200308 =  ''"
                    sql += ",J200309 =  ''"
                    sql += ",J200401 =  ''"
                    sql += ",J200402 =  ''"
                    sql += ",J200403 =  ''"
                    sql += ",J200404 =  ''"
                    sql += ",J200405 =  ''"
                    sql += ",J200406 =  ''"
                    sql += ",J200407 =  ''"
                    sql += ",J200408 =  ''"
                    sql += ",J200409 =  ''"
                    sql += ",J204001 =  ''"
                    sql += ",J204002 =  ''"
                    sql += ",J204003 =  ''"
                    sql += ",J204004 =  ''"
                    sql += ",J204005 =  ''"
                    sql += ",J204006 =  ''"
                    sql += ",J204007 =  ''"
                    sql += ",J204008 =  ''"
                    sql += ",J204009 =  ''"
                    ' The J2041, J2044 and J2045 groups become 0, matching the J1 series.
                    sql += ",J204101 =  " & 0
                    sql += ",J204102 =  " & 0
                    sql += ",J204103 =  " & 0
                    sql += ",J204104 =  " & 0
                    sql += ",J204105 =  " & 0
                    sql += ",J204106 =  " & 0
                    sql += ",J204107 =  " & 0
                    sql += ",J204108 =  " & 0
                    sql += ",J204109 =  " & 0
                    sql += ",J204401 =  " & 0
                    sql += ",J204402 =  " & 0
                    sql += ",J204403 =  " & 0
                    sql += ",J204404 =  " & 0
                    sql += ",J204405 =  " & 0
                    sql += ",J204406 =  " & 0
                    sql += ",J204407 =  " & 0
                    sql += ",J204408 =  " & 0
                    sql += ",J204409 =  " & 0
                    sql += ",J204501 =  " & 0
                    sql += ",J204502 =  " & 0
                    sql += ",J204503 =  " & 0
                    sql += ",J204504 =  " & 0
                    sql += ",J204505 =  " & 0
                    sql += ",J204506 =  " & 0
                    sql += ",J204507 =  " & 0
                    sql += ",J204508 =  " & 0
                    sql += ",J204509 =  " & 0
                    ' Restricts the update to the PKSEQ of the row just read, so rows outside the
                    ' select result are left untouched.
                    sql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' Runs once per selected row. A failure here ends the loop and jumps to Catch,
                    ' and this method does not undo rows already updated.
                    db.ExecuteSql(sql)

                End While
            End If

            ' Reached only after the reader is exhausted without error.
            J06011更CL1 = True

        Catch ex As Exception
            ' Wraps any failure with the method name prefixed to its message and keeps the
            ' original as InnerException, so callers can tell which step failed.
            Throw New Exception("J06011更CL1 " & ex.Message, ex)

        Finally
            ' Disposes the reader on success and failure alike. It is still Nothing only if
            ' ExecuteSql2 threw before returning.
            If dr IsNot Nothing Then dr.Dispose()

        End Try

    End Function
End Class
