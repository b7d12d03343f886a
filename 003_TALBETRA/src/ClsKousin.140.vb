' Clears and then refills the per-division columns of JISY07001B for the NENDO in gﾈﾝﾄﾞ and the
' TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J06006更22 blanks the text columns and zeroes the numeric columns for the
' division suffixes 01 to 09. J06006更23 copies values from JISY07WK into the columns whose
' two-digit suffix matches each work row's DIV. Both methods use the same row filter, in which
' gikbn1 chooses between the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and every HCD flagged SEL = 1 in 保険者マスタ.
' Each method reads rows through db.ExecuteSql2, issues one UPDATE per row keyed by PKSEQ through
' db.ExecuteSql, and rethrows any failure prefixed with its own name.
Partial Public Class ClsKousin

    'J06006更22(Byval gikbn1) ' 2020/05 隊員と職員を分ける

    Public Function J06006更22(
                                ByVal gikbn1 As Integer
                              ) As Boolean
        ' Resets every per-division column of the selected JISY07001B rows to an empty string or
        ' zero. ModuleName is put in front of the message of any exception this method rethrows,
        ' so the caller can tell which step failed.
        Const ModuleName As String = "J06006更22 "
        Dim odr As Odbc.OdbcDataReader = Nothing
        ' Becomes True only after the loop finishes. Because failures are rethrown rather than
        ' swallowed, the method returns True whenever it returns normally and never returns False.
        Dim RtnCode As Boolean = False
        Dim SqlTxt As String = Nothing
        Dim UpdSql As String = Nothing

        ' Many columns are selected, but each returned row is later addressed only by its PKSEQ.
        SqlTxt = "select "
        SqlTxt += " tb1.PKSEQ as tb1_PKSEQ"
        SqlTxt += ",tb1.NENDO as tb1_NENDO"
        SqlTxt += ",tb1.TUKI as tb1_TUKI"
        SqlTxt += ",tb1.TCD as tb1_TCD"
        SqlTxt += ",tb1.HCD as tb1_HCD"
        SqlTxt += ",tb1.DIV as tb1_DIV"
        SqlTxt += ",tb1.CHKKEY as tb1_CHKKEY"
        SqlTxt += ",tb1.J200101 as tb1_J200101"
        SqlTxt += ",tb1.J200102 as tb1_J200102"
        SqlTxt += ",tb1.J200103 as tb1_J200103"
        SqlTxt += ",tb1.J200104 as tb1_J200104"
        SqlTxt += ",tb1.J200105 as tb1_J200105"
        SqlTxt += ",tb1.J200106 as tb1_J200106"
        SqlTxt += ",tb1.J200107 as tb1_J200107"
        SqlTxt += ",tb1.J200108 as tb1_J200108"
        SqlTxt += ",tb1.J200109 as tb1_J200109"
        SqlTxt += ",tb1.J200201 as tb1_J200201"
        SqlTxt += ",tb1.J200202 as tb1_J200202"
        SqlTxt += ",tb1.J200203 as tb1_J200203"
        SqlTxt += ",tb1.J200204 as tb1_J200204"
        SqlTxt += ",tb1.J200205 as tb1_J200205"
        SqlTxt += ",tb1.J200206 as tb1_J200206"
        SqlTxt += ",tb1.J200207 as tb1_J200207"
        SqlTxt += ",tb1.J200208 as tb1_J200208"
        SqlTxt += ",tb1.J200209 as tb1_J200209"
        SqlTxt += ",tb1.J200301 as tb1_J200301"
        SqlTxt += ",tb1.J200302 as tb1_J200302"
        SqlTxt += ",tb1.J200303 as tb1_J200303"
        SqlTxt += ",tb1.J200304 as tb1_J200304"
        SqlTxt += ",tb1.J200305 as tb1_J200305"
        SqlTxt += ",tb1.J200306 as tb1_J200306"
        SqlTxt += ",tb1.J200307 as tb1_J200307"
        SqlTxt += ",tb1.J200308 as tb1_J200308"
        SqlTxt += ",tb1.J200309 as tb1_J200309"
        SqlTxt += ",tb1.J200401 as tb1_J200401"
        SqlTxt += ",tb1.J200402 as tb1_J200402"
        SqlTxt += ",tb1.J200403 as tb1_J200403"
        SqlTxt += ",tb1.J200404 as tb1_J200404"
        SqlTxt += ",tb1.J200405 as tb1_J200405"
        SqlTxt += ",tb1.J200406 as tb1_J200406"
        SqlTxt += ",tb1.J200407 as tb1_J200407"
        SqlTxt += ",tb1.J200408 as tb1_J200408"
        SqlTxt += ",tb1.J200409 as tb1_J200409"
        SqlTxt += ",tb1.J204001 as tb1_J204001"
        SqlTxt += ",tb1.J204002 as tb1_J204002"
        SqlTxt += ",tb1.J204003 as tb1_J204003"
        SqlTxt += ",tb1.J204004 as tb1_J204004"
        SqlTxt += ",tb1.J204005 as tb1_J204005"
        SqlTxt += ",tb1.J204006 as tb1_J204006"
        SqlTxt += ",tb1.J204007 as tb1_J204007"
        SqlTxt += ",tb1.J204008 as tb1_J204008"
        SqlTxt += ",tb1.J204009 as tb1_J204009"
        SqlTxt += ",tb1.J204101 as tb1_J204101"
        SqlTxt += ",tb1.J204102 as tb1_J204102"
        SqlTxt += ",tb1.J204103 as tb1_J204103"
        SqlTxt += ",tb1.J204104 as tb1_J204104"
        SqlTxt += ",tb1.J204105 as tb1_J204105"
        SqlTxt += ",tb1.J204106 as tb1_J204106"
        SqlTxt += ",tb1.J204107 as tb1_J204107"
        SqlTxt += ",tb1.J204108 as tb1_J204108"
        SqlTxt += ",tb1.J204109 as tb1_J204109"
        SqlTxt += ",tb1.J204401 as tb1_J204401"
        SqlTxt += ",tb1.J204402 as tb1_J204402"
        SqlTxt += ",tb1.J204403 as tb1_J204403"
        SqlTxt += ",tb1.J204404 as tb1_J204404"
        SqlTxt += ",tb1.J204405 as tb1_J204405"
        SqlTxt += ",tb1.J204406 as tb1_J204406"
        SqlTxt += ",tb1.J204407 as tb1_J204407"
        SqlTxt += ",tb1.J204408 as tb1_J204408"
        SqlTxt += ",tb1.J204409 as tb1_J204409"
        SqlTxt += ",tb1.J204501 as tb1_J204501"
        SqlTxt += ",tb1.J204502 as tb1_J204502"
        SqlTxt += ",tb1.J204503 as tb1_J204503"
        SqlTxt += ",tb1.J204504 as tb1_J204504"
        SqlTxt += ",tb1.J204505 as tb1_J204505"
        SqlTxt += ",tb1.J204506 as tb1_J204506"
        SqlTxt += ",tb1.J204507 as tb1_J204507"
        SqlTxt += ",tb1.J204508 as tb1_J204508"
        SqlTxt += ",tb1.J204509 as tb1_J204509"
        SqlTxt += " from JISY07001B as tb1"
        ' NENDO is compared as a quoted string literal. TCD and HCD are inlined as bare numbers
        ' taken from their ToString text.
        SqlTxt += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        SqlTxt += " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        ' gikbn1 picks the branch. With 0, only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With 1, every
        ' HCD under this TCD whose 保険者マスタ row has SEL = 1 is taken. Any other value makes both
        ' branches false, so no row matches and the method still returns True.
        SqlTxt += " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " "  ' 2020/05
        SqlTxt += " and  " & " " & gikbn1.ToString() & " = 0) or ( "
        ' The subquery is correlated on tb1's TCD and HCD and is used as a scalar, so it must
        ' yield at most one row per pair or the database rejects the statement. When no master row
        ' exists, it yields NULL, the comparison is not true, and the row is left out.
        SqlTxt += "(select SEL from 保険者マスタ"
        SqlTxt += " where " & " " & "TCD = tb1.TCD "
        SqlTxt += " and " & " " & "HCD = tb1.HCD) " & " " & "= 1 "
        SqlTxt += " and  " & " " & gikbn1.ToString() & "= 1)) "

        Try
            odr = db.ExecuteSql2(SqlTxt)
            ' When nothing matches, no UPDATE is issued and the method still reports success.
            If odr.HasRows Then
                While odr.Read
                    ' Text columns J2001xx to J2004xx and J2040xx become empty strings, and
                    ' numeric columns J2041xx, J2044xx and J2045xx become 0, for all nine suffixes
                    ' 01 to 09. These are the same columns J06006更23 writes, so if this runs
                    ' first, any suffix without a JISY07WK row ends up blank rather than keeping
                    ' an earlier value.
                    UpdSql = "UPDATE JISY07001B SET "
                    UpdSql += " J200101 = '" & "" & "'"
                    UpdSql += ",J200102 = '" & "" & "'"
                    UpdSql += ",J200103 = '" & "" & "'"
                    UpdSql += ",J200104 = '" & "" & "'"
                    UpdSql += ",J200105 = '" & "" & "'"
                    UpdSql += ",J200106 = '" & "" & "'"
                    UpdSql += ",J200107 = '" & "" & "'"
                    UpdSql += ",J200108 = '" & "" & "'"
                    UpdSql += ",J200109 = '" & "" & "'"
                    UpdSql += ",J200201 = '" & "" & "'"
                    UpdSql += ",J200202 = '" & "" & "'"
                    UpdSql += ",J200203 = '" & "" & "'"
                    UpdSql += ",J200204 = '" & "" & "'"
                    UpdSql += ",J200205 = '" & "" & "'"
                    UpdSql += ",J200206 = '" & "" & "'"
                    UpdSql += ",J200207 = '" & "" & "'"
                    UpdSql += ",J200208 = '" & "" & "'"
                    UpdSql += ",J200209 = '" & "" & "'"
                    UpdSql += ",J200301 = '" & "" & "'"
                    UpdSql += ",J200302 = '" & "" & "'"
                    UpdSql += ",J200303 = '" & "" & "'"
                    UpdSql += ",J200304 = '" & "" & "'"
                    UpdSql += ",J200305 = '" & "" & "'"
                    UpdSql += ",J200306 = '" & "" & "'"
                    UpdSql += ",J200307 = '" & "" & "'"
                    UpdSql += ",J200308 = '" & "" & "'"
                    UpdSql += ",J200309 = '" & "" & "'"
                    UpdSql += ",J200401 = '" & "" & "'"
                    UpdSql += ",J200402 = '" & "" & "'"
                    UpdSql += ",J200403 = '" & "" & "'"
                    UpdSql += ",J200404 = '" & "" & "'"
                    UpdSql += ",J200405 = '" & "" & "'"
                    UpdSql += ",J200406 = '" & "" & "'"
                    UpdSql += ",J200407 = '" & "" & "'"
                    UpdSql += ",J200408 = '" & "" & "'"
                    UpdSql += ",J200409 = '" & "" & "'"
                    UpdSql += ",J204001 = '" & "" & "'"
                    UpdSql += ",J204002 = '" & "" & "'"
                    UpdSql += ",J204003 = '" & "" & "'"
                    UpdSql += ",J204004 = '" & "" & "'"
                    UpdSql += ",J204005 = '" & "" & "'"
                    UpdSql += ",J204006 = '" & "" & "'"
                    UpdSql += ",J204007 = '" & "" & "'"
                    UpdSql += ",J204008 = '" & "" & "'"
                    UpdSql += ",J204009 = '" & "" & "'"
                    UpdSql += ",J204101 = " & " " & 0
                    UpdSql += ",J204102 = " & " " & 0
                    UpdSql += ",J204103 = " & " " & 0
                    UpdSql += ",J204104 = " & " " & 0
                    UpdSql += ",J204105 = " & " " & 0
                    UpdSql += ",J204106 = " & " " & 0
                    UpdSql += ",J204107 = " & " " & 0
                    UpdSql += ",J204108 = " & " " & 0
                    UpdSql += ",J204109 = " & " " & 0
                    UpdSql += ",J204401 = " & " " & 0
                    UpdSql += ",J204402 = " & " " & 0
                    UpdSql += ",J204403 = " & " " & 0
                    UpdSql += ",J204404 = " & " " & 0
                    UpdSql += ",J204405 = " & " " & 0
                    UpdSql += ",J204406 = " & " " & 0
                    UpdSql += ",J204407 = " & " " & 0
                    UpdSql += ",J204408 = " & " " & 0
                    UpdSql += ",J204409 = " & " " & 0
                    UpdSql += ",J204501 = " & " " & 0
                    UpdSql += ",J204502 = " & " " & 0
                    UpdSql += ",J204503 = " & " " & 0
                    UpdSql += ",J204504 = " & " " & 0
                    UpdSql += ",J204505 = " & " " & 0
                    UpdSql += ",J204506 = " & " " & 0
                    UpdSql += ",J204507 = " & " " & 0
                    UpdSql += ",J204508 = " & " " & 0
                    UpdSql += ",J204509 = " & " " & 0
                    ' The statement is keyed by the PKSEQ of the row just read, so each loop pass
                    ' issues its own UPDATE.
                    UpdSql += " where PKSEQ = " & odr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(UpdSql)
                End While
            End If

            RtnCode = True

        Catch ex As Exception
            ' The caught exception is kept as the inner exception. Rows already updated before the
            ' failure are not undone by this method.
            Throw New Exception(ModuleName & ex.Message, ex)

        Finally
            ' Runs on both success and failure, so the reader is disposed even when an UPDATE
            ' throws.
            If odr IsNot Nothing Then
                odr.Dispose()
            End If
            odr = Nothing

        End Try

