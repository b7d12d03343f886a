' Both functions rewrite the per-slot columns of the JISY07011 rows with DIV 14 that match gﾈﾝﾄﾞ
' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and then, depending on gikbn1, either the single gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every HCD
' whose 保険者マスタ row has SEL = 1. J060124更22 blanks the five text columns and zeroes the seven
' numeric columns in each of the seven slots 01 to 07. J060124更23 joins the JISY07WK work rows and
' fills the twelve columns of the one slot named by each work row's DIV. Both read through an
' OdbcDataReader and send one UPDATE per row, keyed by PKSEQ, to db.ExecuteSql while that reader
' is still open. J060124更23 only touches slots that have a work row, so calling J060124更22 first
' with the same gikbn1 and g-values leaves every other slot empty or zero.
Partial Public Class ClsKousin

    ''' <summary>
    ''' 項目更新2
    ''' </summary>
    ''' <returns></returns>
    Public Function J060124更22(gikbn1 As Integer) As Boolean

        ' The reader is declared outside the Try so the Finally block can dispose it even when
        ' ExecuteSql2 or a later step throws.
        Dim yDw As Odbc.OdbcDataReader = Nothing '20210226
        ' Starts False but is set True only after the loop finishes, and every exception is
        ' rethrown, so callers see either True or an exception.
        Dim myReturn As Boolean = False

        ' Of the selected columns, the UPDATE below reads only PKSEQ, NENDO, TCD, HCD, DIV and
        ' CHKKEY.
        Dim strSQL As String = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J200101 as tb1_J200101"
        strSQL = strSQL & ",tb1.J200102 as tb1_J200102"
        strSQL = strSQL & ",tb1.J200103 as tb1_J200103"
        strSQL = strSQL & ",tb1.J200104 as tb1_J200104"
        strSQL = strSQL & ",tb1.J200105 as tb1_J200105"
        strSQL = strSQL & ",tb1.J200106 as tb1_J200106"
        strSQL = strSQL & ",tb1.J200107 as tb1_J200107"
        strSQL = strSQL & ",tb1.J200201 as tb1_J200201"
        strSQL = strSQL & ",tb1.J200202 as tb1_J200202"
        strSQL = strSQL & ",tb1.J200203 as tb1_J200203"
        strSQL = strSQL & ",tb1.J200204 as tb1_J200204"
        strSQL = strSQL & ",tb1.J200205 as tb1_J200205"
        strSQL = strSQL & ",tb1.J200206 as tb1_J200206"
        strSQL = strSQL & ",tb1.J200207 as tb1_J200207"
        strSQL = strSQL & ",tb1.J200301 as tb1_J200301"
        strSQL = strSQL & ",tb1.J200302 as tb1_J200302"
        strSQL = strSQL & ",tb1.J200303 as tb1_J200303"
        strSQL = strSQL & ",tb1.J200304 as tb1_J200304"
        strSQL = strSQL & ",tb1.J200305 as tb1_J200305"
        strSQL = strSQL & ",tb1.J200306 as tb1_J200306"
        strSQL = strSQL & ",tb1.J200307 as tb1_J200307"
        strSQL = strSQL & ",tb1.J200401 as tb1_J200401"
        strSQL = strSQL & ",tb1.J200402 as tb1_J200402"
        strSQL = strSQL & ",tb1.J200403 as tb1_J200403"
        strSQL = strSQL & ",tb1.J200404 as tb1_J200404"
        strSQL = strSQL & ",tb1.J200405 as tb1_J200405"
        strSQL = strSQL & ",tb1.J200406 as tb1_J200406"
        strSQL = strSQL & ",tb1.J200407 as tb1_J200407"
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J234101 as tb1_J234101"
        strSQL = strSQL & ",tb1.J234102 as tb1_J234102"
        strSQL = strSQL & ",tb1.J234103 as tb1_J234103"
        strSQL = strSQL & ",tb1.J234104 as tb1_J234104"
        strSQL = strSQL & ",tb1.J234105 as tb1_J234105"
        strSQL = strSQL & ",tb1.J234106 as tb1_J234106"
        strSQL = strSQL & ",tb1.J234107 as tb1_J234107"
        strSQL = strSQL & ",tb1.J234501 as tb1_J234501"
        strSQL = strSQL & ",tb1.J234502 as tb1_J234502"
        strSQL = strSQL & ",tb1.J234503 as tb1_J234503"
        strSQL = strSQL & ",tb1.J234504 as tb1_J234504"
        strSQL = strSQL & ",tb1.J234505 as tb1_J234505"
        strSQL = strSQL & ",tb1.J234506 as tb1_J234506"
        strSQL = strSQL & ",tb1.J234507 as tb1_J234507"
        strSQL = strSQL & ",tb1.J264101 as tb1_J264101"
        strSQL = strSQL & ",tb1.J264102 as tb1_J264102"
        strSQL = strSQL & ",tb1.J264103 as tb1_J264103"
        strSQL = strSQL & ",tb1.J264104 as tb1_J264104"
        strSQL = strSQL & ",tb1.J264105 as tb1_J264105"
        strSQL = strSQL & ",tb1.J264106 as tb1_J264106"
        strSQL = strSQL & ",tb1.J264107 as tb1_J264107"
        strSQL = strSQL & ",tb1.J264501 as tb1_J264501"
        strSQL = strSQL & ",tb1.J264502 as tb1_J264502"
        strSQL = strSQL & ",tb1.J264503 as tb1_J264503"
        strSQL = strSQL & ",tb1.J264504 as tb1_J264504"
        strSQL = strSQL & ",tb1.J264505 as tb1_J264505"
        strSQL = strSQL & ",tb1.J264506 as tb1_J264506"
        strSQL = strSQL & ",tb1.J264507 as tb1_J264507"
        strSQL = strSQL & " from JISY07011 as tb1"
        ' gikbn1 chooses the insurer set: 0 keeps only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and
        ' 1 keeps every HCD whose 保険者マスタ row for the same TCD has SEL = 1. With any other value
        ' both branches are false, no row matches and the function still returns True. If an HCD
        ' has no master row, the subquery yields NULL and that row is excluded under gikbn1 = 1.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" &
            "  and  tb1.DIV = 14 "

        Try

            ' The reader returned here stays open for the whole loop, and each UPDATE is issued
            ' while it is still positioned on the current row.
            yDw = db.ExecuteSql2(strSQL)

            ' When nothing matches, the loop is skipped and the function still reports success.
            If yDw.HasRows Then
                While yDw.Read
                    Dim strINSERT As String

                    '----------------------------------------------
                    ' UPDATE文作成
                    '----------------------------------------------
                    strINSERT = "UPDATE JISY07011 SET "
                    ' The key columns are written back with the values just read, so they stay as
                    ' they were; only the slot columns below actually change.
                    strINSERT += " NENDO =  '" & yDw("tb1_NENDO") & "'"
                    strINSERT += ",TCD =  " & yDw("tb1_TCD")
                    strINSERT += ",HCD =  " & yDw("tb1_HCD")
                    strINSERT += ",DIV =  " & yDw("tb1_DIV")
                    strINSERT += ",CHKKEY =  '" & yDw("tb1_CHKKEY") & "'"

                    ' The five text groups J2001, J2002, J2003, J2004 and J2040 are set to an
                    ' empty string in slots 01 to 07, 35 columns in all, which are the same text
                    ' columns J060124更23 fills.
                    strINSERT += ",J200101 =  ''"
                    strINSERT += ",J200102 =  ''"
                    strINSERT += ",J200103 =  ''"
                    strINSERT += ",J200104 =  ''"
                    strINSERT += ",J200105 =  ''"
                    strINSERT += ",J200106 =  ''"
                    strINSERT += ",J200107 =  ''"
                    strINSERT += ",J200201 =  ''"
                    strINSERT += ",J200202 =  ''"
                    strINSERT += ",J200203 =  ''"
                    strINSERT += ",J200204 =  ''"
                    strINSERT += ",J200205 =  ''"
                    strINSERT += ",J200206 =  ''"
                    strINSERT += ",J200207 =  ''"
                    strINSERT += ",J200301 =  ''"
                    strINSERT += ",J200302 =  ''"
                    strINSERT += ",J200303 =  ''"
                    strINSERT += ",J200304 =  ''"
                    strINSERT += ",J200305 =  ''"
                    strINSERT += ",J200306 =  ''"
                    strINSERT += ",J200307 =  ''"
                    strINSERT += ",J200401 =  ''"
                    strINSERT += ",J200402 =  ''"
                    strINSERT += ",J200403 =  ''"
                    strINSERT += ",J200404 =  ''"
                    strINSERT += ",J200405 =  ''"
                    strINSERT += ",J200406 =  ''"
                    strINSERT += ",J200407 =  ''"
                    strINSERT += ",J204001 =  ''"
                    strINSERT += ",J204002 =  ''"
                    strINSERT += ",J204003 =  ''"
                    strINSERT += ",J204004 =  ''"
                    strINSERT += ",J204005 =  ''"
                    strINSERT += ",J204006 =  ''"
                    strINSERT += ",J204007 =  ''"

                    ' The seven numeric groups J2041, J2044, J2045, J2341, J2345, J2641 and J2645
                    ' are set to zero in slots 01 to 07, 49 columns in all. Together with the 35
                    ' text columns this covers the twelve columns per slot that J060124更23 writes.
                    strINSERT += ",J204101 =  " & 0
                    strINSERT += ",J204102 =  " & 0
                    strINSERT += ",J204103 =  " & 0
                    strINSERT += ",J204104 =  " & 0
                    strINSERT += ",J204105 =  " & 0
                    strINSERT += ",J204106 =  " & 0
                    strINSERT += ",J204107 =  " & 0
                    strINSERT += ",J204401 =  " & 0
                    strINSERT += ",J204402 =  " & 0
                    strINSERT += ",J204403 =  " & 0
                    strINSERT += ",J204404 =  " & 0
                    strINSERT += ",J204405 =  " & 0
                    strINSERT += ",J204406 =  " & 0
                    strINSERT += ",J204407 =  " & 0
                    strINSERT += ",J204501 =  " & 0
                    strINSERT += ",J204502 =  " & 0
                    strINSERT += ",J204503 =  " & 0
                    strINSERT += ",J204504 =  " & 0
                    strINSERT += ",J204505 =  " & 0
                    strINSERT += ",J204506 =  " & 0
                    strINSERT += ",J204507 =  " & 0
                    strINSERT += ",J234101 =  " & 0
                    strINSERT += ",J234102 =  " & 0
                    strINSERT += ",J234103 =  " & 0
                    strINSERT += ",J234104 =  " & 0
                    strINSERT += ",J234105 =  " & 0
                    strINSERT += ",J234106 =  " & 0
                    strINSERT += ",J234107 =  " & 0
                    strINSERT += ",J234501 =  " & 0
                    strINSERT += ",J234502 =  " & 0
                    strINSERT += ",J234503 =  " & 0
                    strINSERT += ",J234504 =  " & 0
                    strINSERT += ",J234505 =  " & 0
                    strINSERT += ",J234506 =  " & 0
                    strINSERT += ",J234507 =  " & 0
                    strINSERT += ",J264101 =  " & 0
                    strINSERT += ",J264102 =  " & 0
                    strINSERT += ",J264103 =  " & 0
                    strINSERT += ",J264104 =  " & 0
                    strINSERT += ",J264105 =  " & 0
                    strINSERT += ",J264106 =  " & 0
                    strINSERT += ",J264107 =  " & 0
                    strINSERT += ",J264501 =  " & 0
                    strINSERT += ",J264502 =  " & 0
                    strINSERT += ",J264503 =  " & 0
                    strINSERT += ",J264504 =  " & 0
                    strINSERT += ",J264505 =  " & 0
                    strINSERT += ",J264506 =  " & 0
                    strINSERT += ",J264507 =  " & 0

                    ' PKSEQ locates the exact row that was read, so rows that share NENDO, TCD and
                    ' HCD are each cleared by their own statement.
                    strINSERT += " where PKSEQ = " & yDw("tb1_PKSEQ") & ";"

                    ' One statement runs per reader row. An error on any row aborts the loop, and
                    ' the rows already updated stay updated.
                    db.ExecuteSql(strINSERT)

                End While
            End If
            ' This is reached only after every row has been processed, including the case of no
            ' rows at all.
            myReturn = True

        Catch ex As Exception
            ' The method name is prepended to the message and the original exception is kept as
            ' InnerException, so the failing step can be traced from the caller.
            Throw New Exception("J060124更22 " + ex.Message, ex)

        Finally
            ' Runs on both success and failure, so the reader is released before the function
            ' returns or the wrapped exception leaves.
            If yDw IsNot Nothing Then yDw.Dispose()
        End Try

        ' Only True can reach this line, because every failure path throws instead.
        Return myReturn
    End Function

    ''' <summary>
    ''' 項目更新3
    ''' </summary>
    ''' <returns></returns>
    Public Function J060124更23(gikbn1 As Integer) As Boolean
        ' Same reader and result pattern as J060124更22: the reader is disposed in Finally, and the
        ' function either returns True or throws.
        Dim yDw As Odbc.OdbcDataReader = Nothing '20210226
        Dim myReturn As Boolean = False

        ' Besides the JISY07011 columns, the query pulls the work row's DIV (the target slot) and
        ' the nine J00xx source values that feed the slot columns.
        Dim strSQL As String = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J200101 as tb1_J200101"
        strSQL = strSQL & ",tb1.J200102 as tb1_J200102"
        strSQL = strSQL & ",tb1.J200103 as tb1_J200103"
        strSQL = strSQL & ",tb1.J200104 as tb1_J200104"
        strSQL = strSQL & ",tb1.J200105 as tb1_J200105"
        strSQL = strSQL & ",tb1.J200106 as tb1_J200106"
        strSQL = strSQL & ",tb1.J200107 as tb1_J200107"
        strSQL = strSQL & ",tb1.J200201 as tb1_J200201"
        strSQL = strSQL & ",tb1.J200202 as tb1_J200202"
        strSQL = strSQL & ",tb1.J200203 as tb1_J200203"
        strSQL = strSQL & ",tb1.J200204 as tb1_J200204"
        strSQL = strSQL & ",tb1.J200205 as tb1_J200205"
        strSQL = strSQL & ",tb1.J200206 as tb1_J200206"
        strSQL = strSQL & ",tb1.J200207 as tb1_J200207"
        strSQL = strSQL & ",tb1.J200301 as tb1_J200301"
        strSQL = strSQL & ",tb1.J200302 as tb1_J200302"
        strSQL = strSQL & ",tb1.J200303 as tb1_J200303"
        strSQL = strSQL & ",tb1.J200304 as tb1_J200304"
        strSQL = strSQL & ",tb1.J200305 as tb1_J200305"
        strSQL = strSQL & ",tb1.J200306 as tb1_J200306"
        strSQL = strSQL & ",tb1.J200307 as tb1_J200307"
        strSQL = strSQL & ",tb1.J200401 as tb1_J200401"
        strSQL = strSQL & ",tb1.J200402 as tb1_J200402"
        strSQL = strSQL & ",tb1.J200403 as tb1_J200403"
        strSQL = strSQL & ",tb1.J200404 as tb1_J200404"
        strSQL = strSQL & ",tb1.J200405 as tb1_J200405"
        strSQL = strSQL & ",tb1.J200406 as tb1_J200406"
        strSQL = strSQL & ",tb1.J200407 as tb1_J200407"
        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J234101 as tb1_J234101"
        strSQL = strSQL & ",tb1.J234102 as tb1_J234102"
        strSQL = strSQL & ",tb1.J234103 as tb1_J234103"
        strSQL = strSQL & ",tb1.J234104 as tb1_J234104"
        strSQL = strSQL & ",tb1.J234105 as tb1_J234105"
        strSQL = strSQL & ",tb1.J234106 as tb1_J234106"
        strSQL = strSQL & ",tb1.J234107 as tb1_J234107"
        strSQL = strSQL & ",tb1.J234501 as tb1_J234501"
        strSQL = strSQL & ",tb1.J234502 as tb1_J234502"
        strSQL = strSQL & ",tb1.J234503 as tb1_J234503"
        strSQL = strSQL & ",tb1.J234504 as tb1_J234504"
        strSQL = strSQL & ",tb1.J234505 as tb1_J234505"
        strSQL = strSQL & ",tb1.J234506 as tb1_J234506"
        strSQL = strSQL & ",tb1.J234507 as tb1_J234507"
        strSQL = strSQL & ",tb1.J264101 as tb1_J264101"
        strSQL = strSQL & ",tb1.J264102 as tb1_J264102"
        strSQL = strSQL & ",tb1.J264103 as tb1_J264103"
        strSQL = strSQL & ",tb1.J264104 as tb1_J264104"
        strSQL = strSQL & ",tb1.J264105 as tb1_J264105"
        strSQL = strSQL & ",tb1.J264106 as tb1_J264106"
        strSQL = strSQL & ",tb1.J264107 as tb1_J264107"
        strSQL = strSQL & ",tb1.J264501 as tb1_J264501"
        strSQL = strSQL & ",tb1.J264502 as tb1_J264502"
        strSQL = strSQL & ",tb1.J264503 as tb1_J264503"
        strSQL = strSQL & ",tb1.J264504 as tb1_J264504"
        strSQL = strSQL & ",tb1.J264505 as tb1_J264505"
        strSQL = strSQL & ",tb1.J264506 as tb1_J264506"
        strSQL = strSQL & ",tb1.J264507 as tb1_J264507"
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0001 as tb2_J0001"
        strSQL = strSQL & ",tb2.J0002 as tb2_J0002"
        strSQL = strSQL & ",tb2.J0003 as tb2_J0003"
        strSQL = strSQL & ",tb2.J0004 as tb2_J0004"
        strSQL = strSQL & ",tb2.J0040 as tb2_J0040"
        strSQL = strSQL & ",tb2.J0041 as tb2_J0041"
        strSQL = strSQL & ",tb2.J0044 as tb2_J0044"
        strSQL = strSQL & ",tb2.J0341 as tb2_J0341"
        strSQL = strSQL & ",tb2.J0641 as tb2_J0641"
        strSQL = strSQL & " from JISY07011 as tb1"
        ' The inner join drops any JISY07011 row that has no JISY07WK row with the same NENDO, TCD
        ' and HCD. Such rows are not updated here and keep whatever J060124更22 or earlier runs
        ' left. One JISY07011 row can appear once per matching work row.
        strSQL = strSQL & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The insurer selection by gikbn1 matches J060124更22, so the same gikbn1 affects the same
        ' rows in both. tb2.DIV <= 7 keeps the slot suffix at or below 07, and tb1.DIV = 14 limits
        ' targets to the same rows that J060124更22 clears.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" &
            " and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb2.DIV <= 7  and  tb1.DIV = 14"

        Try

            ' The result holds one row per (JISY07011 row, JISY07WK row) pair, and each pair
            ' produces one UPDATE for one slot.
            yDw = db.ExecuteSql2(strSQL)

            ' With no joined rows, no slot is written and the function returns True.
            If yDw.HasRows Then
                While yDw.Read

                    ' These conversions from the reader's Object values to Decimal throw
                    ' InvalidCastException on DBNull. That exception is caught below and rethrown
                    ' with this method's name.
                    Dim i_J0041 As Decimal = yDw("tb2_J0041")
                    ' The J0044 value after cm.Round with arguments 4 and 0 is both stored in
                    ' J2044xx and used as the multiplier for the three products below, so all four
                    ' columns share it.
                    Dim i_J0044 As Decimal = cm.Round(yDw("tb2_J0044"), 4, 0)
                    Dim i_J0341 As Decimal = yDw("tb2_J0341")
                    Dim i_J0641 As Decimal = yDw("tb2_J0641")
                    Dim strINSERT As String

                    '----------------------------------------------
                    ' UPDATE文作成
                    '----------------------------------------------
                    strINSERT = "UPDATE JISY07011 SET "
                    ' As in J060124更22, the key columns are rewritten with their own values, and
                    ' only the slot columns change.
                    strINSERT += " NENDO =  '" & yDw("tb1_NENDO") & "'"
                    strINSERT += ",TCD =  " & yDw("tb1_TCD")
                    strINSERT += ",HCD =  " & yDw("tb1_HCD")
                    strINSERT += ",DIV =  " & yDw("tb1_DIV")
                    strINSERT += ",CHKKEY =  '" & yDw("tb1_CHKKEY") & "'"

                    ' d2 pads the work row's DIV to two digits, so DIV 3 writes J200103, J200203,
                    ' J200303, J200403, J204003, J204103, J204403, J204503, J234103, J234503,
                    ' J264103 and J264503. If two work rows
                    ' share a DIV, the slot keeps whichever row is read last, as the query has no
                    ' ORDER BY.
                    Dim int_DIV As Integer = yDw("tb2_DIV")
                    ' Each text value has its single quotes doubled so it stays inside the SQL
                    ' string literal. A DBNull becomes an empty string through ToString, which
                    ' writes the same empty value that J060124更22 uses.
                    strINSERT += ",J2001" & int_DIV.ToString("d2") & "='" & yDw("tb2_J0001").ToString().Replace("'", "''") & "'"
                    strINSERT += ",J2002" & int_DIV.ToString("d2") & "='" & yDw("tb2_J0002").ToString().Replace("'", "''") & "'"
                    strINSERT += ",J2003" & int_DIV.ToString("d2") & "='" & yDw("tb2_J0003").ToString().Replace("'", "''") & "'"
                    strINSERT += ",J2004" & int_DIV.ToString("d2") & "='" & yDw("tb2_J0004").ToString().Replace("'", "''") & "'"
                    strINSERT += ",J2040" & int_DIV.ToString("d2") & "='" & yDw("tb2_J0040").ToString().Replace("'", "''") & "'"
                    ' The numeric values are appended unquoted, as plain number text built from
                    ' the Decimal.
                    strINSERT += ",J2041" & int_DIV.ToString("d2") & "=" & i_J0041
                    strINSERT += ",J2044" & int_DIV.ToString("d2") & "=" & i_J0044
                    ' Example: with DIV 3, J0041 = 1200 and J0044 = 0.25 after cm.Round, the
                    ' product 300 is passed to cm.Round with arguments 0 and 1, and that result
                    ' goes into J204503.
                    strINSERT += ",J2045" & int_DIV.ToString("d2") & "=" & cm.Round(i_J0041 * i_J0044, 0, 1)
                    strINSERT += ",J2341" & int_DIV.ToString("d2") & "=" & i_J0341
                    ' J0341 and J0641 use the same multiplier and the same cm.Round arguments as
                    ' J0041, writing into the J2345 and J2645 slots of the same DIV.
                    strINSERT += ",J2345" & int_DIV.ToString("d2") & "=" & cm.Round(i_J0341 * i_J0044, 0, 1)
                    strINSERT += ",J2641" & int_DIV.ToString("d2") & "=" & i_J0641
                    strINSERT += ",J2645" & int_DIV.ToString("d2") & "=" & cm.Round(i_J0641 * i_J0044, 0, 1)

                    ' PKSEQ identifies the target row, so when several work rows join the same
                    ' row, each statement updates that row's slot for its own DIV.
                    strINSERT += " where PKSEQ = " & yDw("tb1_PKSEQ") & ";"

                    ' Each joined row is written immediately. A failure leaves the earlier slots
                    ' written and stops the remaining ones.
                    db.ExecuteSql(strINSERT)

                End While
            End If
            ' Set only after all joined rows have been applied, or when there were none.
            myReturn = True

        Catch ex As Exception
            ' The method name prefix distinguishes this failure from one in J060124更22, and the
            ' original exception is kept as InnerException.
            Throw New Exception("J060124更23 " + ex.Message, ex)

        Finally
            ' Releases the reader whether the loop completed or an exception is being rethrown.
            If yDw IsNot Nothing Then yDw.Dispose()
        End Try
        ' Always True here, because every failure path throws before this point.
        Return myReturn
    End Function

End Class