ExitProc:

        Return RtnCode

    End Function

    ''' <summary>
    ''' Doubles each single quote in a string so the text can sit between quotes in SQL; for example
    ''' it's becomes it''s. Values of any other type, including DBNull, and Nothing as well, are
    ''' returned unchanged.
    ''' </summary>
    Private Function SqlQuoteText(ByVal value As Object) As Object
        If TypeOf value Is String Then
            Return DirectCast(value, String).Replace("'", "''")
        End If
        Return value
    End Function

    'J06006更23(Byval gikbn1) ' 2020/05 隊員と職員を分ける

    Public Function J06006更23(
                                ByVal gikbn1 As Integer
                              ) As Boolean
        ' Copies division data from JISY07WK into the suffix columns of the same JISY07001B rows
        ' that J06006更22 selects. Only rows that have at least one matching work row are touched.
        Const ModuleName As String = "J06006更23 "
        Dim odr As Odbc.OdbcDataReader = Nothing
        Dim RtnCode As Boolean = False
        Dim SqlTxt As String = Nothing
        Dim UpdSql As String = Nothing

        SqlTxt = "select "
        SqlTxt += " tb1.PKSEQ as tb1_PKSEQ"
        SqlTxt += ",tb1.NENDO as tb1_NENDO"
        SqlTxt += ",tb1.TUKI as tb1_TUKI"
        SqlTxt += ",tb1.TCD as tb1_TCD"
        SqlTxt += ",tb1.HCD as tb1_HCD"
        SqlTxt += ",tb1.DIV as tb1_DIV"
        SqlTxt += ",tb1.CHKKEY as tb1_CHKKEY"
        SqlTxt += ",tb1.J200101 as tb1_J200101"
        SqlTxt += ",tb1.J200102 as tb1_J200102"
        SqlTxt += ",tb1.J200103 as tb1_J200103"
        SqlTxt += ",tb1.J200104 as tb1_J200104"
        SqlTxt += ",tb1.J200105 as tb1_J200105"
        SqlTxt += ",tb1.J200106 as tb1_J200106"
        SqlTxt += ",tb1.J200107 as tb1_J200107"
        SqlTxt += ",tb1.J200108 as tb1_J200108"
        SqlTxt += ",tb1.J200109 as tb1_J200109"
        SqlTxt += ",tb1.J200201 as tb1_J200201" ' 23
        SqlTxt += ",tb1.J200202 as tb1_J200202"
        SqlTxt += ",tb1.J200203 as tb1_J200203"
        SqlTxt += ",tb1.J200204 as tb1_J200204"
        SqlTxt += ",tb1.J200205 as tb1_J200205"
        SqlTxt += ",tb1.J200206 as tb1_J200206"
        SqlTxt += ",tb1.J200207 as tb1_J200207"
        SqlTxt += ",tb1.J200208 as tb1_J200208"
        SqlTxt += ",tb1.J200209 as tb1_J200209"
        SqlTxt += ",tb1.J200301 as tb1_J200301"
        SqlTxt += ",tb1.J200302 as tb1_J200302"
        SqlTxt += ",tb1.J200303 as tb1_J200303"
        SqlTxt += ",tb1.J200304 as tb1_J200304"
        SqlTxt += ",tb1.J200305 as tb1_J200305"
        SqlTxt += ",tb1.J200306 as tb1_J200306"
        SqlTxt += ",tb1.J200307 as tb1_J200307"
        SqlTxt += ",tb1.J200308 as tb1_J200308"
        SqlTxt += ",tb1.J200309 as tb1_J200309"
        SqlTxt += ",tb1.J200401 as tb1_J200401"
        SqlTxt += ",tb1.J200402 as tb1_J200402"
        SqlTxt += ",tb1.J200403 as tb1_J200403"
        SqlTxt += ",tb1.J200404 as tb1_J200404"
        SqlTxt += ",tb1.J200405 as tb1_J200405"
        SqlTxt += ",tb1.J200406 as tb1_J200406"
        SqlTxt += ",tb1.J200407 as tb1_J200407"
        SqlTxt += ",tb1.J200408 as tb1_J200408"
        SqlTxt += ",tb1.J200409 as tb1_J200409"
        SqlTxt += ",tb1.J204001 as tb1_J204001"
        SqlTxt += ",tb1.J204002 as tb1_J204002"
        SqlTxt += ",tb1.J204003 as tb1_J204003"
        SqlTxt += ",tb1.J204004 as tb1_J204004"
        SqlTxt += ",tb1.J204005 as tb1_J204005"
        SqlTxt += ",tb1.J204006 as tb1_J204006"
        SqlTxt += ",tb1.J204007 as tb1_J204007"
        SqlTxt += ",tb1.J204008 as tb1_J204008"
        SqlTxt += ",tb1.J204009 as tb1_J204009"
        SqlTxt += ",tb1.J204101 as tb1_J204101"
        SqlTxt += ",tb1.J204102 as tb1_J204102"
        SqlTxt += ",tb1.J204103 as tb1_J204103"
        SqlTxt += ",tb1.J204104 as tb1_J204104"
        SqlTxt += ",tb1.J204105 as tb1_J204105"
        SqlTxt += ",tb1.J204106 as tb1_J204106"
        SqlTxt += ",tb1.J204107 as tb1_J204107"
        SqlTxt += ",tb1.J204108 as tb1_J204108"
        SqlTxt += ",tb1.J204109 as tb1_J204109"
        SqlTxt += ",tb1.J204401 as tb1_J204401"
        SqlTxt += ",tb1.J204402 as tb1_J204402"
        SqlTxt += ",tb1.J204403 as tb1_J204403"
        SqlTxt += ",tb1.J204404 as tb1_J204404"
        SqlTxt += ",tb1.J204405 as tb1_J204405"
        SqlTxt += ",tb1.J204406 as tb1_J204406"
        SqlTxt += ",tb1.J204407 as tb1_J204407"
        SqlTxt += ",tb1.J204408 as tb1_J204408"
        SqlTxt += ",tb1.J204409 as tb1_J204409"
        SqlTxt += ",tb1.J204501 as tb1_J204501"
        SqlTxt += ",tb1.J204502 as tb1_J204502"
        SqlTxt += ",tb1.J204503 as tb1_J204503"
        SqlTxt += ",tb1.J204504 as tb1_J204504"
        SqlTxt += ",tb1.J204505 as tb1_J204505"
        SqlTxt += ",tb1.J204506 as tb1_J204506"
        SqlTxt += ",tb1.J204507 as tb1_J204507"
        SqlTxt += ",tb1.J204508 as tb1_J204508"
        SqlTxt += ",tb1.J204509 as tb1_J204509"
        SqlTxt += ",tb2.DIV as tb2_DIV"
        SqlTxt += ",tb2.J0001 as tb2_J0001"
        SqlTxt += ",tb2.J0002 as tb2_J0002"
        SqlTxt += ",tb2.J0003 as tb2_J0003"
        SqlTxt += ",tb2.J0004 as tb2_J0004"
        SqlTxt += ",tb2.J0040 as tb2_J0040"
        SqlTxt += ",tb2.J0041 as tb2_J0041"
        SqlTxt += ",tb2.J0044 as tb2_J0044"
        SqlTxt += " from JISY07001B as tb1"
        ' The inner join pairs each JISY07001B row with every JISY07WK row that has the same
        ' NENDO, TCD and HCD. A row therefore receives one UPDATE per work row, and each UPDATE
        ' writes only the columns for that work row's DIV.
        SqlTxt += " inner join JISY07WK as tb2 on tb1.NENDO = " & " " & "tb2.NENDO"
        SqlTxt += " and tb1.TCD = " & " " & "tb2.TCD"
        SqlTxt += " and tb1.HCD = " & " " & "tb2.HCD"
        SqlTxt += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        SqlTxt += " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        SqlTxt += " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " "  ' 2020/05
        SqlTxt += " and  " & " " & gikbn1.ToString() & " = 0) or ( "
        SqlTxt += "(select SEL from 保険者マスタ"
        SqlTxt += " where " & " " & "TCD = tb1.TCD "
        SqlTxt += " and " & " " & "HCD = tb1.HCD) " & " " & "= 1 "
        SqlTxt += " and  " & " " & gikbn1.ToString() & "= 1)) "

        ' The join keys are repeated here in the WHERE clause. DIV <= 9 keeps the generated suffix
        ' within 01 to 09, the only suffixes in the column list above; DIV 10 would produce a name
        ' such as J200110. A NULL DIV fails the comparison, so such rows never reach the loop.
        SqlTxt += "and " & " " & "tb1.NENDO = tb2.NENDO "
        SqlTxt += " and " & " " & "tb1.TCD = tb2.TCD "
        SqlTxt += " and " & " " & "tb1.HCD = tb2.HCD "
        SqlTxt += " and " & " " & "tb2.DIV <= 9"

        Try
            odr = db.ExecuteSql2(SqlTxt)
            If odr.HasRows Then
                While odr.Read
                    ' DIV is converted implicitly to Integer and then used only to build the
                    ' column names below.
                    Dim wkdiv As Integer = odr("tb2_DIV")

                    UpdSql = "UPDATE JISY07001B SET "
                    ' Formatting wkdiv with d2 pads it to two digits. For example, DIV 3 gives 03,
                    ' so this line writes J200103 and the lines below write J200203 onward. Text
                    ' values are passed through SqlQuoteText before being wrapped in quotes.
                    UpdSql += " J2001" & wkdiv.ToString("d2") & "='" + SqlQuoteText(odr("tb2_J0001")) + "'"
                    UpdSql += ",J2002" & wkdiv.ToString("d2") & "='" + SqlQuoteText(odr("tb2_J0002")) + "'"
                    UpdSql += ",J2003" & wkdiv.ToString("d2") & "='" + SqlQuoteText(odr("tb2_J0003")) + "'"
                    UpdSql += ",J2004" & wkdiv.ToString("d2") & "='" + SqlQuoteText(odr("tb2_J0004")) + "'"
                    UpdSql += ",J2040" & wkdiv.ToString("d2") & "='" + SqlQuoteText(odr("tb2_J0040")) + "'"
                    ' J0041 and J0044 are concatenated without quotes, so they go into the SQL as
                    ' numeric literals.
                    UpdSql += ",J2041" & wkdiv.ToString("d2") & "=" & odr("tb2_J0041")
                    UpdSql += ",J2044" & wkdiv.ToString("d2") & "=" & odr("tb2_J0044")
                    ' J2045xx receives the product of J0041 and J0044, passed to cm.Round with the
                    ' arguments 0 and 1. The result is formatted with the ###########0 pattern,
                    ' which prints it without group separators and prints 0 for zero. For example,
                    ' J0041 = 3 and J0044 = 1500 give a product of 4500, which is what cm.Round
                    ' receives.
                    UpdSql += ",J2045" & wkdiv.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(odr("tb2_J0041") * odr("tb2_J0044"), 0, 1))

                    ' PKSEQ comes from the JISY07001B side of the join, so the statement updates
                    ' that table's row and not the work row.
                    UpdSql += " where PKSEQ = " & odr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(UpdSql)
                End While
            End If

            ' This point is reached only after every joined row has been written.
            RtnCode = True

        Catch ex As Exception
            ' The inner exception is kept. Any updates already issued in this loop remain in place
            ' when the error propagates.
            Throw New Exception(ModuleName & ex.Message, ex)

        Finally
            ' The reader is released on every path, including when db.ExecuteSql throws partway
            ' through the loop.
            If odr IsNot Nothing Then
                odr.Dispose()
            End If
            odr = Nothing

        End Try

ExitProc:

        Return RtnCode

    End Function

End Class
